Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class pharmacystore_purchasereturn_aspx
        Inherits Global.PharmacyStore_PurchaseReturn

        ''' <summary>
        ''' Shared across every instance of the page class, so the resource and dependency setup
        ''' below runs only on the first construction and later instances reuse the shared fields.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource; the render method writes slices of it with
        ''' WriteUTF8ResourceString by offset and length, so it must be loaded before any instance
        ''' renders.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two-entry path list built in the constructor: the markup file and
        ''' its code file.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Runs on every construction, before the shared setup, so each instance knows its own
            ' app-relative path.
            Me.AppRelativeVirtualPath = "~/PharmacyStore/PurchaseReturn.aspx"
            ' The flag is only set after both shared fields are assigned, so a constructor that
            ' fails partway leaves it False and the next instance retries the setup.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' VB array bounds are upper indexes, so (1) gives two slots, 0 and 1, matching the
                ' two paths assigned next.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/PurchaseReturn.aspx"
                dependencies(1) = "~/PharmacyStore/PurchaseReturn.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs for every instance, not just the first; ScriptTimeout is measured in seconds
            ' and applies to the current request, so each request for this page gets the same
            ' limit.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means page events are not wired to handlers by method name, so the base
        ''' class must attach its handlers explicitly (for example with Handles) or they never run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            ' The title text is added as a parsed literal child rather than a property, so it
            ' becomes Controls(0) of the head when the head is assembled.
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Purchase Order"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' The href is relative to the page URL, so it resolves one folder up from
            ' PharmacyStore; moving the page to another folder depth breaks every link built this
            ' way.
            ctrl.Href = "../css/EMRStyle.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/Store.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' Builds the head element that holds the title and six stylesheet links; its children
            ' are indexed by position in the render method, so the order of the AddParsedSubObject
            ' calls here is a contract.
            Dim ctrl As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6 As HtmlLink
            Dim parser As IParserAccessor = ctrl
            ' The title goes in first as index 0, then link1 to link6 become indexes 1 to 6;
            ' inserting or removing a child here shifts every Controls(n) index used in
            ' __Render__control2.
            parser.AddParsedSubObject(title)
            link1 = __BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control8()
            parser.AddParsedSubObject(link5)
            link6 = __BuildControl__control9()
            parser.AddParsedSubObject(link6)
            ' Replaces the head's normal child rendering, so the head's output comes only from
            ' __Render__control2, which interleaves the children with resource text and server
            ' values.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return ctrl
        End Function

        ''' <summary>
        ''' Renders the head by writing the seven children in index order, with runs of resource
        ''' text between them, and injecting page values into the script text at fixed points. The
        ''' offset and length pairs chain end to end (0+349=349, 349+283=632, 632+9014=9646), so
        ''' changing one slice's length means shifting every later offset.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            ' Each slice starts where the previous one ended; this first slice runs from 0 for 349
            ' characters, and the next starts at 349.
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 283, True)
            parameterContainer.Controls(5).RenderControl(__w)
            parameterContainer.Controls(6).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 632, 9014, True)
            ' ADecimal, a base class member, is written straight into the script text; the literal
            ' fragments below show it used as the digit count inside toFixed calls, so it controls
            ' amount rounding in the browser.
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 9646, 4223, True)
            ' The request value is passed through JavaScriptStringEncode, so quotes and control
            ' characters in it cannot end the script string it is written into.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Pagefrom")))
            Me.WriteUTF8ResourceString(__w, 13869, 11429, False)
            ' The session entry is written through Write(Object), using its string form; a missing
            ' entry writes nothing at this point, leaving the surrounding script text joined
            ' directly.
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 25298, 1292, True)
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 26590, 5039, True)
            __w.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(__w, 31629, 21787, True)
            __w.Write(InveDecimal)
            ' The literal closes the previous toFixed call and opens one for the footer
            ' purchase-rate hidden field, which is re-rounded to InveDecimal digits only when it
            ' is not empty.
            __w.Write("'));" & vbCrLf & "            }" & vbCrLf & "            if ($('#RptPurchaseReturn_hidfooterprate').val() != '') {" & vbCrLf & "                $('#RptPurchaseReturn_hidfooterprate').val(parseFloat($('#RptPurchaseReturn_hidfooterprate').val()).toFixed('")
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 53416, 3637, True)
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 57053, 257, True)
            __w.Write(ADecimal)
            ' Writes script that scales a value by 100 and, if it is not zero, formats it to
            ' ADecimal digits and tests the remainder modulo 2. Example with ADecimal 2: 1235
            ' becomes "1235.00", 1235 % 2 is 1, so the next fragment adds 0.01 to taxAmt (10.00
            ' becomes 10.01).
            __w.Write("') * 100);" & vbCrLf & "                if (parseFloat(ValToCheck) != 0) {" & vbCrLf & "                    if (parseFloat(ValToCheck).toFixed('")
            __w.Write(ADecimal)
            __w.Write("') % 2 != 0) {" & vbCrLf & "                        taxAmt = (parseFloat(taxAmt) + 0.01).toFixed('")
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 57310, 1056, True)
            __w.Write(ADecimal)
            ' totamt and, next, totalQty are rounded separately, amount to ADecimal digits and
            ' quantity to QtyDecimal, so the two can carry different precision.
            __w.Write("');" & vbCrLf & "                totamt = parseFloat(totamt).toFixed('")
            __w.Write(ADecimal)
            __w.Write("');" & vbCrLf & "                totalQty = parseFloat(totalQty).toFixed('")
            __w.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(__w, 58366, 1493, True)
            __w.Write(ADecimal)
            ' The written script computes Crate as taxAmt times Cratio percent. Example: taxAmt
            ' 18.00 and Cratio 50 give 18 × 50 × 0.01 = 9.00.
            __w.Write("'));  //(parseFloat(Tax) * parseFloat(Cper) * 0.01);" & vbCrLf & "                        Crate = (parseFloat(taxAmt) * parseFloat(Cratio) * 0.01).toFixed(('")
            __w.Write(ADecimal)
            ' Srate is the remainder taxAmt minus Crate instead of a second percentage, so the two
            ' parts always add back to taxAmt after rounding. With the numbers above, 18.00 − 9.00
            ' = 9.00.
            __w.Write("'));  //(parseFloat(Tax) * parseFloat(Cper) * 0.01);" & vbCrLf & "                        Srate = (parseFloat(taxAmt) - parseFloat(Crate)).toFixed(('")
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 59859, 469, True)
            __w.Write(ADecimal)
            ' Each fragment in this run finds a field inside the row two levels above the edited
            ' textbox by id substring, and stores a rounded tax figure in it, filling the hidden
            ' and visible copies separately.
            __w.Write("'));" & vbCrLf & "            $(txt).parent().parent().find('input[id*=hidFSGSTper]').val(parseFloat(Sper).toFixed('")
            __w.Write(ADecimal)
            __w.Write("'));" & vbCrLf & "            $(txt).parent().parent().find('input[id*=hidFCGSTrate]').val(parseFloat(Crate).toFixed('")
            __w.Write(ADecimal)
            __w.Write("'));" & vbCrLf & "            $(txt).parent().parent().find('input[id*=hidFSGSTrate]').val(parseFloat(Srate).toFixed('")
            __w.Write(ADecimal)
            __w.Write("'));" & vbCrLf & "            $(txt).parent().parent().find('input[id*=txtFCGSTrate]').val(parseFloat(Crate).toFixed('")
            __w.Write(ADecimal)
            __w.Write("'));" & vbCrLf & "            $(txt).parent().parent().find('input[id*=txtFSGSTrate]').val(parseFloat(Srate).toFixed('")
            __w.Write(ADecimal)
            ' Writes the row's tax amount into the footer tax textbox, followed by the row total
            ' into the footer amount textbox, both to ADecimal digits.
            __w.Write("'));" & vbCrLf & "            //GST01082017 E" & vbCrLf & vbCrLf & "            $(txt).parent().parent().find('input[type=text][id*=txtFooterTaxAmt]').val(parseFloat(taxAmt).toFixed('")
            __w.Write(ADecimal)
            __w.Write("'));" & vbCrLf & "            $(txt).parent().parent().find('input[type=text][id*=txtFooterAmt]').val(parseFloat(totamt).toFixed('")
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 60328, 2415, True)
            __w.Write(ADecimal)
            ' The script adds each row's Srate into netSGST and re-rounds the running total at
            ' every step, so the sum is rounded as it grows rather than once at the end.
            __w.Write("');" & vbCrLf & "                netSGST = (parseFloat(netSGST) + parseFloat(Srate)).toFixed('")
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 62743, 364, True)
            __w.Write(ADecimal)
            ' netTxAmt is rounded to the same ADecimal digits as the tax parts it is built from.
            __w.Write("');" & vbCrLf & "                netTxAmt = parseFloat(netTxAmt).toFixed('")
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 63107, 571, True)
            ' Quantity figures in the next script run use QtyDecimal, while the txtval branches
            ' after it use InveDecimal.
            __w.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(__w, 63678, 644, True)
            __w.Write(InveDecimal)
            ' The else branch formats txtval to InveDecimal digits, the same count as the matching
            ' branch written just before it.
            __w.Write("');" & vbCrLf & "                        }" & vbCrLf & "                        else {" & vbCrLf & "                            txtval = parseFloat(txtval).toFixed('")
            __w.Write(InveDecimal)
            ' The final slice runs from 64322 for 16051 characters, ending at 80373; any text
            ' appended to the resource after it needs a new call here.
            Me.WriteUTF8ResourceString(__w, 64322, 16051, True)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ' Storing the new control in the page field is what lets the base class reach it; the
            ' ID is assigned only after the field is set.
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The progress template is a single literal block, re-created each time the template
            ' is instantiated, showing the waiting message inside a divLoadStatus div.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                Working...Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            divLoadMessage = ctrl
            ' The template is compiled as a builder delegate, so __BuildControl__control10 runs
            ' only when the UpdateProgress instantiates its template, not when this control is
            ' built.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnQtyDecimal() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnQtyDecimal = ctrl
            ' Setting TemplateControl ties the hidden field to this page for resolving relative
            ' references.
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnQtyDecimal"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReturnNo() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtReturnNo = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReturnNo"
            ' Browsers do not submit disabled inputs, so a value typed or set by script in this
            ' box never reaches the server on postback through this control.
            ctrl.Disabled = True
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivCancelled() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divCancelled = ctrl
            ctrl.ID = "divCancelled"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "color: white; padding: 1px; width: 57px;" & vbCrLf & "                                    display: inline-block; padding-top: 2px; padding-bottom: 2px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder Cancelled")
            ' With Visible False the div and its Cancelled text are not rendered at all, so client
            ' script cannot find or show it until server code sets Visible to True.
            ctrl.Visible = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <b>Cancelled</b>" & vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSupplier() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtSupplier = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 170px; float: right;")
            ctrl.ID = "txtSupplier"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' Turning off browser autocomplete, selecting the text on focus and asking for
            ' autofocus make this the first field ready for typing when the page loads.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSupplier() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidSupplier = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
            ctrl.ID = "hidSupplier"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidIGSTsupplier() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidIGSTsupplier = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIGSTsupplier"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSupplierGSTtin() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidSupplierGSTtin = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSupplierGSTtin"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As New ListItem()
            ' The option values C and R, not the visible texts, are what the select posts back.
            item.Value = "C"
            item.Text = "Cash"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim item As New ListItem()
            item.Value = "R"
            item.Text = "Credit"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbType() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbType = ctrl
            ctrl.ID = "cmbType"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 108px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' Cash is added first and has no Selected flag, so with no other selection the browser
            ' shows it as the default.
            Dim cashItem As ListItem = __BuildControl__control12()
            Dim creditItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(cashItem)
            creditItem = __BuildControl__control13()
            parser.AddParsedSubObject(creditItem)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtAmount() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtAmount = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtAmount"
            ' The total is shown in a disabled box, so it is display only; a separate hidden input
            ' follows that browsers do post.
            ctrl.Disabled = True
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;" & vbCrLf & "                                    font-weight: bold; width: 110px; border: 1px solid black; margin-top: 2px; margin-right: 2px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidamount() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidamount = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidamount"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReturnDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtReturnDate = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReturnDate"
            ctrl.Disabled = True
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkBillWiseRtn() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkBillWiseRtn = ctrl
            ctrl.ID = "chkBillWiseRtn"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle; float: left;" & vbCrLf & "                                        margin-top: 0px; margin-left: 0px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtBillNo() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtBillNo = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 146px;")
            ctrl.ID = "txtBillNo"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnImgLoadBill() As ImageButton
            Dim ctrl As New ImageButton()
            btnImgLoadBill = ctrl
            ' The skin is applied before the explicit settings below, so the CssClass, style and
            ' image set here take precedence over the theme skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnImgLoadBill"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "top: 6px; height: 12px;")
            ctrl.CssClass = "NewButton"
            ' The tilde path is resolved from the application root, unlike the ../ relative links
            ' in the head.
            ctrl.ImageUrl = "~/img/search.png"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtBillDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtBillDate = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            ' The field is both readonly and disabled, so it cannot be edited, and browsers leave
            ' it out of the posted form.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ctrl.ID = "txtBillDate"
            ctrl.Disabled = True
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidPucSlno() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidPucSlno = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
            ctrl.ID = "hidPucSlno"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtTax() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtTax = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTax"
            ctrl.Disabled = True
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;" & vbCrLf & "                                    font-weight: bold; width: 110px; border: 1px solid black; margin-right: 2px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "TaxFields")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidtax() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidtax = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidtax"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtnarration() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtnarration = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box;")
            ctrl.ID = "txtnarration"
            ' MaxLength becomes the maxlength attribute, which limits typing in the browser only;
            ' the posted value is not checked against 100 here.
            ctrl.MaxLength = 100
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltdReturn() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            tdReturn = ctrl
            ctrl.ID = "tdReturn"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Return"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim item As New ListItem()
            item.Value = "E"
            item.Text = "Expiry"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim item As New ListItem()
            ' Manual is marked Selected, so it is the initial choice even though Expiry comes
            ' first in the list.
            item.Selected = True
            item.Value = "M"
            item.Text = "Manual"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As ListItemCollection)
            Dim expiryItem As ListItem = __BuildControl__control15()
            __ctrl.Add(expiryItem)
            Dim manualItem As ListItem = __BuildControl__control16()
            __ctrl.Add(manualItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbReturn() As DropDownList
            Dim ctrl As New DropDownList()
            cmbReturn = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbReturn"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 108px;")
            ' AutoPostBack makes a change of selection post the form back at once, so the server
            ' sees the new return type without another button.
            ctrl.AutoPostBack = True
            ctrl.CssClass = "Mandatory"
            ' The items are added to the Items collection after ID and CssClass are set; the order
            ' Expiry then Manual fixes their positions in the list.
            __BuildControl__control14(ctrl.Items)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltdcmbReturn() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            tdcmbReturn = ctrl
            ctrl.ID = "tdcmbReturn"
            Dim returnList As DropDownList
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            ' The dropdown sits between two whitespace literals, so it is the second of three
            ' children of this div.
            returnList = __BuildControlcmbReturn()
            parser.AddParsedSubObject(returnList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

    End Class
End Namespace
