Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Services.WebService
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports System.Collections.Generic
Imports System.Web.HttpContext
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Public Class PharmacyStore_PurchaseReturn
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Changing the return type needs a supplier first. Type E fills the grid with the supplier's
    ''' expired batches, splits each line's tax into CGST and SGST and sets the totals; any other
    ''' type leaves the grid empty.
    ''' </summary>
    Protected Sub cmbReturn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReturn.SelectedIndexChanged
        Try
            If txtSupplier.Value.Trim.Length = 0 Or hidSupplier.Value.Trim.Length = 0 Then
                _GenFun.RunScript(Me, "ShowError('Warning','Select a supplier ');")
                txtSupplier.Focus()
                ' Falling back to M keeps the dropdown from showing E while no expiry lines are
                ' loaded.
                cmbReturn.SelectedValue = "M"
                Return

            End If


            ' An empty string binds as a sequence of zero characters, so this clears the grid
            ' before either branch.
            RptPurchaseReturn.DataSource = String.Empty
            RptPurchaseReturn.DataBind()

            If cmbReturn.SelectedValue = "E" Then
                ' CDate parses the return date with the current culture, not with the exact
                ' dd/MM/yyyy format used elsewhere on the page.
                Dim tmpDt As DataTable = _psBLL.GetPurchaseReturnExpiryDetails(hidSupplier.Value, CDate(txtReturnDate.Value), Session("StoreCounter").ToString())
                If Not IsNothing(tmpDt) AndAlso tmpDt.Rows.Count > 0 Then
                    ' Columns added without a type are String columns, so the numbers set below
                    ' are stored as text.
                    tmpDt.Columns.Add("CGSTper")
                    tmpDt.Columns.Add("SGSTper")
                    tmpDt.Columns.Add("CGSTrate")
                    tmpDt.Columns.Add("SGSTrate")
                    ' The interstate box is locked while expiry lines are on the grid and freed
                    ' again when none are found.
                    chkGstInterState.Disabled = True
                    Dim taxPer As Double
                    Dim itemRate As Double
                    Dim finalQty As Double
                    Dim taxAmount As String
                    For n As Integer = 0 To tmpDt.Rows.Count - 1
                        ' DataTable column lookup falls back to ignoring case, so ITN_TAXPER finds
                        ' the query's itn_taxper.
                        taxPer = Convert.ToDouble(tmpDt.Rows(n)("ITN_TAXPER"))
                        itemRate = Convert.ToDouble(tmpDt.Rows(n)("ITN_RATE"))
                        finalQty = Convert.ToDouble(tmpDt.Rows(n)("ITN_QTY"))
                        ' Unless the GST flag is Y, every line's tax is zero.
                        If Not hidGST.Value.Trim = "Y" Then
                            taxPer = 0
                        End If
                        ' Tax is quantity × rate × percent / 100 with ADecimal places: 10 units at
                        ' 20 with 12 percent give 24.00.
                        taxAmount = FormatNumber(Convert.ToDouble(finalQty * (itemRate * taxPer / 100)).ToString, ADecimal, , , TriState.False)
                        Dim round As Double
                        ' Hundredths are made even. With two places, a tax of 24.37 has fraction
                        ' 0.37, which gives 37; 37 is odd, so 0.01 is added and the tax becomes
                        ' 24.38. A tax of 24.36 stays as it is.
                        round = Math.Abs(Convert.ToDouble(taxAmount) - Math.Truncate(Convert.ToDouble(taxAmount)))
                        round = FormatNumber(round, ADecimal, , , TriState.False) * 100
                        If round <> 0 AndAlso FormatNumber(round, ADecimal, , , TriState.UseDefault) Mod 2 <> 0 Then
                            taxAmount = FormatNumber(Convert.ToDouble(taxAmount) + 0.01, ADecimal, , , TriState.False)
                        End If
                        taxAmount = FormatNumber(taxAmount, ADecimal, , , TriState.False)
                        ' The supplier counts as registered when its GSTIN field holds text other
                        ' than the NotApplicableInEditMode marker; an empty field means
                        ' unregistered.
                        Dim registeredSupplier As String = "N"
                        Dim gstTin As String = hidSupplierGSTtin.Value.Trim
                        If gstTin.Length > 0 Then
                            If gstTin.IndexOf("NotApplicableInEditMode") >= 0 Then
                                registeredSupplier = "N"
                            Else
                                registeredSupplier = "Y"
                            End If
                        End If

                        ' GST split
                        Dim cgstPer As Double = 0, sgstPer As Double = 0, cgstRate As Double = 0, sgstRate As Double = 0
                        ' The ratios come from the tax row; with GST off they are zeroed, so no
                        ' split is made.
                        Dim cgstRatio = tmpDt.Rows(n)("CGSTratio")
                        Dim sgstRatio = tmpDt.Rows(n)("SGSTratio")
                        If Not hidGST.Value.Trim = "Y" Then
                            cgstRatio = 0.0
                            sgstRatio = 0.0
                        End If
                        ' A ratio given on one side only is completed to 100: CGST 50 with SGST 0
                        ' makes SGST 50.
                        If (CDec(cgstRatio) > 0 And sgstRatio <= 0) Then
                            sgstRatio = 100.0 - CDec(cgstRatio)
                        ElseIf CDec(sgstRatio) > 0 And CDec(cgstRatio) <= 0 Then
                            cgstRatio = 100.0 - CDec(sgstRatio)
                        End If
                        ' For an interstate return the whole tax goes to the CGST rate with
                        ' percent 100, and SGST stays 0.
                        If (chkGstInterState.Checked = True) Then
                            cgstPer = 100
                            cgstRate = CDec(taxAmount)

                        Else
                            ' The intrastate split needs the percent and both ratios above zero.
                            ' 12 percent at ratio 60 gives CGST 7.2 and SGST 4.8 percent, and a
                            ' tax of 24.38 gives CGST 14.63 and SGST the rest, 9.75, so the two
                            ' add up to the tax.
                            If CDec(taxPer) > 0 And CDec(cgstRatio) > 0 And CDec(sgstRatio) > 0 Then
                                cgstPer = CDec(taxPer) * CDec(cgstRatio) * 0.01
                                sgstPer = CDec(taxPer) - CDec(cgstPer)
                                cgstRate = FormatNumber(CDec(taxAmount) * CDec(cgstRatio) * 0.01, ADecimal, , , TriState.False)
                                sgstRate = FormatNumber(CDec(taxAmount) - CDec(cgstRate), ADecimal, , , TriState.False)
                            End If
                        End If
                        ' An unregistered supplier under GST gets no tax split at all; every
                        ' percent and rate is zeroed.
                        If (registeredSupplier = "N" And hidGST.Value = "Y") Then
                            cgstPer = 0
                            sgstPer = 0
                            cgstRate = 0
                            sgstRate = 0
                            taxAmount = 0
                        End If
                        tmpDt.Rows(n)("CGSTper") = cgstPer
                        tmpDt.Rows(n)("SGSTper") = sgstPer
                        tmpDt.Rows(n)("CGSTrate") = cgstRate
                        tmpDt.Rows(n)("SGSTrate") = sgstRate
                    Next
                    RptPurchaseReturn.DataSource = tmpDt
                    RptPurchaseReturn.DataBind()

                    ' GST totals

                    Dim amountTotal As Double = 0
                    Dim taxAmt As Double = 0
                    Dim totalValue As Double = 0
                    Dim iValueCgst As Double = 0
                    Dim iValueSgst As Double = 0
                    ' The query sets removed to 0 on every row, so this filter keeps all lines.
                    ' The totals use ITN_TAXAMT as the query computed it, not the per-line tax
                    ' worked out above.
                    For Each dr As DataRow In tmpDt.Select("[REMOVED]<>1")
                        amountTotal += dr("ITN_QTY") * dr("ITN_RATE")
                        taxAmt += dr("ITN_TAXAMT")
                        iValueCgst += dr("CGSTrate")
                        iValueSgst += dr("SGSTrate")
                    Next
                    totalValue = amountTotal + taxAmt
                    txtAmount.Value = FormatNumber(amountTotal, ADecimal, , , TriState.False)
                    txtTax.Value = FormatNumber(taxAmt, ADecimal, , , TriState.False)
                    txtTotal.Value = FormatNumber(totalValue, ADecimal, , , TriState.False)
                    LBLvalueCGST.Text = FormatNumber(iValueCgst, ADecimal, , , TriState.False)
                    LBLvalueSGST.Text = FormatNumber(iValueSgst, ADecimal, , , TriState.False)
                Else
                    chkGstInterState.Disabled = False
                    RptPurchaseReturn.DataSource = New DataTable
                    RptPurchaseReturn.DataBind()
                    _GenFun.RunScript(Me, "ShowError('Warning','No expired items found ');")
                    cmbReturn.SelectedValue = "M"

                End If


            End If
            ' CalculateGST sums the hidCGSTrate and hidSGSTrate fields of the bound rows and
            ' overwrites the two labels set above. For types other than E the grid is empty, so
            ' both labels read zero.
            CalculateGST()
        Catch ex As Exception
            _GenFun.RunScript(Me, "ShowError('Warning','Failed to fetch expired items ');")
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Current.Request.RawUrl, ex)
        End Try
    End Sub
    ''gst
    Private Sub CalculateGST()
        ' Only item and alternating rows are summed, which skips the header and footer; Val reads
        ' a blank or non-numeric field as 0.
        Try
            Dim tmpiValueCgst As Double = 0
            Dim tmpiValueSgst As Double = 0
            For Each item As RepeaterItem In RptPurchaseReturn.Items
                If item.ItemType = ListItemType.Item Or item.ItemType = ListItemType.AlternatingItem Then
                    Dim hidItemCgstRate As HtmlInputHidden = DirectCast(item.FindControl("hidCGSTrate"), HtmlInputHidden)
                    Dim hidItemSgstRate As HtmlInputHidden = DirectCast(item.FindControl("hidSGSTrate"), HtmlInputHidden)
                    tmpiValueCgst += Val(hidItemCgstRate.Value)
                    tmpiValueSgst += Val(hidItemSgstRate.Value)
                End If
            Next
            LBLvalueCGST.Text = FormatNumber(tmpiValueCgst, ADecimal, , , TriState.False)
            LBLvalueSGST.Text = FormatNumber(tmpiValueSgst, ADecimal, , , TriState.False)

        Catch ex As Exception
            _GenFun.RunScript(Me, "ShowError('Warning','Failed to calculate gst ');")
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Current.Request.RawUrl, ex)
        End Try
    End Sub
    '' Gst---end

    Protected Sub btnView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnView.Click

        ' The result is True when cancelled, False when no return matches, or a String message.
        ' This handler has no Try, so an exception from the cancel is not caught here.
        Dim result As Object = _psBLL.CancelPurchaseReturn(hdnPurslno.Value, Session("StoreCounter"), txtReturnNo.Value.Trim(), hidApplogReason.Value.Trim())
        If TypeOf result Is Boolean Then
            If CBool(result) Then
                _GenFun.RunScript(Me, "ShowError('Info','Data deleted successfully');")
                hdnChanged.Value = "0"
                ' The return is loaded again from hdnPurslno after the cancel.
                LoadRepeater(hdnPurslno.Value)
            Else
                _GenFun.RunScript(Me, "ShowError('Error','Failed to delete data');")
            End If
        Else
            ' The message is placed between single quotes in the script.
            _GenFun.RunScript(Me, "ShowError('Error','" & result & "');")
        End If
        ' The dialog is destroyed whatever the outcome.
        _GenFun.RunScript(Me, "$('#divReturndialog').dialog('destroy');", True)
    End Sub
    ''' <summary>
    ''' Any code other than D or E, including M and a blank, shows as Others; the result is set
    ''' through the function name and then returned.
    ''' </summary>
    Public Function RtnTypeName(Optional ByVal TypeCode As String = "O") As String

        Select Case TypeCode
            Case "D"
                RtnTypeName = "Damage"
            Case "E"
                RtnTypeName = "Expiry"
            Case Else
                RtnTypeName = "Others"
        End Select
        Return RtnTypeName

    End Function


    Private Sub CheckStockAdjvalParam()
        Try
            Dim tmpValue As String = _psBLL.GetHOCStockAdjvalParam()
            ' Only the value Y, after trimming, shows the label; any other value hides it, and an
            ' error is only logged, leaving the label as it was.
            Select Case tmpValue.Trim
                Case "Y"
                    lblStockAdjval.InnerText = "Listed Batches Only Having Purchase Rate"

                Case Else
                    lblStockAdjval.Visible = False
            End Select
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
        End Try
    End Sub

    Protected Sub btnImgLoadBill_Click(sender As Object, e As ImageClickEventArgs) Handles btnImgLoadBill.Click
        Try
            Dim dt As DataTable
            Dim whereClause As String = ""
            ' The supplier name box must hold text; the query itself uses the code in hidSupplier.
            If Len(Trim(txtSupplier.Value)) <= 0 Then
                _GenFun.RunScript(Me, "ShowError('Warning','Select any supplier ');$('#txtSupplier').focus();", True)
                Exit Sub
            End If

            Dim strFrom As String = txtFrom.Text
            Dim strTo As String = txtTo.Text
            Dim dtFrom As Date
            Dim dtTo As Date
            _GenFun.ConvertToDate(strFrom, dtFrom, "dd/MM/yyyy")
            _GenFun.ConvertToDate(strTo, dtTo, "dd/MM/yyyy")
            ' With a bill number, the filter is that number alone, with its quotes doubled for SQL
            ' text, and the From and To boxes are reset to a month ago through yesterday.
            If Not txtBillNo.Value = "" Then
                txtFrom.Text = ""
                txtTo.Text = ""
                whereClause = whereClause & " And Puc_Billno = '" & txtBillNo.Value.Trim.Replace("'", "''") & "' "
                txtFrom.Text = Date.Now.Date.AddMonths(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                txtTo.Text = Date.Now.Date.AddDays(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Else
                ' With both dates, bills from the start of the From day to 23:59:59 of the To day
                ' match; with either date missing, there is no date filter.
                If Not strFrom = "" And Not strTo = "" Then
                    whereClause = whereClause & " And Purmast.pud_billdate Between To_Date ('" & dtFrom.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 00:00:00',  'dd/MM/yyyy hh24:mi:ss') " _
                    & " And To_Date('" & dtTo.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 23:59:59',  'dd/MM/yyyy hh24:mi:ss') "
                End If
            End If
            dt = _psBLL.GRNloadPurchasebills(Session("StoreCounter"), hidSupplier.Value, whereClause)

            ' A Nothing table leaves the popup closed without a message; an empty one warns and
            ' exits before the popup opens.
            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    rptBills.DataSource = dt
                    rptBills.DataBind()
                Else
                    _GenFun.RunScript(Me, "ShowError('Warning','No bill found');", True)
                    Exit Sub
                End If
                LBLbillDivTitle.Text = "Purchased Bill Details of " & txtSupplier.Value

                DivPopUpPendingBill.Visible = True
                _GenFun.RunScript(Me, "showOverLayDiv();", True)

            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
            _GenFun.RunScript(Me, "ShowError('Error','Failed to load PO list ');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first checked bill is taken: its date, purchase serial and number fill the form,
    ''' every bill box is unticked and the popup closes.
    ''' </summary>
    Protected Sub btnOk_ServerClick(sender As Object, e As EventArgs) Handles btnOk.ServerClick
        Try
            Dim count As Integer = 0
            For Each repeatedItem As RepeaterItem In rptBills.Items
                Dim chkSelectBill As HtmlInputCheckBox = DirectCast(repeatedItem.FindControl("chkAddBillNo"), HtmlInputCheckBox)
                If chkSelectBill.Checked Then
                    txtBillDate.Value = DirectCast(repeatedItem.FindControl("HidbillDate"), HtmlInputHidden).Value
                    hidPucSlno.Value = DirectCast(repeatedItem.FindControl("hidPucSlno"), HtmlInputHidden).Value
                    txtBillNo.Value = DirectCast(repeatedItem.FindControl("HidbillNo"), HtmlInputHidden).Value

                    count = count + 1
                    _GenFun.RunScript(Me, "$('.chkBill').prop('checked', '');", True)
                    DivPopUpPendingBill.Visible = False
                    _GenFun.RunScript(Me, "hideOverLayDiv();", True)

                    Exit Sub
                End If
            Next
            ' With nothing checked, the first row's box gets focus; with no rows at all, Items(0)
            ' throws and the Catch reports the failure.
            If count <= 0 Then
                _GenFun.RunScript(Me, "ShowError('Warning','Select any bill ');", True)
                DirectCast(rptBills.Items(0).FindControl("chkAddBillNo"), HtmlInputCheckBox).Focus()
                Exit Sub
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
            _GenFun.RunScript(Me, "ShowError('Error','Failed to take PO ');", True)
        End Try
    End Sub

    Protected Sub btnBillDetailsDilogClose_ServerClick(sender As Object, e As EventArgs) Handles btnBillDetailsDilogClose.ServerClick
        _GenFun.RunScript(Me, "hideOverLayDiv();", True)
        DivPopUpPendingBill.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the return chosen in the search list read-only: saving is disabled, printing is shown
    ''' and bill loading is hidden.
    ''' </summary>
    Protected Sub btnGetDetailsOfReturn_ServerClick(sender As Object, e As EventArgs) Handles btnGetDetailsOfReturn.ServerClick
        Try
            LoadRepeater(hidSelPrcSlno.Value)
            btSave.Enabled = False
            btnPrint.Visible = True
            btnClose.Focus()
            btnImgLoadBill.Visible = False
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
            _GenFun.RunScript(Me, "ShowError('Error','Failed to fetch data ');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form for a new return, from an empty grid and unlocked fields to a search range
    ''' of yesterday through today.
    ''' </summary>
    Protected Sub btnNew_ServerClick(sender As Object, e As EventArgs) Handles btnNew.ServerClick
        hdnPurslno.Value = ""
        btSave.Visible = True
        btSave.Enabled = True
        btnPrint.Visible = False
        RptPurchaseReturn.DataSource = New DataTable
        RptPurchaseReturn.DataBind()
        RptPurchaseReturnn.Visible = False
        RptPurchaseReturn.Visible = True
        DivSupplierList.Visible = True
        DivItemWiseSearch.Visible = True
        txtSupplier.Disabled = False
        txtBillNo.Disabled = False
        chkBillWiseRtn.Disabled = False
        chkBillWiseRtn.Checked = False
        cmbType.Disabled = False
        txtnarration.Disabled = False
        txtSupplier.Value = ""
        txtBillNo.Value = ""
        txtBillDate.Value = ""
        cmbType.Value = "R"
        ' This number is a preview; SavePurchaseReturn assigns the number again under a lock.
        txtReturnNo.Value = _psBLL.GetPurchaseRetNumber(Session("StoreCounter").ToString())
        txtReturnDate.Value = _GenFun.GetDateString(Date.Now.Date, "dd/MM/yyyy")
        txtAmount.Value = FormatNumber("0", ADecimal, , , TriState.False)
        txtTax.Value = FormatNumber("0", ADecimal, , , TriState.False)
        txtTotal.Value = FormatNumber("0", ADecimal, , , TriState.False)
        tdReturn.Visible = True
        tdcmbReturn.Visible = True
        divCancelled.Visible = False
        btnImgLoadBill.Enabled = False
        chkGstInterState.Checked = False
        hdnChanged.Value = "0"
        cmbReturn.SelectedValue = "M"
        ' With the grid empty, CalculateGST sets both GST labels to zero.
        CalculateGST()
        btnImgLoadBill.Visible = True
        txtFromDate.Value = Date.Now.Date.AddDays(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtToDate.Value = Date.Now.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        rptSearchData.DataSource = Nothing
        rptSearchData.DataBind()
    End Sub

    ''' <summary>
    ''' Emptying the grid and recalculating puts both GST labels back to zero.
    ''' </summary>
    Protected Sub btnClearRepeater_ServerClick(sender As Object, e As EventArgs) Handles btnClearRepeater.ServerClick
        Try
            RptPurchaseReturn.DataSource = New DataTable
            RptPurchaseReturn.DataBind()
            CalculateGST()
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
            _GenFun.RunScript(Me, "ShowError('Error','Failed to clear data ');", True)

        End Try
    End Sub
End Class
