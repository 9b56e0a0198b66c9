Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls
Namespace ASP
Partial Public Class pharmacystore_purchasereturn_aspx
    Inherits Global.PharmacyStore_PurchaseReturn
    
    '''<summary>
    '''__BuildControl__control141 builds the sub-object tree for <see cref="T:System.Web.UI.DataBoundLiteralControl"/> instance.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control141() As System.Web.UI.DataBoundLiteralControl
        
        ' Builds the literal that renders every cell of a purchase-return item row up to and
        ' including the CGST cell. The SGST cell and the closing cells come from separate builders
        ' in the item template.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' The constructor reserves 12 static and 11 data-bound slots. They render interleaved as
        ' static 0, bound 0, static 1, bound 1 and so on, ending with static 11, so each bound
        ' value sits between the markup that opens its cell and the markup that closes it.
        ctrl = New System.Web.UI.DataBoundLiteralControl(12, 11)
        
        ' Static slot 0 below opens the row with a grey background and the 3%-wide cell that
        ' receives the one-based row number.
        ctrl.TemplateControl = Me
        
        ' Begin PropertySet()
        
        ' Start object initialization.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <tr bgcolor=""#f4f4f4"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 3%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 1 closes the number cell and opens the 18% description cell that receives
        ' ITC_DESC.
        ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td class=""ClsDescr"" style=""width: 18%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 2 opens the 7% cell for the batch text, which the binding handler may leave
        ' empty.
        ctrl.SetStaticString(2, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 7%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 3 opens the 7% cell for the expiry date; its extra blank line changes only
        ' whitespace in the output.
        ctrl.SetStaticString(3, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    " & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 7%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 4 opens the 5% cell for the return type name.
        ctrl.SetStaticString(4, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 5%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 5 opens the right-aligned cell for the returned quantity.
        ctrl.SetStaticString(5, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td class=""ClsDescr"" style=""width: 5%; text-align: right;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 6 opens the right-aligned, padded cell for the free quantity.
        ctrl.SetStaticString(6, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 10%; text-align: right; padding-right: 10px;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 7 opens the cell for the purchase unit text, which is No, Box or Pack.
        ctrl.SetStaticString(7, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 10%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 8 opens the right-aligned cell for the purchase rate.
        ctrl.SetStaticString(8, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 7%; text-align: right;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 9 opens a TaxFields cell for the tax percentage, so a single class selector
        ' reaches this column together with the other tax cells.
        ctrl.SetStaticString(9, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td class=""TaxFields"" style=""width: 5%; text-align: right;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 10 opens the CGST amount cell, which carries both the cgstigst and the
        ' TaxFields classes.
        ctrl.SetStaticString(10, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td class=""cgstigst TaxFields"" style=""width: 4%; text-align: right;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' The last static slot closes the CGST cell and leaves the table row open. The SGST cell
        ' and the literal that closes the row are appended after this one in the item template.
        ctrl.SetStaticString(11, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                ")
        
        ' The bound slots are filled only when the DataBinding event runs this handler. Without it
        ' the row would render only its static markup, with empty cells.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control141
        
        ' The literal is returned without a parent; the item template builder adds it to the
        ' repeater item.
        Return ctrl
        
    End Function
    
    ''' <summary>
    ''' Fills the eleven bound slots of the first row literal from the current repeater item's data
    ''' row each time the repeater is data bound. Every value is converted to text with the current
    ''' culture.
    ''' </summary>
    Public Sub __DataBind__control141(ByVal sender As Object, ByVal e As System.EventArgs)
        
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        
        Dim target As System.Web.UI.DataBoundLiteralControl
        ' The handler is attached to the literal built above, so the sender is that literal.
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        
        ' BindingContainer is the RepeaterItem created from the item template, and the cast fails
        ' if the literal sits anywhere else. Slot 0 then shows ItemIndex plus one, so the first
        ' data row (index 0) is numbered 1 and the fifth is numbered 5.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        
        ' Begin DataBinding
        
        target.SetDataBoundString(0, System.Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))
        
        ' DataItem is indexed late-bound by column name. A null description passes through
        ' Convert.ToString as an empty string.
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        
        ' The batch number is blanked when it is null or when MCC_BATCHRQD is "N"; otherwise it is
        ' shown as stored. For example, batch "B12" with MCC_BATCHRQD "Y" shows "B12", and with
        ' "N" shows nothing. IIf evaluates all of its arguments before choosing, so the inner
        ' comparison runs even when the batch is null.
        target.SetDataBoundString(2, System.Convert.ToString(IIf(IsDBNull(Container.DataItem("ITC_BATCHNO")), "", IIf((Container.DataItem("MCC_BATCHRQD") = "N"), "", Container.DataItem("ITC_BATCHNO"))), System.Globalization.CultureInfo.CurrentCulture))
        
        ' If short-circuits, so GetDateString is called only for a non-null expiry date, which it
        ' formats as day/month/year; a null date leaves the cell empty. A new GenFunction instance
        ' is created for each row.
        target.SetDataBoundString(3, System.Convert.ToString(If(IsDBNull(Container.DataItem("ITD_EXPDATE")), "", New GenFunction().GetDateString(Container.DataItem("ITD_EXPDATE"), "dd/MM/yyyy")), System.Globalization.CultureInfo.CurrentCulture))
        
        ' A null return type is treated as the code "O" before RtnTypeName turns it into a display
        ' name. Every row's text therefore comes from the same lookup.
        target.SetDataBoundString(4, System.Convert.ToString(If(IsDBNull(Container.DataItem("PRC_RETTYPE")), RtnTypeName("O"), RtnTypeName(Container.DataItem("PRC_RETTYPE"))), System.Globalization.CultureInfo.CurrentCulture))
        
        ' A null quantity becomes 0, and the value is rounded to QtyDecimal places with digit
        ' grouping turned off by the last TriState.False. With QtyDecimal at 2, a quantity of
        ' 1234.5 shows as 1234.50 rather than 1,234.50, and a null quantity shows as 0.00.
        target.SetDataBoundString(5, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PRN_QTY")), 0, Container.DataItem("PRN_QTY"))), QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        
        ' The free quantity goes straight through CDbl and uses the same QtyDecimal precision and
        ' ungrouped format as the quantity.
        target.SetDataBoundString(6, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("PRN_FREE")), QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        
        ' Maps the purchase type code: "N" shows "No", "B" shows "Box", and any other code shows
        ' "Pack".
        target.SetDataBoundString(7, System.Convert.ToString(If((Container.DataItem("ITC_PURTYPE") = "N"), "No", If((Container.DataItem("ITC_PURTYPE") = "B"), "Box", "Pack")), System.Globalization.CultureInfo.CurrentCulture))
        
        ' The purchase rate uses InveDecimal places rather than QtyDecimal, and a null rate shows
        ' as zero. With InveDecimal at 2, a rate of 45.678 renders as 45.68.
        target.SetDataBoundString(8, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ITN_PRATE")), 0, Container.DataItem("ITN_PRATE"))), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        
        ' The tax percentage is written exactly as stored, with no rounding and no fixed number of
        ' decimals.
        target.SetDataBoundString(9, System.Convert.ToString(Container.DataItem("PRN_TAXPER"), System.Globalization.CultureInfo.CurrentCulture))
        
        ' The CGST amount uses ADecimal places, the same precision as the SGST, tax and line
        ' amounts bound later in the row; null becomes zero.
        target.SetDataBoundString(10, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PRN_CGSTAMT")), 0, Container.DataItem("PRN_CGSTAMT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        
    End Sub
    
    '''<summary>
    '''__BuildControl__control143 builds the sub-object tree for <see cref="T:System.Web.UI.DataBoundLiteralControl"/> instance.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control143() As System.Web.UI.DataBoundLiteralControl
        
        ' Builds the small literal placed inside the SGST cell. It holds only the cell's inner
        ' whitespace and the SGST amount.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' Two static slots surround one bound slot, so the amount renders between a leading line
        ' break and the trailing whitespace.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        
        ' Begin PropertySet()
        
        ' Start object initialization.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                ")
        
        ' Attaching the handler here is what makes the SGST amount appear when the repeater binds.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control143
        
        Return ctrl
        
    End Function
    
    ''' <summary>
    ''' Fills the single bound slot with the SGST amount of the current repeater item.
    ''' </summary>
    Public Sub __DataBind__control143(ByVal sender As Object, ByVal e As System.EventArgs)
        
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        
        ' The amount is rounded to ADecimal places without grouping, and a null value shows as
        ' zero, matching the CGST cell.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        
        ' Begin DataBinding
        
        target.SetDataBoundString(0, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PRN_SGSTAMT")), 0, Container.DataItem("PRN_SGSTAMT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        
    End Sub
    
    '''<summary>
    '''__BuildControl__control142 builds the sub-object tree for <see cref="T:System.Web.UI.HtmlControls.HtmlTableCell"/> instance.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control142() As System.Web.UI.HtmlControls.HtmlTableCell
        
        ' Builds the SGST cell as a server-side table cell rather than plain markup, so it has a
        ' control ID and attributes that code can set. It wraps the SGST literal.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        
        ctrl.TemplateControl = Me
        
        ' Begin PropertySet()
        ctrl.ID = "tdSGSTRate"
        ' The sgst and TaxFields classes group this cell with the other tax columns.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "sgst TaxFields")
        ' The 4% width and right alignment match the CGST cell opened in the first row literal.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 4%; text-align: right;")
        
        ' Start object initialization.
        
        ' Begin BuildControl
        
        ' Begin DataBoundLiteralControl
        Dim ctrl1 As System.Web.UI.DataBoundLiteralControl
        
        ' The SGST literal becomes the cell's only child, so the cell's content is just the
        ' formatted amount.
        ctrl1 = __BuildControl__control143()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl1)
        
        ' The ID tdSGSTRate repeats in every item, but each RepeaterItem is a naming container, so
        ' the client ID rendered for each row is distinct.
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control144 builds the sub-object tree for <see cref="T:System.Web.UI.DataBoundLiteralControl"/> instance.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control144() As System.Web.UI.DataBoundLiteralControl
        
        ' Builds the literal that finishes the row after the SGST cell: the tax amount cell, the
        ' line amount cell and the closing row tag.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' Three static slots and two bound slots alternate, so the tax amount and the line amount
        ' each sit between an opening and a closing td.
        ctrl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        
        ctrl.TemplateControl = Me
        
        ' Begin PropertySet()
        
        ' Start object initialization.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 7%; text-align: right;"" class=""TaxFields"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 1 closes the tax amount cell and opens the 8% right-aligned cell for the
        ' line amount.
        ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 8%; text-align: right;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 2 closes the amount cell and the table row opened by the first row literal.
        ' Removing or reordering it would leave the row unclosed.
        ctrl.SetStaticString(2, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        ")
        
        ' Without this handler the two amount cells would render empty.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control144
        
        Return ctrl
        
    End Function
    
    ''' <summary>
    ''' Fills the tax amount and the line amount for the current repeater item.
    ''' </summary>
    Public Sub __DataBind__control144(ByVal sender As Object, ByVal e As System.EventArgs)
        
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        
        ' Slot 0 receives the total tax amount, rounded to ADecimal places and ungrouped, with
        ' null treated as zero.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        
        ' Begin DataBinding
        
        target.SetDataBoundString(0, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PRN_TAXAMT")), 0, Container.DataItem("PRN_TAXAMT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        
        ' Slot 1 receives the line amount in the same format. With ADecimal at 2, an amount of
        ' 1050 renders as 1050.00.
        target.SetDataBoundString(1, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PRN_AMOUNT")), 0, Container.DataItem("PRN_AMOUNT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        
    End Sub
    
    '''<summary>
    '''__BuildControl__control140 builds the sub-object tree for <see cref="T:System.Web.UI.WebControls.RepeaterItem"/> instance.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control140(ByVal __ctrl As System.Web.UI.Control)
        
        ' Begin BuildControl
        
        ' Begin DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        
        ' Runs once per data item as the item template body. The three children must be added in
        ' this order: the first literal opens the row, the SGST cell sits in the middle, and the
        ' last literal closes the row.
        ctrl = __BuildControl__control141()
        
        ' __ctrl is the RepeaterItem that the repeater creates for the current data item, and it
        ' becomes each literal's binding container.
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl)
        
        ' Begin HtmlTableCell
        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlTableCell
        
        ' The SGST cell comes second, so it renders right after the CGST cell closed by the first
        ' literal.
        ctrl1 = __BuildControl__control142()
        
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl1)
        
        ' Begin DataBoundLiteralControl
        Dim ctrl2 As System.Web.UI.DataBoundLiteralControl
        
        ' The closing literal comes last and supplies the tax amount, the line amount and the end
        ' of the row.
        ctrl2 = __BuildControl__control144()
        
        ' Once all three children are attached, a DataBind on the repeater raises DataBinding on
        ' each literal and fills its slots.
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl2)
        
    End Sub
    
    '''<summary>
    '''__BuildControl__control145 builds the sub-object tree for <see cref="T:System.Web.UI.WebControls.RepeaterItem"/> instance.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control145(ByVal __ctrl As System.Web.UI.Control)
        
        ' Begin BuildControl
        
        ' Begin LiteralControl
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </tbody> </table>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        "))
        
    End Sub
    
    '''<summary>
    '''__BuildControlRptPurchaseReturnn builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlRptPurchaseReturnn() As System.Web.UI.WebControls.Repeater
        
        ' Builds the second purchase-return repeater and gives it header, item and footer
        ' templates.
        Dim ctrl As System.Web.UI.WebControls.Repeater
        ctrl = New System.Web.UI.WebControls.Repeater()
        
        ' Assigning the page field lets page code reach this repeater to bind it or change its
        ' visibility.
        Me.RptPurchaseReturnn = ctrl
        
        ' Begin HeaderTemplate
        Dim template As System.Web.UI.ITemplate
        
        ' CompiledTemplateBuilder wraps the build method, and the repeater calls it through
        ' InstantiateIn each time it creates a header.
        template = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control137)
        
        ctrl.HeaderTemplate = template
        
        ' Begin ItemTemplate
        Dim template1 As System.Web.UI.ITemplate
        
        ' The item template runs the row builder once for each data item, producing one table row
        ' per record.
        template1 = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control140)
        
        ctrl.ItemTemplate = template1
        
        ' Begin FooterTemplate
        Dim template2 As System.Web.UI.ITemplate
        
        ' The footer template emits the closing tbody and table tags after the last row.
        template2 = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control145)
        
        ctrl.FooterTemplate = template2
        
        ' Begin PropertySet()
        ctrl.ID = "RptPurchaseReturnn"
        ' The repeater starts hidden, and a hidden repeater renders nothing, so page code must set
        ' Visible to True before its rows appear.
        ctrl.Visible = False
        
        ' Start object initialization.
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControldiv_medIssueList builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldiv_medIssueList() As System.Web.UI.HtmlControls.HtmlGenericControl
        
        ' Builds the container that holds the return's hidden state fields and both
        ' purchase-return repeaters. Its children render in the order they are added below,
        ' separated by whitespace literals.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        
        Me.div_medIssueList = ctrl
        
        ' Begin PropertySet()
        ctrl.ID = "div_medIssueList"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder DatatableWidthparent")
        ' Auto overflow lets a wide table scroll inside the container instead of stretching the
        ' page.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "                    margin-top: 3px; overflow: auto; box-sizing: border-box;")
        
        ' Start object initialization.
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        
        ' Begin BuildControl
        
        ' Begin HtmlInputHidden
        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden
        
        ' The hidden mode field is the first child, ahead of the edit-mode and serial-number
        ' fields; all three post back with the form.
        ctrl1 = __BuildControlhdnMode()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl1)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        
        ' Begin BuildControl
        
        ' Begin HtmlInputHidden
        Dim ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        
        ctrl2 = __BuildControlhdneditmode()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl2)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        
        ' Begin BuildControl
        
        ' Begin HtmlInputHidden
        Dim ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        
        ctrl3 = __BuildControlhdnPurslno()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl3)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        
        ' Begin BuildControl
        
        ' Begin Repeater
        Dim ctrl4 As System.Web.UI.WebControls.Repeater
        
        ' The first purchase-return repeater renders before the second one, and both share this
        ' scrolling container.
        ctrl4 = __BuildControlRptPurchaseReturn()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl4)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        
        ' Begin BuildControl
        
        ' Begin Repeater
        Dim ctrl5 As System.Web.UI.WebControls.Repeater
        
        ' The second repeater, built hidden, comes last, so once made visible its table appears
        ' below the first.
        ctrl5 = __BuildControlRptPurchaseReturnn()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl5)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlSummaryDiv builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlSummaryDiv() As System.Web.UI.HtmlControls.HtmlGenericControl
        
        ' Builds the main summary panel. In order, it nests the indent data block, the GST tax
        ' display, a div with class Clear, the function-key block, a block of static markup read
        ' from the page's resources, and finally the list container.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        
        Me.SummaryDiv = ctrl
        ctrl.TemplateControl = Me
        
        ' Begin PropertySet()
        ctrl.ID = "SummaryDiv"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "                padding: 3px; overflow: auto; height: auto; margin-top: 35px;")
        
        ' Start object initialization.
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        
        ' Begin BuildControl
        
        ' Begin HtmlGenericControl
        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlGenericControl
        
        ' The indent data block is the panel's first child element.
        ctrl1 = __BuildControlIndentDataDiv()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl1)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                " & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        
        ' Begin BuildControl
        
        ' Begin HtmlGenericControl
        Dim ctrl2 As System.Web.UI.HtmlControls.HtmlGenericControl
        
        ' The GST tax display follows the indent data block.
        ctrl2 = __BuildControlDivGSTtaxDisplay()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl2)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                " & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                <div class=""Clear"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                </div>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        
        ' Begin BuildControl
        
        ' Begin HtmlGenericControl
        Dim ctrl3 As System.Web.UI.HtmlControls.HtmlGenericControl
        
        ' The function-key block is added after the Clear div.
        ctrl3 = __BuildControlDivFunctionKeys()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl3)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91642, 307, True))
        
        ' Begin BuildControl
        
        ' Begin HtmlGenericControl
        Dim ctrl4 As System.Web.UI.HtmlControls.HtmlGenericControl
        
        ' The list container is added after the resource-based markup, so it renders at the bottom
        ' of the panel.
        ctrl4 = __BuildControldiv_medIssueList()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl4)
        
        ' Begin LiteralControl
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            "))
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtRetNo builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtRetNo() As System.Web.UI.HtmlControls.HtmlInputText
        
        ' Builds the return number filter box of the search panel.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        
        Me.txtRetNo = ctrl
        
        ' Begin PropertySet()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRetNo"
        ' NumbersOnly is a client script function called on each key press, and returning its
        ' result lets it cancel keys it rejects.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ' Selecting the text on focus lets a new number overwrite the old one directly.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        
        ' Start object initialization.
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtFromDate builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtFromDate() As System.Web.UI.HtmlControls.HtmlInputText
        
        ' Builds the from-date filter box.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        
        Me.txtFromDate = ctrl
        
        ' Begin PropertySet()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFromDate"
        ' The readonly attribute stops typing in the browser, so the date changes only through
        ' script or server code. A readonly value still posts back with the form.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        
        ' Start object initialization.
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtToDate builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtToDate() As System.Web.UI.HtmlControls.HtmlInputText
        
        ' Builds the to-date filter box, read-only in the same way as the from-date box.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        
        Me.txtToDate = ctrl
        
        ' Begin PropertySet()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtToDate"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        
        ' Start object initialization.
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControltxtSupplierSearch builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtSupplierSearch() As System.Web.UI.HtmlControls.HtmlInputText
        
        ' Builds the supplier text filter, which selects its contents on focus.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        
        Me.txtSupplierSearch = ctrl
        
        ' Begin PropertySet()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSupplierSearch"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select(); ")
        
        ' Start object initialization.
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlhidSupplierCodeSearch builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhidSupplierCodeSearch() As System.Web.UI.HtmlControls.HtmlInputHidden
        
        ' Builds a hidden field that carries a supplier code with the form without showing it. It
        ' is placed directly after the supplier text box in the same cell.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        
        Me.hidSupplierCodeSearch = ctrl
        
        ' Begin PropertySet()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSupplierCodeSearch"
        
        ' Start object initialization.
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControlbtnFetch builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlbtnFetch() As System.Web.UI.HtmlControls.HtmlInputButton
        
        ' Builds the Show button of the search panel.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton()
        
        Me.btnFetch = ctrl
        
        ' Begin PropertySet()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ' The caption advertises Alt+H, which matches the accesskey set below.
        ctrl.Value = "Show [Alt+H]"
        ctrl.ID = "btnFetch"
        ' The type was set to button, so a click does not submit the form by itself; any action
        ' comes from client script.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "h")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ' The title gives the button a "Search" tooltip.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Search")
        
        ' Start object initialization.
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control146 builds the sub-object tree of a template.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control146(ByVal __ctrl As System.Web.UI.Control)
        
        ' Begin LiteralControl
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91949, 1385, True))
        
    End Sub
    
    '''<summary>
    '''__BuildControl__control148 builds the sub-object tree for <see cref="T:System.Web.UI.DataBoundLiteralControl"/> instance.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control148() As System.Web.UI.DataBoundLiteralControl
        
        ' Builds the single literal that renders one whole search-result row: a data attribute
        ' carrying the return's serial number, followed by six cells.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' Eight static slots alternate with seven bound slots.
        ctrl = New System.Web.UI.DataBoundLiteralControl(8, 7)
        
        ctrl.TemplateControl = Me
        
        ' Begin PropertySet()
        
        ' Start object initialization.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <tr data-prcslno=' ")
        
        ' Static slot 0 ends just after an opening single quote, and this slot begins with the
        ' closing quote. Bound slot 0 (PRC_SLNO) therefore lands inside the data-prcslno attribute
        ' after the leading space, so a serial of 42 renders as data-prcslno=' 42'. This slot then
        ' opens the 15% row-number cell.
        ctrl.SetStaticString(1, "'>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 15%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 2 opens the cell for the return number.
        ctrl.SetStaticString(2, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 15%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 3 opens the 20% cell for the return date.
        ctrl.SetStaticString(3, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 20%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 4 opens the cell for Cash or Credit.
        ctrl.SetStaticString(4, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 15%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 5 opens the 20% cell for the supplier name.
        ctrl.SetStaticString(5, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 20%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 6 opens the cell for the cancellation label.
        ctrl.SetStaticString(6, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 15%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")
        
        ' Static slot 7 closes the last cell and the row.
        ctrl.SetStaticString(7, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        ")
        
        ' Without this handler each result row would render with empty cells and an empty data
        ' attribute.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control148
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControldivSearchDiv builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldivSearchDiv() As System.Web.UI.HtmlControls.HtmlGenericControl
        
        ' Builds the search panel: an export link, a filter row with return number, date range,
        ' supplier and Show button, and the results repeater below it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        
        Me.divSearchDiv = ctrl
        ctrl.TemplateControl = Me
        
        ' Begin PropertySet()
        ctrl.ID = "divSearchDiv"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder")
        ' The display: none style hides the panel in the browser while it is still rendered, so
        ' script can reveal it without a postback. Visible set to False on a repeater behaves
        ' differently, because that renders nothing at all.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &  _
                "                padding: 3px; overflow: auto; height: auto; margin-top: 35px; display: none;")
        
        ' Start object initialization.
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    <div>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        <a class=""exportLink"" id=""lnkExportToExcelSearch"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <img src=""/Images/Tool_Excel_Small.ico"" />" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            Export To Excel" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        </a>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    </div>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    <table style=""width: 100%;"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        <tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                Return No" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        
        ' Begin HtmlInputText
        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        
        ' The return number box goes in the cell after its label in the filter row.
        ctrl1 = __BuildControltxtRetNo()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl1)
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                From Date" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        
        ' Begin HtmlInputText
        Dim ctrl2 As System.Web.UI.HtmlControls.HtmlInputText
        
        ' The from-date box follows its own label cell.
        ctrl2 = __BuildControltxtFromDate()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl2)
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                To Date" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        
        ' Begin HtmlInputText
        Dim ctrl3 As System.Web.UI.HtmlControls.HtmlInputText
        
        ' The to-date box follows the from-date pair in the same row.
        ctrl3 = __BuildControltxtToDate()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl3)
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                Supplier" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        
        ' Begin HtmlInputText
        Dim ctrl4 As System.Web.UI.HtmlControls.HtmlInputText
        
        ' The supplier box comes after the date range.
        ctrl4 = __BuildControltxtSupplierSearch()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl4)
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        
        ' Begin HtmlInputHidden
        Dim ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden
        
        ' The hidden supplier code shares the supplier box's cell, so both post back together.
        ctrl5 = __BuildControlhidSupplierCodeSearch()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl5)
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        
        ' Begin HtmlInputButton
        Dim ctrl6 As System.Web.UI.HtmlControls.HtmlInputButton
        
        ' The Show button occupies the last cell of the filter row.
        ctrl6 = __BuildControlbtnFetch()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl6)
        
        ' This literal closes the filter table before the results repeater begins.
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        </tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    </table>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        
        ' Begin Repeater
        Dim ctrl7 As System.Web.UI.WebControls.Repeater
        
        ' The results repeater renders below the filter table inside the same panel.
        ctrl7 = __BuildControlrptSearchData()
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl7)
        
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        
        Return ctrl
        
    End Function
    
    '''<summary>
    '''__BuildControl__control147 builds the sub-object tree of a template.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control147(ByVal __ctrl As System.Web.UI.Control)
        
        ' Begin DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        
        ' The item template adds exactly one literal per data item, which renders that item's full
        ' row.
        ctrl = __BuildControl__control148()
        
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl)
        
    End Sub
    
    ''' <summary>
    ''' Fills the seven bound slots of a search-result row from the current data item.
    ''' </summary>
    Public Sub __DataBind__control148(ByVal sender As Object, ByVal e As System.EventArgs)
        
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        
        ' BindingContainer is the RepeaterItem for the row. Slot 0 then writes PRC_SLNO as text
        ' into the data-prcslno attribute.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        
        ' Begin DataBinding
        
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("PRC_SLNO"), System.Globalization.CultureInfo.CurrentCulture))
        
        ' Slot 1 is the one-based row number, so the item at index 0 shows 1.
        target.SetDataBoundString(1, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        
        ' Slot 2 shows PR_NO as stored.
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("PR_NO"), System.Globalization.CultureInfo.CurrentCulture))
        
        ' The return date is formatted as day/month/year through the page's _Genfunction field,
        ' which is shared by all rows.
        target.SetDataBoundString(3, System.Convert.ToString(_Genfunction.GetDateString(Container.DataItem("PRD_DATE"), "dd/MM/yyyy"), System.Globalization.CultureInfo.CurrentCulture))
        
        ' A PRC_TYPE of "C" shows "Cash", and any other value shows "Credit".
        target.SetDataBoundString(4, System.Convert.ToString(IIf(Container.DataItem("PRC_TYPE") = "C", "Cash", "Credit"), System.Globalization.CultureInfo.CurrentCulture))
        
        ' Slot 5 shows the supplier name; a null name becomes an empty string.
        target.SetDataBoundString(5, System.Convert.ToString(Container.DataItem("SUC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
        
        ' A cancelled return gets a label element with class lblCancelStatus, which renders as
        ' markup because the literal writes its strings as they are. A null flag or any flag other
        ' than "Y" leaves the cell empty.
        target.SetDataBoundString(6, System.Convert.ToString(IIf(IsDBNull(Container.DataItem("PRC_CANCEL")), "", IIf(Container.DataItem("PRC_CANCEL") = "Y", "<label class='lblCancelStatus'>Cancelled</label>", "")), System.Globalization.CultureInfo.CurrentCulture))
        
    End Sub
    
    '''<summary>
    '''__BuildControl__control149 builds the sub-object tree of a template.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control149(ByVal __ctrl As System.Web.UI.Control)
        
        ' Begin LiteralControl
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </tbody> </table>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        "))
        
    End Sub
    
    '''<summary>
    '''__BuildControlrptSearchData builds the control tree.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlrptSearchData() As System.Web.UI.WebControls.Repeater
        
        ' Builds the search results repeater. Unlike the hidden purchase-return repeater, it is
        ' left visible, so whether it shows depends on the enclosing panel's display style.
        Dim ctrl As System.Web.UI.WebControls.Repeater
        ctrl = New System.Web.UI.WebControls.Repeater()
        
        ' Storing the repeater in the page field lets page code bind the search results to it.
        Me.rptSearchData = ctrl
        
        ' Begin HeaderTemplate
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control146)
        
        ' Begin ItemTemplate
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control147)
        
        ' Begin FooterTemplate
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control149)
        
        ' Begin PropertySet()
        ctrl.ID = "rptSearchData"
        
        Return ctrl
        
    End Function
    
End Class
End Namespace
