                                    <a href="#" class="CloseDiv"></a>
                                </td>
                            </tr>
                        </tbody>
                    </table>
                </div>
                <div id="divSearchDiv" runat="server" class="LGBorder" style="width: 100%; box-sizing: border-box;
                padding: 3px; overflow: auto; height: auto; margin-top: 35px; display: none;">
                    <div>
                        <a class="exportLink" id="lnkExportToExcelSearch">
                            <img src="/Images/Tool_Excel_Small.ico" />
                            Export To Excel
                        </a>
                    </div>
                    <table style="width: 100%;">
                        <tr>
                            <td>
                                Return No
                            </td>
                            <td>
                                <input type="text" id="txtRetNo" runat="server" />
                            </td>
                            <td>
                                From Date
                            </td>
                            <td>
                                <input type="text" id="txtFromDate" runat="server" />
                            </td>
                            <td>
                                To Date
                            </td>
                            <td>
                                <input type="text" id="txtToDate" runat="server" />
                            </td>
                            <td>
                                Supplier
                            </td>
                            <td>
                                <input type="text" id="txtSupplierSearch" runat="server" />
                                <input type="hidden" id="hidSupplierCodeSearch" runat="server" />
                            </td>
                            <td>
                                <input type="button" id="btnFetch" runat="server" value="Fetch" class="NewButton" />
                            </td>
                        </tr>
                    </table>
                    <asp:Repeater ID="rptSearchData" runat="server">
                        <HeaderTemplate>
                            <table class="GridClass GridRepeaterColor Repeater" id="tblReturnSearch">
                                <thead>
                                    <tr>
                                        <th scope="col">
                                            Sl No
                                        </th>
                                        <th scope="col">
                                            Return No
                                        </th>
                                        <th scope="col">
                                            Return Date
                                        </th>
                                        <th scope="col">
                                            Type
                                        </th>
                                        <th scope="col">
                                            Supplier
                                        </th>
                                        <th scope="col">
                                            Status
                                        </th>
                                    </tr>
                                </thead>
                                <tbody>
                        </HeaderTemplate>
                        <ItemTemplate>
                            <tr id='<%# Container.DataItem("PRC_SLNO")%>'>
                                <td>
                                    <%# Container.ItemIndex + 1%>
                                </td>
                                <td>
                                    <%# Container.DataItem("PR_NO")%>
                                </td>
                                <td>
                                    <%# _Genfunction.GetDateString(Container.DataItem("PRD_DATE"), "dd/MM/yyyy")%>
                                </td>
                                <td>
                                    <%# IIf(Container.DataItem("PRC_TYPE") = "C", "Cash", "Credit")%>
                                </td>
                                <td>
                                    <%# Container.DataItem("SUC_NAME")%>
                                </td>
                                <td>
                                    <%# IIf(IsDBNull(Container.DataItem("PRC_CANCEL")), "", IIf(Container.DataItem("PRC_CANCEL") = "Y", "<label class='lblCancelStatus'>Cancelled</label>", ""))%>
                                </td>
                            </tr>
                        </ItemTemplate>
                        <FooterTemplate>
                            </tbody> </table>
                        </FooterTemplate>
                    </asp:Repeater>
                </div>
            </div>
        </fieldset>
    </div>
    <div id="dvBills" class="dialog" title="">
        <div class="ui-dialog-titlebar ui-widget-header ui-corner-all ui-helper-clearfix">
            <span class="ui-dialog-title">
                <asp:Label ID="LBLbillDivTitle" runat="server" Text=""></asp:Label>
            </span>
            <button id="btnBillDetailsDilogClose" runat="server" class="ui-button ui-widget ui-state-default ui-corner-all ui-button-icon-only ui-dialog-titlebar-close"
                role="button" aria-disabled="false" title="Close">
                        <span class="ui-button-icon-primary ui-icon ui-icon-closethick"></span><span class="ui-button-text">
                            Close</span></button>
        </div>
        <div class="dialogContent innerDialogContent">
            <div id="SearchDiv">
                <div id="divSearchCriteria">
                    <table style="width: 100%;">
                        <tr>
                            <td>
                                From
                            </td>
                            <td>
                                <asp:TextBox ID="txtFrom" runat="server" Style="width: 100px;"></asp:TextBox>
                            </td>
                            <td>
                                To
                            </td>
                            <td>
                                <asp:TextBox ID="txtTo" runat="server" Style="width: 100px;"></asp:TextBox>
                            </td>
                            <td>
                                <input type="button" id="btnSearchBill" runat="server" style="margin-top: 0px; float: right;"
                                    value="Search" title="Search Bill" accesskey="R" class="NewButton " />
                            </td>
                        </tr>
                    </table>
                </div>              
            </div>
            <div class="SunEditCBoxArea">
            <asp:Repeater ID="rptBills" runat="server">
                <HeaderTemplate>
                    <table class="GridClass GridRepeaterColor Repeater" id="tblBillSearch">
                        <thead>
                            <tr>
                               	<th  scope="col">
                                    Invoice No
                                </th>
                               	<th  scope="col">
                                    Invoice Date
                                </th>
                               	<th  scope="col">
                                    Invoice Type
                                </th>
                               	<th  scope="col">
                                    Invoice Amount
                                </th>
                               	<th  scope="col">
                                    select
                                </th>
                            </tr>
                        </thead>
                        <tbody>
                </HeaderTemplate>
                <ItemTemplate>
                            <tr>
                                <td>
                                    <%# Container.DataItem("puc_finyear")%>
                                    <input id="HidbillNo" type="hidden" runat="server" value='<%# Container.DataItem("puc_billno")%>' />
                                    <input id="HidbillDate" type="hidden" runat="server" value='<%# Container.DataItem("pud_billdate")%>' />
                                    <input id="HidpurchaseNo" type="hidden" runat="server" value='<%# Container.DataItem("pu_no")%>' />
                                    <input id="hidPucSlno" type="hidden" runat="server" value='<%# Container.DataItem("puc_slno")%>' />
                                    <input id="hidPucType" type="hidden" runat="server" value='<%# Container.DataItem("puc_type")%>' />
                                </td>
                                <td>
                                    <%# Container.DataItem("pu_no")%>
                                </td>
                                <td>
                                    <%# Container.DataItem("puc_billno")%>
                                </td>
                                <td>
                                    <%# Container.DataItem("pud_billdate")%>
                                </td>
                                <td>
                                    <%# Container.DataItem("puc_type")%>
                                </td>
                                <td style="text-align: right;">
                                    <%# FormatNumber(Container.DataItem("amount"), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False)%>
                                </td>
                                <td style="text-align: center;">
                                    <input type="checkbox" id="chkAddBillNo" runat="server" class="chkboxClass chkBill" />
                                </td>
                            </tr>
                        </ItemTemplate>
                <FooterTemplate>
                            </tbody> </table>
                        </FooterTemplate>
            </asp:Repeater>
            </div>
            <table style="width: 100%">
                <tr>
                    <td style="width: 85%"></td>
                    <td style="color: blue; font-size: 10pt; width: 15%; display: none;">
                        <input type="button" id="btnOk" runat="server" style="" value="Select" class="NewButton" />
                    </td>
                </tr>
            </table>
        </div>
    </div>
</asp:Content>
