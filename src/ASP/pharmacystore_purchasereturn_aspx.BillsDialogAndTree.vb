Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_purchasereturn_aspx
    Inherits Global.PharmacyStore_PurchaseReturn


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivPopUpPendingBill() As HtmlGenericControl
        ' The dialog is built by appending children in the order they render. That order is
        ' literal title bar markup, the title label and close button, the search row, the bills
        ' repeater, and a bottom bar holding the Select button. The literal fragments open and
        ' close tags for one another, so moving or dropping one call breaks the nesting of the
        ' HTML around it.
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        ' Storing the new control in the page field is what lets page code reach
        ' DivPopUpPendingBill. The field stays Nothing until this builder has run.
        DivPopUpPendingBill = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivPopUpPendingBill"
        ' With Visible set to False the popup is not written to the HTML at all, so client script
        ' cannot show it. Server code must set Visible to True before a render that needs it.
        ctrl.Visible = False
        ' These class names only give the div the look of a dialog. Nothing in this file wires
        ' dragging or resizing to them.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ui-dialog ui-widget ui-widget-content ui-corner-all ui-front ui-draggable ui-resizable")
        ' Each property appears once, as the style parser throws on a repeated one. The negative
        ' margins are half the box size: 329 is 658 / 2 and 187 is 374 / 2, which centres the box
        ' on the viewport's midpoint. If the width or height changes, change the matching margin too.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed; top: 50%; height: 374px; margin-top: -187px;" & vbCrLf & "                left: 50%; width: 658px; margin-left: -329px; z-index: 2;")
        ' Each local holds one child between building it and appending it, so the build order and
        ' the append order are the same.
        Dim titleLabel As Label
        Dim closeButton As HtmlButton
        Dim fromTextBox, toTextBox As TextBox
        Dim searchButton As HtmlInputButton
        Dim billsRepeater As Repeater
        Dim okButton As HtmlInputButton
        ' AddParsedSubObject on the div appends to its Controls collection, so the sequence of
        ' calls below is exactly the order in which the pieces are written out.
        Dim parser As IParserAccessor = ctrl
        ' This literal opens the title bar div and does not close it, so the title label and close
        ' button appended next end up inside the title bar.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                <div class=""ui-dialog-titlebar ui-widget-header ui-corner-all ui-helper-clearfix""" & vbCrLf & "                    style="""">" & vbCrLf & "                    "))
        ' LBLbillDivTitle is a server Label, so page code can change the dialog title per request
        ' without touching the surrounding markup.
        titleLabel = __BuildControlLBLbillDivTitle()
        parser.AddParsedSubObject(titleLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ' The close button is an HtmlButton, which renders a button element that can hold child
        ' markup such as its icon and text spans.
        closeButton = __BuildControlbtnBillDetailsDilogClose()
        parser.AddParsedSubObject(closeButton)
        ' The two numbers are the offset and length of a slice of the page's string resource. The
        ' slices used here are contiguous: 95562 + 569 = 96131, which is where the next slice
        ' starts, and so on up to 97617 + 272. Keep that sequence intact if literals are added or
        ' moved.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(95562, 569, True))
        ' The text around the from and to boxes comes from resource slices rather than inline
        ' literals. To change that wording, edit the page resource and keep the slice offsets in
        ' step.
        fromTextBox = __BuildControltxtFrom()
        parser.AddParsedSubObject(fromTextBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(96131, 274, True))
        ' txtTo sits between two fragments that belong to the same table row: the resource slice
        ' before it and the literal after it.
        toTextBox = __BuildControltxtTo()
        parser.AddParsedSubObject(toTextBox)
        ' This closes a cell that was opened inside the preceding resource slice.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        ' The Search button is placed in its own cell after the to box.
        searchButton = __BuildControlbtnSearchBill()
        parser.AddParsedSubObject(searchButton)
        ' This closes the search row's cell, row and table, and then a div that encloses the
        ' search table.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        ' The repeater writes its own table through its header, item and footer templates, so it
        ' is appended here as a single child.
        billsRepeater = __BuildControlrptBills()
        parser.AddParsedSubObject(billsRepeater)
        ' This closes the div that holds the repeater and opens a grey full-width table that forms
        ' the dialog's bottom bar.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <table style=""width: 100%; background-color: #e4e4e4; padding: 7px;"">" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td align=""right"">" & vbCrLf & "                            "))
        ' The Select button goes in the right-aligned cell of the bottom bar. As an input of type
        ' button it does not submit the form by itself.
        okButton = __BuildControlbtnOk()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLBLbillDivTitle() As Label
        Dim ctrl As Label = New Label()
        LBLbillDivTitle = ctrl
        ' Any matching skin from the page's style sheet theme is applied before the ID and Text
        ' are set.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LBLbillDivTitle"
        ' The text starts empty, so the dialog title is whatever page code assigns to
        ' LBLbillDivTitle before render. Without that, the span renders with no text.
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnBillDetailsDilogClose() As HtmlButton
        Dim ctrl As HtmlButton = New HtmlButton()
        ' The field is assigned here so page code can reach the close button by name.
        btnBillDetailsDilogClose = ctrl
        ctrl.ID = "btnBillDetailsDilogClose"
        ' The class, role, aria-disabled and title attributes style it as a dialog close control
        ' and describe it to assistive tools. Its visible content is the icon span and the "Close"
        ' text span added below.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ui-button ui-widget ui-state-default ui-corner-all ui-button-icon-only ui-dialog-titlebar-close")
        CType(ctrl, IAttributeAccessor).SetAttribute("role", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("aria-disabled", "false")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Close")
        Dim parser As IParserAccessor = ctrl
        ' The button's label text sits inside this literal, so changing the caption means editing
        ' the literal itself.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <span class=""ui-button-icon-primary ui-icon ui-icon-closethick""></span><span class=""ui-button-text"">" & vbCrLf & "                            Close</span>"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtFrom() As TextBox
        Dim ctrl As TextBox = New TextBox()
        ' The field assignment exposes txtFrom to page code. It is a plain TextBox with no
        ' validator or format set here, so whatever the user types is posted as is, and page code
        ' must parse and check it.
        txtFrom = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtFrom"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTo() As TextBox
        Dim ctrl As TextBox = New TextBox()
        ' txtTo is built the same way as txtFrom, so the same rule holds: its posted text is
        ' unchecked until page code parses it.
        txtTo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtTo"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearchBill() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnSearchBill = ctrl
        ' With type button the input never submits the form natively, so a search needs script to
        ' act on the click.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSearchBill"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px; float: right;")
        ctrl.Value = "Search"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Search Bill")
        ' R is the dialog's access key and does not collide with the N, S, P and O keys used in
        ' the footer.
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "R")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton ")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control150(ByVal __ctrl As Control)
        ' The header template runs once per binding, before any item. It opens the table, the
        ' heading row and the tbody. The tbody and table are closed only by the footer template,
        ' so the two templates must change together.
        Dim parser As IParserAccessor = __ctrl
        ' The headings are fixed text in this literal, so renaming a column means editing this
        ' string.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table class=""GridClass GridRepeaterColor Repeater"" id=""tblBillSearch"">" & vbCrLf &
            "                        <thead>" & vbCrLf & "                            <tr>" & vbCrLf &
            "                               	<th  scope=""col"">" & vbCrLf & "                                    Invoice No" & vbCrLf & "                                </th>" & vbCrLf &
            "                               	<th  scope=""col"">" & vbCrLf & "                                    Invoice Date" & vbCrLf & "                                </th>" & vbCrLf &
            "                               	<th  scope=""col"">" & vbCrLf & "                                    Invoice Type" & vbCrLf & "                                </th>" & vbCrLf &
            "                               	<th  scope=""col"">" & vbCrLf & "                                    Invoice Amount" & vbCrLf & "                                </th>" & vbCrLf &
            "                               	<th  scope=""col"">" & vbCrLf & "                                    select" & vbCrLf & "                                </th>" & vbCrLf &
            "                            </tr>" & vbCrLf & "                        </thead>" & vbCrLf & "                        <tbody>" & vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As DataBoundLiteralControl
        ' A DataBoundLiteralControl writes static string 0, then bound string 0, then static
        ' string 1, and so on, ending with the last static string. With two static slots and one
        ' bound slot, this writes "<tr><td>", then the puc_finyear value, then whitespace. That
        ' leaves the first cell open for the hidden inputs that follow it in the item template.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                            <tr>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                    ")
        ' The handler fills the bound slot when the repeater binds the row. The static strings are
        ' set once, here, at build time.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control152
        Return ctrl
    End Function

    Public Sub __DataBind__control152(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' For a control built inside the item template, BindingContainer is the RepeaterItem, and
        ' its DataItem is the row being bound.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Convert.ToString turns Nothing or DBNull into an empty string, so a row without a year
        ' renders an empty slot instead of failing.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("puc_finyear"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds one of the bill row's hidden inputs, filled from the column when the row is bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBillHidden(ByVal id As String, ByVal column As String) As HtmlInputHidden
        ' Each call captures its own column in the lambda's closure. The five hidden inputs of a
        ' row therefore read five different columns while sharing one handler body.
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' The same ID is used in every row. RepeaterItem is a naming container, so each row's
        ' rendered id carries its item prefix and the ids do not clash.
        ctrl.ID = id
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The handler runs only when the row is data-bound. On a postback that rebuilds rows
        ' without binding, the hidden input's Value is loaded from the posted form data instead.
        AddHandler ctrl.DataBinding, Sub(sender As Object, e As System.EventArgs)
                                         Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
                                         Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
                                         ' Values are formatted with the current culture, so a
                                         ' date column is written in that culture's format. Code
                                         ' that parses HidbillDate back must use the same culture.
                                         target.Value = System.Convert.ToString(Container.DataItem(column), System.Globalization.CultureInfo.CurrentCulture)
                                     End Sub
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control158() As DataBoundLiteralControl
        ' With six static and five bound slots, the output is "</td><td>", pu_no, "</td><td>",
        ' puc_billno, "</td><td>", pud_billdate, "</td><td>", puc_type, a right-aligned cell
        ' opening, the amount, and a centred cell opening. This closes the first cell, fills five
        ' cells, and leaves the last cell open for the checkbox.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(6, 5)
        ctrl.TemplateControl = Me
        ' Static indices must stay between 0 and 5. The arrays are sized by the constructor, so a
        ' higher index falls outside them.
        ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        ctrl.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        ctrl.SetStaticString(3, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        ctrl.SetStaticString(4, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: right;"">" & vbCrLf & "                                    ")
        ctrl.SetStaticString(5, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: center;"">" & vbCrLf & "                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control158
        Return ctrl
    End Function

    Public Sub __DataBind__control158(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Bound slot N always renders right after static slot N. That is why slot 4, the amount,
        ' lands in the right-aligned cell opened by static string 4.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("pu_no"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("puc_billno"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("pud_billdate"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("puc_type"), System.Globalization.CultureInfo.CurrentCulture))
        ' FormatNumber uses ADecimal digits after the point, regional defaults for the leading
        ' zero and for negative parentheses, and no digit grouping. With ADecimal at 2, an amount
        ' of 1234.5 becomes "1234.50" rather than "1,234.50". The result is already a string, so
        ' the outer Convert.ToString leaves it unchanged.
        target.SetDataBoundString(4, System.Convert.ToString(FormatNumber(Container.DataItem("amount"), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As HtmlInputCheckBox
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ' Every row's checkbox has this ID, and only the naming container prefix separates them in
        ' the rendered id. Checked is never set here, so each row starts unchecked after binding.
        ctrl.ID = "chkAddBillNo"
        ' The chkBill class is shared by every row's checkbox, so it selects the whole set at
        ' once, which the per-row prefixed id cannot do.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClass chkBill")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control151(ByVal __ctrl As Control)
        ' The item template runs once per data row and builds that row's controls in render order.
        Dim parser As IParserAccessor = __ctrl
        ' Traced through the pieces, a row has seven cells. The first holds the year and the five
        ' hidden inputs, followed by cells for pu_no, bill number, bill date, type and amount,
        ' then the checkbox cell. The closing literal at the end ends the row.
        parser.AddParsedSubObject(__BuildControl__control152())
        parser.AddParsedSubObject(__BuildControlBillHidden("HidbillNo", "puc_billno"))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(__BuildControlBillHidden("HidbillDate", "pud_billdate"))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(__BuildControlBillHidden("HidpurchaseNo", "pu_no"))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        ' puc_slno travels only in this hidden input. No visible cell shows it, so page code or
        ' script can read it from the row but the user never sees it.
        parser.AddParsedSubObject(__BuildControlBillHidden("hidPucSlno", "puc_slno"))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(__BuildControlBillHidden("hidPucType", "puc_type"))
        ' This control must follow the last hidden input, because its first static string closes
        ' the cell those inputs sit in.
        parser.AddParsedSubObject(__BuildControl__control158())
        parser.AddParsedSubObject(__BuildControl__control159())
        ' This literal closes the checkbox cell and the row, which completes the markup opened by
        ' the first data-bound literal.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control160(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The footer closes the tbody and table opened in the header template. It runs once, after
        ' the last item.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </tbody> </table>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptBills() As Repeater
        ' When bound, the Repeater creates its header and footer even for an empty source. An
        ' empty result therefore gives a table with headings and no rows.
        Dim ctrl As Repeater = New Repeater()
        rptBills = ctrl
        ' Only the build methods are recorded here. They run each time the repeater instantiates a
        ' header, an item or the footer, not at this point.
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control150))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control151))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control160))
        ctrl.ID = "rptBills"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnOk() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        ' btnOk is exposed to page code through this field. Like the Search button, it is an input
        ' of type button, so it does not submit on its own.
        btnOk = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnOk"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
        ' Value is the caption shown on the input, "Select".
        ctrl.Value = "Select"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlItemWiseSearch() As HtmlGenericControl
        ' The iframe is rendered but hidden with display none, so client script can reveal it
        ' without a postback.
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("iframe")
        ItemWiseSearch = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "ItemWiseSearch"
        CType(ctrl, IAttributeAccessor).SetAttribute("width", "100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("height", "100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtcancelReason() As HtmlTextArea
        Dim ctrl As HtmlTextArea = New HtmlTextArea()
        ' The field gives page code access to the reason box, which is rendered inside the
        ' divReturndialog block built later.
        txtcancelReason = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtcancelReason"
        ' resize: none stops the user from dragging the box larger than the fixed height.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%; height: 35px; resize: none;")
        ' maxlength is enforced only by the browser. Posted text can still be longer, so server
        ' code cannot rely on the 50-character limit.
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "50")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnChanged() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ' Hidden inputs in the footer are posted with every submit of form1, including
        ' asynchronous UpdatePanel postbacks. Their Value is loaded from that posted data, so
        ' script and server can hand values to each other through them.
        hdnChanged = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnChanged"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSuplierWiseParam() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidSuplierWiseParam = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSuplierWiseParam"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnNetAmount() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnNetAmount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNetAmount"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStockAdjval() As HtmlGenericControl
        ' This is a plain label element with no for attribute, so it is not linked to any input.
        ' Its only child is whitespace, so the text it shows comes from page code or script.
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblStockAdjval = ctrl
        ctrl.ID = "lblStockAdjval"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "UserName")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: red; font-size: 14px;" & vbCrLf & "                    margin-right: 25px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnNew() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnNew = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnNew"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
        ' The access keys in the footer are N, S, P and O. Each must stay unique on the page, or
        ' the browser picks only one of the buttons that share a key.
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "N")
        ' The caption's key hint must match the accesskey above; the two are kept in step by hand.
        ctrl.Value = "New [Alt+N]"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim ctrl As Button = New Button()
        btSave = ctrl
        ' The skin is applied before the explicit properties, so the values set below take
        ' precedence over the theme's values.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ctrl.CssClass = "NewButton"
        ' The caption carries its key hint, so if AccessKey changes, this text needs the same
        ' change.
        ctrl.Text = " Save [Alt+S] "
        ctrl.ToolTip = "Save"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
        ctrl.AccessKey = "S"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSave() As Button
        Dim ctrl As Button = New Button()
        ' No Text is set and the button is hidden, so users never see it. A click can only come
        ' from script.
        btnSave = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnSave"
        ctrl.CssClass = "NewButton"
        ' This button is hidden with CSS rather than Visible False, so it is still rendered and
        ' can still post back.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As Button
        Dim ctrl As Button = New Button()
        btnPrint = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnPrint"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Print [Alt+P]"
        ctrl.ToolTip = "Print"
        ctrl.AccessKey = "P"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px")
        ' Visible False keeps the button out of the markup, so PrintInfo() can only run once
        ' server code makes it visible again.
        ctrl.Visible = False
        ' The script call does not return false, so the button's normal submit still follows
        ' PrintInfo().
        ctrl.OnClientClick = "PrintInfo();"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnView() As Button
        Dim ctrl As Button = New Button()
        btnView = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnView"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " View "
        ctrl.ToolTip = "View"
        ' Hidden with CSS rather than Visible False, so the element stays in the markup.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnClose() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        ' btnClose is an input of type button, so it does not submit the form. Closing has to be
        ' handled by script.
        btnClose = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "btnClose"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;" & vbCrLf & "                    height: 30px;")
        ctrl.Value = " Close [Alt+O]"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "O")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidGST() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidGST = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidGST"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSelPrcSlno() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidSelPrcSlno = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSelPrcSlno"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnGetDetailsOfReturn() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        ' A display-none button cannot be clicked by the user, so this one is reachable only from
        ' script.
        btnGetDetailsOfReturn = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnGetDetailsOfReturn"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidApplogReason() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidApplogReason = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidApplogReason"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnClearRepeater() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        ' As with btnGetDetailsOfReturn, this button is hidden and can be clicked only by script.
        btnClearRepeater = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        ctrl.ID = "btnClearRepeater"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivFooterTools() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        ' The footer bar is fixed to the viewport bottom and its content is right-aligned. The
        ' children below therefore appear in append order, ending at the right edge.
        divFooterTools = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divFooterTools"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        ' With border-box sizing, the 48px height includes the 10px padding on each side, leaving
        ' 28px for content. The -4px bottom offset pushes the bar slightly below the viewport
        ' edge.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed;" & vbCrLf & "                bottom: -4px; background-color: #f1f1f1; width: 100%; height: 48px; padding: 10px;" & vbCrLf & "                text-align: right; word-spacing: 7px; box-sizing: border-box;")
        Dim changedHidden As HtmlInputHidden
        Dim closeButton As HtmlInputButton
        Dim gstHidden, selPrcSlnoHidden As HtmlInputHidden
        Dim getDetailsButton As HtmlInputButton
        Dim applogReasonHidden As HtmlInputHidden
        Dim clearRepeaterButton As HtmlInputButton
        Dim suplierWiseHidden, netAmountHidden As HtmlInputHidden
        Dim stockAdjLabel As HtmlGenericControl
        Dim newButton As HtmlInputButton
        Dim btSaveButton, saveButton, printButton, viewButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        ' The hidden inputs come first, before the visible label and buttons. Append order decides
        ' the left-to-right order of the visible parts.
        changedHidden = __BuildControlhdnChanged()
        parser.AddParsedSubObject(changedHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        suplierWiseHidden = __BuildControlhidSuplierWiseParam()
        parser.AddParsedSubObject(suplierWiseHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        netAmountHidden = __BuildControlhdnNetAmount()
        parser.AddParsedSubObject(netAmountHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        stockAdjLabel = __BuildControllblStockAdjval()
        parser.AddParsedSubObject(stockAdjLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        newButton = __BuildControlbtnNew()
        parser.AddParsedSubObject(newButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        btSaveButton = __BuildControlbtSave()
        parser.AddParsedSubObject(btSaveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        saveButton = __BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        printButton = __BuildControlbtnPrint()
        parser.AddParsedSubObject(printButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        viewButton = __BuildControlbtnView()
        parser.AddParsedSubObject(viewButton)
        ' A resource slice sits between the View and Close buttons. Its markup renders there in
        ' the footer.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(96405, 369, True))
        closeButton = __BuildControlbtnClose()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        ' The remaining hidden inputs and hidden buttons follow Close. They take no visible space,
        ' so their position does not change the bar's layout.
        gstHidden = __BuildControlhidGST()
        parser.AddParsedSubObject(gstHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        selPrcSlnoHidden = __BuildControlhidSelPrcSlno()
        parser.AddParsedSubObject(selPrcSlnoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        getDetailsButton = __BuildControlbtnGetDetailsOfReturn()
        parser.AddParsedSubObject(getDetailsButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        applogReasonHidden = __BuildControlhidApplogReason()
        parser.AddParsedSubObject(applogReasonHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        clearRepeaterButton = __BuildControlbtnClearRepeater()
        parser.AddParsedSubObject(clearRepeaterButton)
        ' The trailing whitespace literal ends the footer's content before the div closes.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim qtyDecimalHidden As HtmlInputHidden
        Dim summaryControl, searchControl, pendingBillControl, itemSearchControl As HtmlGenericControl
        Dim cancelReasonTextArea As HtmlTextArea
        Dim footerControl As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        ' The panel content starts with a resource slice and is followed, in order, by
        ' hdnQtyDecimal, SummaryDiv, divSearchDiv, the pending-bill popup, the item-search iframe,
        ' the return dialog and the footer.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(96774, 499, True))
        qtyDecimalHidden = __BuildControlhdnQtyDecimal()
        parser.AddParsedSubObject(qtyDecimalHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        summaryControl = __BuildControlSummaryDiv()
        parser.AddParsedSubObject(summaryControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        searchControl = __BuildControldivSearchDiv()
        parser.AddParsedSubObject(searchControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ' The popup is built here, inside the panel's template. Its fields, and those of the
        ' repeater and its controls, exist only once the panel has instantiated this content.
        pendingBillControl = __BuildControlDivPopUpPendingBill()
        parser.AddParsedSubObject(pendingBillControl)
        ' This resource slice renders between the popup and the iframe.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(97273, 344, True))
        itemSearchControl = __BuildControlItemWiseSearch()
        parser.AddParsedSubObject(itemSearchControl)
        ' divReturndialog starts hidden with display none and holds the prompt text and the reason
        ' box.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""divReturndialog"" style=""display: none; width: 365px; height: 170px;"">" & vbCrLf & "                    Enter Reason" & vbCrLf & "                    "))
        cancelReasonTextArea = __BuildControltxtcancelReason()
        parser.AddParsedSubObject(cancelReasonTextArea)
        ' Closes divReturndialog plus one enclosing element opened in an earlier literal. Keep the
        ' opening and closing literals balanced.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "            "))
        ' The footer is appended inside the panel content, so an asynchronous postback redraws it
        ' along with the rest of the panel.
        footerControl = __BuildControldivFooterTools()
        parser.AddParsedSubObject(footerControl)
        ' The last resource slice ends the panel content.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(97617, 272, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        ' UpdatePanel1 is assigned as soon as the panel is built, unlike the controls inside its
        ' template.
        UpdatePanel1 = ctrl
        ' The template is only recorded here. __BuildControl__control11 runs when the panel
        ' instantiates its content, so the fields it assigns (hdnQtyDecimal, SummaryDiv,
        ' divSearchDiv, the popup, the footer and everything inside them) stay Nothing until then.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        ' form1 holds the script manager, progress indicator and update panel. ScriptManager must
        ' sit inside a server form.
        Dim ctrl As HtmlForm = New HtmlForm()
        form1 = ctrl
        ctrl.ID = "form1"
        ' Stops the browser from offering previously typed values in the page's inputs.
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Dim scriptManagerControl As ScriptManager
        Dim loadMessageControl As UpdateProgress
        Dim updatePanelControl As UpdatePanel
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' The ScriptManager must come before the UpdatePanel and UpdateProgress in the tree. An
        ' UpdatePanel with no ScriptManager ahead of it throws at run time.
        scriptManagerControl = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManagerControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' divLoadMessage is an UpdateProgress, shown while an asynchronous postback from the panel
        ' is in progress.
        loadMessageControl = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessageControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' All page content that refreshes on partial postbacks is under this one panel.
        updatePanelControl = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanelControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_purchasereturn_aspx)
        ' Culture is initialised before any control is created, so controls built below see the
        ' request's culture.
        InitializeCulture()
        Dim headControl As HtmlHead
        Dim formControl As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        ' The XHTML Transitional doctype puts browsers in standards mode for the markup that
        ' follows.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        ' The head is appended before the body because render follows append order.
        headControl = __BuildControl__control2()
        parser.AddParsedSubObject(headControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        ' The form is the only server child of the body, so all interactive controls live inside
        ' form1.
        formControl = __BuildControlform1()
        parser.AddParsedSubObject(formControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base class is initialised first, before this page adds anything of its own.
        MyBase.FrameworkInitialize()
        ' The string resource pointer must be set before the tree is built. Every
        ' CreateResourceBasedLiteralControl call reads its markup from this resource.
        Me.SetStringResourcePointer(__stringResource, 0)
        ' The whole control tree is built here, during FrameworkInitialize and before the Init
        ' event. Page code can therefore use the fields of controls outside the UpdatePanel
        ' template from Init onward.
        __BuildControlTree(Me)
        ' This adds __fileDependencies to the response's file dependencies.
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for this page. Form, query string and cookie values are
        ' checked when they are read, and potentially dangerous input raises an exception rather
        ' than being returned.
        Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' The value is constant for this page type, so view state written on one request is matched to
    ''' the same page type on postback. Changing it between the render and the postback breaks that
    ''' match.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 699947610
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
