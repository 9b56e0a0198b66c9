' Declares the server controls and shared fields of an ASP.NET page class that derives from Page
' and implements IRequiresSessionState, which gives its request handlers read and write access to
' session state. Each Protected WithEvents field is bound by the page framework to the markup
' control whose ID matches the field name, so renaming either side breaks that link. WithEvents
' lets handler methods attach to these controls with Handles clauses. The helper objects and
' decimal-count fields at the end are created or defaulted each time the page is instantiated,
' which happens once per request.
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Services

Imports System.Data.DataColumn
Imports System.Web

Partial Public Class PharmacyStore_PurchaseReturn
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' The UpdatePanel and UpdateProgress declared in this class need a ScriptManager on the page
    ''' for partial-page postbacks to work.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    ''' <summary>
    ''' An UpdateProgress is shown by the client script while an asynchronous postback from an
    ''' UpdatePanel is running.
    ''' </summary>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    ''' <summary>
    ''' An HtmlInputHidden posts its Value back as a string, so numbers stored in it must be parsed
    ''' on the server, and empty or non-numeric text has to be handled before parsing.
    ''' </summary>
    Protected WithEvents hdnQtyDecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtReturnNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents divCancelled As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtSupplier As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Several visible inputs here are paired with a hidden input (supplier, amount, tax, total).
    ''' The server reads only what the browser posts back, so client script must keep each pair in
    ''' step.
    ''' </summary>
    Protected WithEvents hidSupplier As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidIGSTsupplier As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSupplierGSTtin As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents cmbType As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtAmount As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidamount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtReturnDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents chkBillWiseRtn As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents txtBillNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' An ImageButton posts the form and raises its Click event on the server, unlike the plain
    ''' HTML inputs around it.
    ''' </summary>
    Protected WithEvents btnImgLoadBill As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents txtBillDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidPucSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtTax As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidtax As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtnarration As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents tdReturn As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Unlike cmbType, which is an HtmlSelect, this is a WebControls DropDownList. It keeps its
    ''' items in view state across postbacks and raises SelectedIndexChanged.
    ''' </summary>
    Protected WithEvents cmbReturn As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents tdcmbReturn As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtTotal As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidtotal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents IndentDataDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblCGSTmain As Global.System.Web.UI.WebControls.Label
    Protected WithEvents LBLvalueCGST As Global.System.Web.UI.WebControls.Label
    Protected WithEvents LBLvalueSGST As Global.System.Web.UI.WebControls.Label
    Protected WithEvents DivGSTtaxDisplay As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivSupplierList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivItemWiseSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents chkGstInterState As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents DivFunctionKeys As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdneditmode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnPurslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents RptPurchaseReturn As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents RptPurchaseReturnn As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents div_medIssueList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SummaryDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtRetNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtFromDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtToDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSupplierSearch As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidSupplierCodeSearch As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnFetch As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents rptSearchData As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents divSearchDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents LBLbillDivTitle As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnBillDetailsDilogClose As Global.System.Web.UI.HtmlControls.HtmlButton
    ''' <summary>
    ''' These are WebControls TextBoxes, read through Text, while the other date inputs are
    ''' HtmlInputText controls, read through Value.
    ''' </summary>
    Protected WithEvents txtFrom As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtTo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnSearchBill As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents rptBills As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents btnOk As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents DivPopUpPendingBill As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ItemWiseSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtcancelReason As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents hdnChanged As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSuplierWiseParam As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnNetAmount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblStockAdjval As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnNew As Global.System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' Button web controls post back and raise Click on the server; a handler wired through Handles
    ''' runs only for the button it names.
    ''' </summary>
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnPrint As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnView As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnClose As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hidGST As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSelPrcSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnGetDetailsOfReturn As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hidApplogReason As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnClearRepeater As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents divFooterTools As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Only controls inside this UpdatePanel are re-rendered on an asynchronous postback; changes
    ''' made on the server to controls outside it do not reach the browser.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    ''' <summary>
    ''' Server controls that post back must sit inside this server-side form, or ASP.NET raises an
    ''' error when the page renders.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Field initializers run every time the page is constructed, so each request gets its own
    ''' GenFunction instance here and another one through _Genfunction.
    ''' </summary>
    Private _GenFun As New GenFunction
    ''' <summary>
    ''' These Integer fields default to 0 and are not assigned here, so any rounding or formatting
    ''' that uses them works with zero decimals until they are set.
    ''' </summary>
    Public InveDecimal As Integer
    Public ADecimal As Integer
    Public QtyDecimal As Integer

    Public _Genfunction As New GenFunction
    ''' <summary>
    ''' A new PharmacyStoreBLL is created with each page instance, so it holds no state from one
    ''' request to the next.
    ''' </summary>
    Public _psBLL As New PharmacyStoreBLL

    ''' <summary>
    ''' The constructor is empty, but the field initializers above still run before the page
    ''' lifecycle starts.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
