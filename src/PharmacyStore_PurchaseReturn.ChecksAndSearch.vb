Imports System.Web.Services
Imports System.Web.UI

Partial Public Class PharmacyStore_PurchaseReturn
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Checks the footer row's quantities against the purchase line only when its document type is
    ''' P or G and the request carries QtyCheck=Y; any other case passes. On False the offending box
    ''' is cleared and focused.
    ''' </summary>
    Public Function CheckGRNQtyAndFreeQty() As Boolean
        Try
            Dim dtGetGrnQty As DataTable, ItCode As String = "", DocNo As String = "", Doctype As String = "", ItCslNo As String = ""
            ' The footer is taken as the last control the repeater created, and its fields are
            ' searched within that item's first child control.
            Dim ctrl As Control = RptPurchaseReturn.Controls(RptPurchaseReturn.Controls.Count - 1).Controls(0) 'footer
            ItCode = CType(ctrl.FindControl("hidFooterItemCode"), HtmlControls.HtmlInputHidden).Value
            DocNo = CType(ctrl.FindControl("hidfooterdocno"), HtmlControls.HtmlInputHidden).Value
            Doctype = CType(ctrl.FindControl("hidfooterdoctype"), HtmlControls.HtmlInputHidden).Value
            ItCslNo = CType(ctrl.FindControl("hidfooteritcslno"), HtmlControls.HtmlInputHidden).Value
            If Doctype = "P" Or Doctype = "G" Then
                If Request("QtyCheck") = "Y" Then
                    dtGetGrnQty = _psBLL.GetGRNQtyAndFreeQty(ItCode, DocNo, Doctype, ItCslNo)
                    ' Quantity is checked against bought plus free: with 10 bought and 2 free, 13
                    ' fails and 12 passes, though the message names only 10. Val reads a blank box
                    ' as 0.
                    If Val(CType(ctrl.FindControl("txtFooterQty"), HtmlControls.HtmlInputText).Value) > dtGetGrnQty.Rows(0)("Qty") + dtGetGrnQty.Rows(0)("Free") Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Item Qty cannot be Greater than " & dtGetGrnQty.Rows(0)("Qty") & "');", False)
                        CType(ctrl.FindControl("txtFooterQty"), HtmlControls.HtmlInputText).Value = ""
                        CType(ctrl.FindControl("txtFooterQty"), HtmlControls.HtmlInputText).Focus()
                        Return False
                    ElseIf Val(CType(ctrl.FindControl("txtFreeQty"), HtmlControls.HtmlInputText).Value) > dtGetGrnQty.Rows(0)("Free") Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Item Free Qty cannot be Greater than " & dtGetGrnQty.Rows(0)("Free") & " ');", False)
                        CType(ctrl.FindControl("txtFreeQty"), HtmlControls.HtmlInputText).Value = ""
                        CType(ctrl.FindControl("txtFreeQty"), HtmlControls.HtmlInputText).Focus()
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            _GenFun.RunScript(Me, "ShowError('Error','Something went wrong ');", False)
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    Protected Sub btnFetch_ServerClick(sender As Object, e As EventArgs) Handles btnFetch.ServerClick
        Dim dt As DataTable
        Dim fromDate As DateTime, ToDate As DateTime
        Dim sSup As String
        Try
            btSave.Visible = False
            ' The hidden supplier code counts only while the supplier box has text; clearing the
            ' box searches all suppliers.
            sSup = IIf(txtSupplierSearch.Value.Trim.Length > 0, hidSupplierCodeSearch.Value.Trim, "")
            If _GenFun.ConvertToDate(txtFromDate.Value.Trim, fromDate, "dd/MM/yyyy") = False Then _GenFun.RunScript(Me, "ShowError('Warning','Invalid from date ');", True) : Exit Sub
            If _GenFun.ConvertToDate(txtToDate.Value.Trim, ToDate, "dd/MM/yyyy") = False Then _GenFun.RunScript(Me, "ShowError('Warning','Invalid to date ');", True) : Exit Sub
            If fromDate > ToDate Then
                _GenFun.RunScript(Me, "ShowError('Warning','To date should be greater than or equal to from date ');", True)
                txtToDate.Focus()
                Exit Sub
            End If
            ' Date.Now carries the time of day, so a To date of today passes.
            If ToDate > Date.Now() Then
                _GenFun.RunScript(Me, "ShowError('Warning','To date should be less than or equal to current date ');", True)
                txtToDate.Focus()
                Exit Sub
            End If
            ' Padding matches the six-digit pr_no format: 42 becomes 000042.
            If txtRetNo.Value.Trim.Length > 0 Then txtRetNo.Value = txtRetNo.Value.PadLeft(6, "0"c)
            dt = _psBLL.GetPurchaseReturnDataList(fromDate, ToDate, Session("HoCode"), txtRetNo.Value.Trim, sSup)
            If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                rptSearchData.DataSource = dt
                rptSearchData.DataBind()
            Else
                rptSearchData.DataSource = New DataTable
                rptSearchData.DataBind()
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _GenFun.RunScript(Me, "ShowError('Error','Failed to fetch data ');", True)
        Finally
            _GenFun.RunScript(Me, "ShowSearchDiv();", True)
            btnFetch.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' A page method for client script. It returns 0 or 1 from CheckMonthlyProcessExists for module
    ''' S, 2 when the text is not a dd/MM/yyyy date, and 3 for any other error.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function CheckMonthlyProcessexists(ByVal paramData As String) As Integer
        Dim _GenFun As New GenFunction
        Dim _Date As Date
        Try
            If _GenFun.ConvertToDate(paramData, _Date, "dd/MM/yyyy") = False Then Throw New Exception("Invalid date")

            Return New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().CheckMonthlyProcessExists(System.Web.HttpContext.Current.Session("StoreCounter"), _Date, "S")
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The date case is told apart by the message text thrown above, so that text and this
            ' test must stay in step.
            If ex.Message.Contains("Invalid date") Then
                Return 2
            Else
                Return 3
            End If

        End Try

    End Function
End Class
