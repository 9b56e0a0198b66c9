Imports System.Web
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Public Class PharmacyStore_PurchaseReturn
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Only data rows are checked, so header and footer rows are never hidden. A row whose
    ''' hidRemoved holds 1 stays in the repeater's item collection, so btnSave_Click still reads it,
    ''' but the row is not rendered.
    ''' </summary>
    Protected Sub RptPurchaseReturn_ItemDataBound(ByVal sender As Object, ByVal e As RepeaterItemEventArgs) Handles RptPurchaseReturn.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' The string value is compared with the number 1 through VB's implicit conversion, so
            ' "1" hides the row and "0" keeps it.
            If CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub
    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' AndAlso binds before Or. The warning therefore fires when a new return has no
            ' supplier code, and also whenever the supplier text box is empty, even while a serial
            ' number is held.
            If (hdnPurslno.Value.Trim.Length = 0 AndAlso hidSupplier.Value.Trim.Length = 0 Or txtSupplier.Value.Trim.Length = 0) Then
                _GenFun.RunScript(Me, "ShowError('Warning','Select a supplier');")
                txtSupplier.Focus()
                Exit Sub
            End If
            ' The master DTO is filled from the posted form and the session. ValidSupplierTin
            ' starts False and turns True only when the GST branch below finds a registered
            ' supplier.
            Dim PrtDto As New PurchaseReturnDTO
            Dim ValidSupplierTin As Boolean = False
            With PrtDto
                .MastSuCode = hidSupplier.Value
                .BillNo = txtBillNo.Value
                .Narration = txtnarration.Value
                ' Val reads the leading number of the text and gives 0 for blank or non-numeric
                ' input. For example, "250.75" gives 250.75 and "" gives 0.
                .PrnAmount = Val(txtAmount.Value.Trim)
                .PrnTax = Val(txtTax.Value)
                .StCode = Session("StoreCounter")
                .UserCode = Session("UserCode")
                .MultiHospitalCode = Session("HoCode")
                .Prno = txtReturnNo.Value
                .Prc_Type = cmbType.Value

                ' A blank bill date is left unset. A non-blank one must parse as dd/MM/yyyy, and a
                ' failure stops the save before any detail row is read.
                If txtBillDate.Value <> "" Then
                    If Not _GenFun.ConvertToDate(txtBillDate.Value, .BillDate, "dd/MM/yyyy") Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Invalid bill date');", True)
                        Return
                    End If
                End If

                .PucSlno = hidPucSlno.Value
                If hidGST.Value = "Y" Then
                    ' For an interstate bill, the amount shown in the CGST label is sent as IGST
                    ' and the CGST and SGST amounts are zeroed. Otherwise the two labels go to
                    ' CGST and SGST, and IGST is zero.
                    If chkGstInterState.Checked = True Then
                        .InterStateGST = True
                        .IGSTAMT = Val(Trim(LBLvalueCGST.Text))
                        .CGSTAMT = 0
                        .SGSTAMT = 0
                    Else
                        .InterStateGST = False
                        .IGSTAMT = 0
                        .CGSTAMT = Val(Trim(LBLvalueCGST.Text))
                        .SGSTAMT = Val(Trim(LBLvalueSGST.Text))
                    End If
                    ' The hidden GSTIN field decides registration. Any non-blank text without the
                    ' NotApplicableInEditMode marker counts as registered. With the marker, the
                    ' text left after removing it is upper-cased and used as the flag, so
                    ' "yNotApplicableInEditMode" becomes "Y" and is valid. A blank field leaves
                    ' RegisteredSupplier unset and the supplier unregistered.
                    If Len(Trim(hidSupplierGSTtin.Value)) > 0 AndAlso hidSupplierGSTtin.Value.Contains("NotApplicableInEditMode") = False Then
                        .RegisteredSupplier = "Y"
                        ValidSupplierTin = True
                    ElseIf Len(Trim(hidSupplierGSTtin.Value)) > 0 AndAlso hidSupplierGSTtin.Value.Contains("NotApplicableInEditMode") = True Then
                        .RegisteredSupplier = UCase(Trim(hidSupplierGSTtin.Value).Replace("NotApplicableInEditMode", ""))
                        If .RegisteredSupplier = "Y" Then
                            ValidSupplierTin = True
                        End If
                    End If
                Else
                    ' Without GST only the interstate flag is cleared; the GST amount fields are
                    ' not assigned here.
                    .InterStateGST = False
                End If
                ' With GST on but no registered supplier, this overrides the branch above and
                ' zeroes every GST amount, so the return carries no GST for that supplier.
                If ValidSupplierTin = False AndAlso hidGST.Value = "Y" Then
                    .InterStateGST = False
                    .IGSTAMT = 0
                    .CGSTAMT = 0
                    .SGSTAMT = 0
                End If


                Dim _dtoprdetl As PurchaseReturnDetlDTO
                Dim _prdetails As New List(Of PurchaseReturnDetlDTO)

                ' One detail DTO is built per repeater item, removed rows included, and each DTO
                ' carries that row's Removed and Saved flags.
                For i = 0 To RptPurchaseReturn.Items.Count - 1
                    With RptPurchaseReturn
                        _dtoprdetl = New PurchaseReturnDetlDTO
                        _dtoprdetl.ItCode = CType(.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                        _dtoprdetl.Batchno = CType(.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                        _dtoprdetl.Qty = Val(CType(.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value)
                        _dtoprdetl.FreeQty = Val(CType(.Items(i).FindControl("hidtemfreeqty"), HtmlInputHidden).Value)
                        _dtoprdetl.PRate = Val(CType(.Items(i).FindControl("hiditemrate"), HtmlInputHidden).Value)
                        _dtoprdetl.PRNSTVAL = Val(CType(.Items(i).FindControl("hidprnstval"), HtmlInputHidden).Value)
                        _dtoprdetl.TaxPer = Val(CType(.Items(i).FindControl("hiditemtaxper"), HtmlInputHidden).Value)
                        _dtoprdetl.TaxAmt = Val(CType(.Items(i).FindControl("hiditemtaxamt"), HtmlInputHidden).Value)
                        _dtoprdetl.Amount = Val(CType(.Items(i).FindControl("hiditemtotamt"), HtmlInputHidden).Value)
                        _dtoprdetl.SuCode = CType(.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                        _dtoprdetl.DocType = CType(.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                        _dtoprdetl.DocNo = CType(.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                        _dtoprdetl.ItcSlno = CType(.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                        _dtoprdetl.PurType = CType(.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                        _dtoprdetl.MrpType = CType(.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                        _dtoprdetl.Mrp = Val(CType(.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value)
                        ' ActMrp is filled from the same hiditemmrprate field as Mrp, so the two
                        ' always match here.
                        _dtoprdetl.ActMrp = Val(CType(.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value)
                        _dtoprdetl.StripQty = Val(CType(.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value)
                        _dtoprdetl.PackQty = Val(CType(.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value)
                        _dtoprdetl.TaxCode = CType(.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                        _dtoprdetl.OriginalMrp = Val(CType(.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value)
                        _dtoprdetl.Barcode = CType(.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                        _dtoprdetl.Qoh = Val(CType(.Items(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value)
                        _dtoprdetl.Stockable = CType(.Items(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                        _dtoprdetl.BatchRqd = CType(.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                        ' Saved and Removed are True only when their hidden fields hold 1.
                        _dtoprdetl.Saved = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value = 1
                        _dtoprdetl.Removed = CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value = 1
                        _dtoprdetl.TaxSalPer = CType(.Items(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                        _dtoprdetl.RtnType = CType(.Items(i).FindControl("hidRetType"), HtmlInputHidden).Value
                        ' Unlike the bill date, these two conversions are not checked, so a blank
                        ' or unparseable expiry or document date does not stop the save.
                        _GenFun.ConvertToDate(CType(.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value, _dtoprdetl.ExpDate, "dd/MM/yyyy")
                        _GenFun.ConvertToDate(CType(.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value, _dtoprdetl.DocDate, "dd/MM/yyyy")

                        If hidGST.Value = "Y" Then
                            ' In the interstate case, the row's CGST percentage and CGST amount
                            ' fields are reused as the IGST percentage and amount, while both
                            ' ratios are still copied.
                            If chkGstInterState.Checked = True Then
                                _dtoprdetl.Cper = 0
                                _dtoprdetl.Sper = 0
                                _dtoprdetl.Iper = Val(Trim(CType(.Items(i).FindControl("hidCGSTper"), HtmlInputHidden).Value))

                                _dtoprdetl.Cratio = Val(Trim(CType(.Items(i).FindControl("hidCGSTratio"), HtmlInputHidden).Value))
                                _dtoprdetl.Sratio = Val(Trim(CType(.Items(i).FindControl("hidSGSTratio"), HtmlInputHidden).Value))

                                _dtoprdetl.Camt = 0
                                _dtoprdetl.Samt = 0
                                _dtoprdetl.Iamt = Val(Trim(CType(.Items(i).FindControl("hidCGSTrate"), HtmlInputHidden).Value))
                            Else
                                _dtoprdetl.Cper = Val(Trim(CType(.Items(i).FindControl("hidCGSTper"), HtmlInputHidden).Value))
                                _dtoprdetl.Sper = Val(Trim(CType(.Items(i).FindControl("hidSGSTper"), HtmlInputHidden).Value))
                                _dtoprdetl.Iper = 0

                                _dtoprdetl.Cratio = Val(Trim(CType(.Items(i).FindControl("hidCGSTratio"), HtmlInputHidden).Value))
                                _dtoprdetl.Sratio = Val(Trim(CType(.Items(i).FindControl("hidSGSTratio"), HtmlInputHidden).Value))

                                _dtoprdetl.Camt = Val(Trim(CType(.Items(i).FindControl("hidCGSTrate"), HtmlInputHidden).Value))
                                _dtoprdetl.Samt = Val(Trim(CType(.Items(i).FindControl("hidSGSTrate"), HtmlInputHidden).Value))
                                _dtoprdetl.Iamt = 0
                            End If
                        Else
                            ' Without GST every per-row GST field is zero, but TaxPer and TaxAmt
                            ' keep their posted values.
                            _dtoprdetl.Cper = 0
                            _dtoprdetl.Sper = 0
                            _dtoprdetl.Iper = 0

                            _dtoprdetl.Cratio = 0
                            _dtoprdetl.Sratio = 0

                            _dtoprdetl.Camt = 0
                            _dtoprdetl.Samt = 0
                            _dtoprdetl.Iamt = 0
                        End If
                        ' This mirrors the master override: for an unregistered supplier under
                        ' GST, the row's GST fields and also TaxPer and TaxAmt are zeroed.
                        If ValidSupplierTin = False AndAlso hidGST.Value = "Y" Then
                            _dtoprdetl.Cper = 0
                            _dtoprdetl.Sper = 0
                            _dtoprdetl.Iper = 0

                            _dtoprdetl.Cratio = 0
                            _dtoprdetl.Sratio = 0

                            _dtoprdetl.Camt = 0
                            _dtoprdetl.Samt = 0
                            _dtoprdetl.Iamt = 0
                            _dtoprdetl.TaxPer = 0
                            _dtoprdetl.TaxAmt = 0
                        End If
                        _prdetails.Add(_dtoprdetl)
                    End With
                Next
                ' Only rows not marked removed count as items. For example, three rows with two
                ' removed leave one, and the save goes on. The check applies only to a new return.
                Dim _prdItemsExist = _prdetails.FindAll(Function(a) a.Removed = False)
                If _prdItemsExist.Count = 0 AndAlso hdnPurslno.Value.Trim.Length = 0 Then
                    _GenFun.RunScript(Me, "ShowError('Warning','No item found');")
                    ' The footer is taken as the first child of the repeater's last control, and
                    ' its item description box gets the focus.
                    Dim footer As Control = RptPurchaseReturn.Controls(RptPurchaseReturn.Controls.Count - 1).Controls(0)
                    CType(footer.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                    Exit Sub
                End If
                ' The full list, removed rows included, is attached to the DTO.
                .PurchaseRetDetl = _prdetails
            End With
            Dim _savedvalue As Object
            ' Only a new return, with no serial number held, is saved. With a serial number held,
            ' the click builds the DTO and then does nothing further.
            If hdnPurslno.Value.Trim.Length = 0 Then
                ' The save result can come back as a Boolean or as a string, and each shape is
                ' handled below.
                _savedvalue = _psBLL.SavePurchaseReturn(PrtDto, "S")

                ' A True result shows the success message and clears the changed flag and the bill
                ' fields. It also asks the parent window to destroy the calling dialog after a
                ' 3000 ms delay.
                If TypeOf _savedvalue Is Boolean Then
                    If CBool(_savedvalue) Then
                        btnPrint.Visible = True
                        _GenFun.RunScript(Me, "ShowError('Info','Data saved successfully');")
                        hdnChanged.Value = "0"
                        _GenFun.RunScript(Me, "window.parent.$('#CallingPageDiv').delay(3000).dialog('destroy');", True)
                        txtBillDate.Value = ""
                        txtBillNo.Value = ""
                    Else
                        btnPrint.Visible = False
                        _GenFun.RunScript(Me, "ShowError('Error','Error on saving');")
                    End If
                ElseIf Not _savedvalue = "" Then
                    ' A ten-character string is taken as the new return's serial number. It is
                    ' stored, the return is reloaded read-only through LoadRepeater, and Save is
                    ' then disabled after LoadRights has set its visibility.
                    If _savedvalue.ToString.Length = 10 Then
                        hdnPurslno.Value = _savedvalue.ToString.Trim
                        btnPrint.Visible = True
                        _GenFun.RunScript(Me, "ShowError('Info','Data saved successfully');")
                        hdnChanged.Value = "0"
                        LoadRepeater(hdnPurslno.Value)
                        btSave.Enabled = False
                    Else
                        ' Any other non-empty string is shown to the user as the warning text.
                        btnPrint.Visible = False
                        _GenFun.RunScript(Me, "ShowError('Warning'," & "'" & _savedvalue & "');")

                    End If
                Else
                    ' An empty string result counts as a failed save.
                    btnPrint.Visible = False
                    _GenFun.RunScript(Me, "ShowError('Error','Error on saving');")
                End If
            End If
        Catch ex As Exception
            ' Any exception during validation, DTO building or saving shows the generic error and
            ' is logged, and the page is left as posted.
            _GenFun.RunScript(Me, "ShowError('Error','Error on saving');")
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This page method returns, as an HTML table string, the names of the suppliers found for an
    ''' item and batch. Each name is HTML-encoded, and an empty result gives a single No Data Found
    ''' row.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function SupplierList(ByVal ItemCode As String, ByVal BatchName As String) As String
        Dim strResult As String
        Try
            Dim strHtml As String = ""
            Dim dtSupplier As DataTable = New PharmacyStoreBLL().GetSupplierListofItem(ItemCode, BatchName)
            strHtml = "<table id='tblSupplierList' class='CommonTable' style='width:100%;margin-top:3px;' cellpadding='2' cellspacing='1' >"
            strHtml += "<thead><tr style='background-color:#CCC'><th>Party</th></tr></thead><tbody>"
            If dtSupplier.Rows.Count > 0 Then
                For Each dr As DataRow In dtSupplier.Rows
                    strHtml = strHtml & "<tr><td>" & HttpUtility.HtmlEncode(Convert.ToString(dr("SUC_NAME"))) & "</td></tr>"
                Next
            Else
                strHtml += "<tr><td>No Data Found</td></tr>"
            End If
            strHtml += "</tbody></table>"
            strResult = strHtml
        Catch ex As Exception
            ' A shared method has no page instance, so a new GenFunction is created for logging,
            ' and the caller then receives an empty string.
            Dim _GenFunc As New GenFunction
            _GenFunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
            strResult = ""
        End Try
        Return strResult
    End Function

End Class
