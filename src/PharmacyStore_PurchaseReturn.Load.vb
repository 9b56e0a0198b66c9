' Builds the purchase return entry page and, when the request names a saved return, shows that
' return read-only. Every request first reads the inventory and store decimal settings and the
' purchase-order parameters, then sets the GST panel and client script from them. The first load
' fills default dates, the next return number and zero totals. If the query string carries SlNo,
' LoadRepeater fills and locks the form from the saved return. btn_hide_InEditMode runs last on
' each request and hides the save button whenever hdnPurslno holds a saved return's serial.
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.HtmlControls
Imports System.Web.Script.Serialization
Partial Public Class PharmacyStore_PurchaseReturn
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns the request's profile cast to the typed default profile, hiding the base page's
    ''' property.
    ''' </summary>
    Protected Shadows ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returns the running application cast to the typed global application class.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' The decimal settings are read on every request, before any FormatNumber call here or in
    ''' LoadRepeater uses ADecimal.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _GenFun.CheckSession()
        txtSupplier.Focus()

        Dim dtInv As DataTable
        dtInv = _psBLL.GetInventorySettingsForHospital()
        ' Takes the first settings row; amounts are formatted with ADecimal places throughout the
        ' page.
        Me.InveDecimal = dtInv.Rows(0)("HON_INVENTORYDECIMAL")
        Me.ADecimal = dtInv.Rows(0)("HON_DECIMAL")
        Me.QtyDecimal = _psBLL.GetStoreParams(Session("StoreCounter")).Rows(0)("PSN_GRNQTYDECIMAL")

        Dim dtPOMast As DataTable = _psBLL.GetPurchaseOrderParameters(Session("StoreCounter"), Session("HoCode"))
        If dtPOMast.Rows.Count > 0 Then
            ' A PSC_SUPP_ITEM value of either "Y" or "S" turns on supplier-wise item handling on
            ' the client; any other value turns it off.
            If dtPOMast.Rows(0)("PSC_SUPP_ITEM") = "Y" Or dtPOMast.Rows(0)("PSC_SUPP_ITEM") = "S" Then
                hidSuplierWiseParam.Value = "Y"
            Else
                hidSuplierWiseParam.Value = "N"
            End If

            hidGST.Value = dtPOMast.Rows(0)("MHC_GST").ToString()
        End If
        ' When no parameter row came back, hidGST keeps its posted or markup value, and that value
        ' decides the GST layout.
        If hidGST.Value = "Y" Then
            _GenFun.RunScript(Me, "EnableGSTfields();EnableIGSTfields();", True)
            DivGSTtaxDisplay.Visible = True
        Else
            ' Without GST, the inter-state checkbox and the GST tax panel are unusable and the
            ' client script disables the GST fields.
            chkGstInterState.Disabled = True
            DivGSTtaxDisplay.Visible = False
            _GenFun.RunScript(Me, "DisableGSTfields();", True)
        End If


        ' Defaults are set only on the first load, so posted values survive postbacks.
        If Not Page.IsPostBack Then
            cmbType.Value = "R"
            txtReturnNo.Value = _psBLL.GetPurchaseRetNumber(Session("StoreCounter").ToString)
            txtAmount.Value = FormatNumber("0", Me.ADecimal)
            txtTax.Value = FormatNumber("0", Me.ADecimal)
            txtTotal.Value = FormatNumber("0", Me.ADecimal)
            ' Dates use an invariant dd/MM/yyyy format: txtFromDate to txtToDate covers yesterday
            ' to today, and txtFrom to txtTo covers one month back to yesterday.
            txtToDate.Value = Date.Now.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtFromDate.Value = Date.Now.Date.AddDays(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtFrom.Text = Date.Now.Date.AddMonths(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtTo.Text = Date.Now.Date.AddDays(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtReturnDate.Value = _GenFun.GetDateString(Date.Now.Date, "dd/MM/yyyy")
            ' Binding an empty table makes the entry repeater render with no rows.
            RptPurchaseReturn.DataSource = New DataTable
            RptPurchaseReturn.DataBind()

            ' A missing SlNo trims to an empty string, so only a non-blank serial opens a saved
            ' return for viewing and printing.
            If Len(Trim(Request("SlNo"))) > 0 Then
                btnPrint.Visible = True
                LoadRepeater(Request("SlNo").Trim())
                btnClose.Focus()
                btnImgLoadBill.Visible = False
            Else
                btnImgLoadBill.Visible = True
            End If
            ' Passes the same GRN quantity decimal setting that QtyDecimal holds to the client
            ' through a hidden field.
            Dim dtStrParam As DataTable = _psBLL.GetStoreParams(Session("StoreCounter"))
            If Not IsNothing(dtStrParam) And dtStrParam.Rows.Count > 0 Then
                hdnQtyDecimal.Value = dtStrParam.Rows(0)("PSN_GRNQTYDECIMAL")
            End If
        End If
        CheckStockAdjvalParam()
        _GenFun.RunScript(Me, "CheckBillTick();", True)
        ' Runs after LoadRights, so its choice of save button visibility is the final one for the
        ' request.
        btn_hide_InEditMode()

    End Sub
    ''' <summary>
    ''' A non-empty hdnPurslno means a saved return is being shown, so the save button is hidden.
    ''' </summary>
    Private Sub btn_hide_InEditMode()

        If hdnPurslno.Value.Trim().Length = 0 Then
            btSave.Visible = True
        Else

            btSave.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Keeps the user's menu rights in ViewState and shows the save button only when a right with
    ''' the unique id ALLOW_CANCEL_PURCHASERETURN is present.
    ''' </summary>
    Private Sub LoadRights()

        Dim objMenu As New Cylaza.Mediware.CAS.Domain.MenuBLL()
        Dim dtRights As DataTable = objMenu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "PS", "S", "")


        Me.ViewState("Rights") = dtRights
        If dtRights.Select("CMENU_UNIQUEID='ALLOW_CANCEL_PURCHASERETURN'").Count > 0 Then
            btSave.Visible = True
        Else
            btSave.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Swaps the entry repeater for the display repeater, then fills and locks the header fields
    ''' from the saved return. The master row is read only when the return has detail rows.
    ''' </summary>
    Private Sub LoadRepeater(ByVal PurSlno As String)

        hdnPurslno.Value = PurSlno.Trim()
        RptPurchaseReturn.Visible = False
        RptPurchaseReturnn.Visible = True

        LoadRights()
        Try
            Dim dtdetail As DataTable = _psBLL.GetPurchaseReturnDetails(hdnPurslno.Value.Trim())

            If dtdetail.Rows.Count > 0 Then
                RptPurchaseReturnn.DataSource = dtdetail
                RptPurchaseReturnn.DataBind()


                Dim dtMaster As DataTable = _psBLL.GetPurchaseReturnMaster(hdnPurslno.Value.Trim())
                If dtMaster.Rows.Count > 0 Then
                    txtSupplier.Value = dtMaster.Rows(0)("SUC_NAME")
                    hidSupplier.Value = dtMaster.Rows(0)("SU_CODE")
                    ' A stored bill number marks a bill-wise return; appending an empty string
                    ' turns a null bill date into an empty string.
                    If Not IsDBNull(dtMaster.Rows(0)("PRC_BILLNO")) Then
                        txtBillNo.Value = dtMaster.Rows(0)("PRC_BILLNO")
                        txtBillDate.Value = dtMaster.Rows(0)("PUD_BILLDATE") & ""
                        chkBillWiseRtn.Checked = True
                    Else
                        txtBillNo.Value = ""
                        chkBillWiseRtn.Checked = False
                    End If
                    If Not IsDBNull(dtMaster.Rows(0)("prc_narr")) Then
                        txtnarration.Value = dtMaster.Rows(0)("prc_narr")
                    Else
                        txtnarration.Value = ""
                    End If
                    ' The inter-state box is cleared first and ticked only for a stored "Y", then
                    ' locked.
                    chkGstInterState.Checked = False
                    If Not IsDBNull(dtMaster.Rows(0)("PRC_IGSTBILL")) Then
                        If dtMaster.Rows(0)("PRC_IGSTBILL").ToString() = "Y" Then
                            chkGstInterState.Checked = True

                        End If
                    End If
                    chkGstInterState.Disabled = True

                    ' Null CGST or SGST amounts are shown as zero with ADecimal places.
                    If Not IsDBNull(dtMaster.Rows(0)("PRN_CGSTAMT")) Then
                        LBLvalueCGST.Text = FormatNumber(CDbl(dtMaster.Rows(0)("PRN_CGSTAMT")), Me.ADecimal)
                    Else
                        LBLvalueCGST.Text = FormatNumber(0, Me.ADecimal)
                    End If
                    If Not IsDBNull(dtMaster.Rows(0)("PRN_SGSTAMT")) Then
                        LBLvalueSGST.Text = FormatNumber(CDbl(dtMaster.Rows(0)("PRN_SGSTAMT")), Me.ADecimal)
                    Else
                        LBLvalueSGST.Text = FormatNumber(0, Me.ADecimal)
                    End If

                    cmbType.Value = dtMaster.Rows(0)("PRC_TYPE")
                    If Not IsDBNull(dtMaster.Rows(0)("PRN_AMOUNT")) Then
                        txtAmount.Value = FormatNumber(CDbl(dtMaster.Rows(0)("PRN_AMOUNT")), Me.ADecimal)
                    End If

                    ' A null tax counts as zero, so an amount of 100 with tax 12 gives a total of
                    ' 112. When the amount is null, the total keeps its first-load zero.
                    txtTax.Value = FormatNumber(CDbl(IIf(IsDBNull(dtMaster.Rows(0)("PRN_TAX")), 0, dtMaster.Rows(0)("PRN_TAX"))), Me.ADecimal)
                    If Not IsDBNull(dtMaster.Rows(0)("PRN_AMOUNT")) Then
                        txtTotal.Value = FormatNumber(CDbl(dtMaster.Rows(0)("PRN_AMOUNT") + IIf(IsDBNull(dtMaster.Rows(0)("PRN_TAX")), 0, dtMaster.Rows(0)("PRN_TAX"))), Me.ADecimal)
                    End If
                    txtReturnNo.Value = dtMaster.Rows(0)("PR_NO")
                    txtReturnDate.Value = _GenFun.GetDateString(CDate(dtMaster.Rows(0)("PRD_DATE")), "dd/MM/yyyy")
                    ' Locks every header input and hides the supplier, item search and return-type
                    ' controls, so a shown return can't be edited.
                    txtSupplier.Disabled = True
                    txtBillNo.Disabled = True
                    txtnarration.Disabled = True
                    cmbType.Disabled = True
                    txtAmount.Disabled = True
                    txtTax.Disabled = True
                    txtTotal.Disabled = True
                    btnImgLoadBill.Enabled = False
                    DivSupplierList.Visible = False
                    DivItemWiseSearch.Visible = False
                    tdReturn.Visible = False
                    tdcmbReturn.Visible = False

                    ' A cancelled return shows the cancelled banner and disables saving.
                    If dtMaster.Rows(0)("PRC_CANCEL") = "Y" Then
                        divCancelled.Visible = True
                        btSave.Enabled = False
                    Else
                        divCancelled.Visible = False
                    End If
                    chkBillWiseRtn.Disabled = True
                End If

            End If
        Catch ex As Exception
            ' Errors are logged with the method name and request URL. The page then renders with
            ' whatever fields were filled before the failure.
            _GenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
End Class
