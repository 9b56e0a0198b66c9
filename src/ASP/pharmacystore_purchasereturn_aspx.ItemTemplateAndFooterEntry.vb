Namespace ASP
Partial Public Class pharmacystore_purchasereturn_aspx
    Inherits Global.PharmacyStore_PurchaseReturn

    '''<summary>
    '''__BuildControl__control20 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control20(ByVal __ctrl As System.Web.UI.Control)
        ' Fills the container passed in with the children of one table row, in render order. Each
        ' AddParsedSubObject call appends either a control from a sibling builder method or a
        ' LiteralControl that holds raw markup. The cast to IParserAccessor lets ordinary controls
        ' be added the same way the page parser adds them. Some cell boundaries exist only as text
        ' inside the literals, so this sequence is the HTML structure. Moving, dropping or
        ' inserting an entry can leave a td unclosed or place a control in the wrong cell.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' Each builder call creates a new control instance, so every run of this method gives the
        ' container its own controls and shares no objects with another container.
        __parser.AddParsedSubObject(Me.__BuildControl__control21)
        __parser.AddParsedSubObject(Me.__BuildControl__control22)
        ' This whitespace literal is a CR LF pair (ChrW(13), ChrW(10)) plus indentation. It
        ' changes only the rendered HTML text, though whitespace between inline elements can show
        ' as a small visible gap.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        ' Controls 23 through 37 follow with no literal between them, so their output is rendered
        ' directly next to each other.
        __parser.AddParsedSubObject(Me.__BuildControl__control23)
        __parser.AddParsedSubObject(Me.__BuildControl__control24)
        __parser.AddParsedSubObject(Me.__BuildControl__control25)
        __parser.AddParsedSubObject(Me.__BuildControl__control26)
        __parser.AddParsedSubObject(Me.__BuildControl__control27)
        __parser.AddParsedSubObject(Me.__BuildControl__control28)
        __parser.AddParsedSubObject(Me.__BuildControl__control29)
        __parser.AddParsedSubObject(Me.__BuildControl__control30)
        __parser.AddParsedSubObject(Me.__BuildControl__control31)
        __parser.AddParsedSubObject(Me.__BuildControl__control32)
        __parser.AddParsedSubObject(Me.__BuildControl__control33)
        __parser.AddParsedSubObject(Me.__BuildControl__control34)
        __parser.AddParsedSubObject(Me.__BuildControl__control35)
        __parser.AddParsedSubObject(Me.__BuildControl__control36)
        __parser.AddParsedSubObject(Me.__BuildControl__control37)
        ' The whitespace literals around control38 and control39 keep them apart in the output.
        ' Their order here still decides their order on screen.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control38)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control39)
        ' Closes the current cell and opens the next one as plain text. The new cell carries the
        ' classes cgstigst and TaxFields, a width of 5% and right alignment. Because it is text
        ' rather than a server control, server code cannot reach or hide this cell as an object.
        ' Only the controls inside it can be reached.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                </td>"& _
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                <td class=""cgstigst TaxFields"" style=""width: 5%; text-align: right;"">"& _
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        ' control40 and control41 are the only contents of the cgstigst cell opened just above.
        ' The literal after control41 ends that cell.
        __parser.AddParsedSubObject(Me.__BuildControl__control40)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control41)
        ' Ends the cgstigst cell and adds only a line break and indentation. This literal opens no
        ' new tag, so controls 42, 45 and 46 follow without any markup of their own from this
        ' method.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                </td>"& _
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))
        __parser.AddParsedSubObject(Me.__BuildControl__control42)
        __parser.AddParsedSubObject(Me.__BuildControl__control45)
        __parser.AddParsedSubObject(Me.__BuildControl__control46)
        ' From control46 through control54, each pair of later controls is separated by whitespace
        ' literals, except the run 50 to 54, which renders back to back.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control47)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control48)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control49)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control50)
        __parser.AddParsedSubObject(Me.__BuildControl__control51)
        __parser.AddParsedSubObject(Me.__BuildControl__control52)
        __parser.AddParsedSubObject(Me.__BuildControl__control53)
        __parser.AddParsedSubObject(Me.__BuildControl__control54)
        ' Closes the open cell and opens a centred cell of width 5%. That cell holds every control
        ' from 55 to 79, each preceded by its own line-break literal.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                </td>"& _
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                <td style=""width: 5%; text-align: center;"">"& _
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        ' Every remaining control is added in a fixed place inside the centred cell. Swapping two
        ' of these lines swaps their positions in the rendered row.
        __parser.AddParsedSubObject(Me.__BuildControl__control55)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control56)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control57)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control58)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control59)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control60)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control61)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control62)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control63)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control64)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control65)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control66)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control67)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control68)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control69)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control70)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control71)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control72)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control73)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control74)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control75)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control76)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control77)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control78)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control79)
        ' Closes the centred cell and then the row itself with the closing tr. The matching
        ' opening tr must come from output rendered before this container's children, or the table
        ' markup is unbalanced.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                </td>"& _
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </tr>"& _
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        "))
    End Sub

    '''<summary>
    '''__BuildControl__control81 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds the item description text box, txtFooterItemDesc. Each SetAttribute call through
        ' IAttributeAccessor stores a raw attribute that renders verbatim on the input tag. Here
        ' that means class Mandatory and 95% width. It also sets autocomplete off, so the browser
        ' offers no remembered entries, and an onfocus handler that selects all existing text, so
        ' the first keystroke replaces it.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ' A fresh instance is created on every call and nothing is kept in a field, so two calls
        ' never return the same object.
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ' Setting TemplateControl to this page ties the control to it. Relative URL resolution and
        ' template-related lookups then work against this page.
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' The ID is the key for finding the control inside its naming container and becomes part
        ' of its rendered client id. Renaming it changes both.
        __ctrl.ID = "txtFooterItemDesc"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control82 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFooterItemCode, a hidden input with no initial value set here. The browser
        ' still posts its value with the form although the user never sees it, so it can carry a
        ' code alongside the visible description.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFooterItemCode"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control83 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds the batch name box, txtFooterBatchName. A tabindex of 0 keeps it in the normal
        ' tab order, following its position in the document. It gets the same Mandatory class,
        ' autocomplete setting and select-on-focus behaviour as the description box, at 89% width.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFooterBatchName"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "0")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 89%;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control84 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFooterBatchCode, a hidden input with no value set here. Its value is posted
        ' with the form like any enabled input, even though nothing shows it on screen.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFooterBatchCode"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control85 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFooterExpDate, marked Mandatory at 85% width. Under HTML rules a disabled
        ' input is neither editable nor included in form submission, so this box never posts its
        ' own text back. The enabled hidden field hidFooterExpDate, built next, is posted with the
        ' form.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFooterExpDate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 85%;")
        ' Disabled renders the disabled attribute on the tag. Unlike the editable boxes, no focus,
        ' key or blur handlers are attached here.
        __ctrl.Disabled = True
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control86 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control86() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFooterExpDate, a hidden input with no initial value. Being enabled, it is
        ' submitted with the form even though its visible neighbour txtFooterExpDate is not.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFooterExpDate"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control87 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFooterQty, right aligned at 79% width and marked Mandatory. The onkeypress
        ' handler returns the result of NumbersOnly(event), and returning false from a keypress
        ' handler cancels that key, so that function decides which characters are accepted.
        ' CalculateAmount(this,true) runs after every key release and again when the field loses
        ' focus. The extra true argument is passed only by this box and txtFreeQty.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFooterQty"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 79%; text-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "CalculateAmount(this,true);")
        ' On blur the order matters: SetDecimal runs first and CalculateAmount second. The final
        ' calculation therefore sees the text exactly as SetDecimal left it, and swapping the two
        ' calls would compute from the unformatted text.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "SetDecimal(this);CalculateAmount(this,true);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control88 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFreeQty, right aligned at 83% width. Its key filter is numOnly rather than
        ' NumbersOnly, and it is not marked Mandatory. Its keyup and blur wiring matches the
        ' quantity box, including the second argument true and SetDecimal running before
        ' CalculateAmount on blur.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFreeQty"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 83%; text-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "CalculateAmount(this,true);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "SetDecimal(this);CalculateAmount(this,true);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control91 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control91() As System.Web.UI.WebControls.ListItem
        ' First unit option: the Value N is what the browser posts and what server code compares,
        ' while the Text No is what the user reads in the list.
        Dim __ctrl As System.Web.UI.WebControls.ListItem
        __ctrl = New System.Web.UI.WebControls.ListItem
        __ctrl.Value = "N"
        __ctrl.Text = "No"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control92 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control92() As System.Web.UI.WebControls.ListItem
        ' Second unit option, Value B with display Text Box.
        Dim __ctrl As System.Web.UI.WebControls.ListItem
        __ctrl = New System.Web.UI.WebControls.ListItem
        __ctrl.Value = "B"
        __ctrl.Text = "Box"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control93 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control93() As System.Web.UI.WebControls.ListItem
        ' Third unit option, Value P with display Text Pack.
        Dim __ctrl As System.Web.UI.WebControls.ListItem
        __ctrl = New System.Web.UI.WebControls.ListItem
        __ctrl.Value = "P"
        __ctrl.Text = "Pack"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control90 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control90(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)
        ' Appends the three unit options to the collection passed in, in the order N, B, P. That
        ' order is both their display order and their index, so N sits at index 0. With no item
        ' marked selected, N is the option the list shows. Any items already in the collection
        ' stay ahead of these three.
        Dim item As System.Web.UI.WebControls.ListItem
        item = Me.__BuildControl__control91
        __ctrl.Add(item)
        item = Me.__BuildControl__control92
        __ctrl.Add(item)
        item = Me.__BuildControl__control93
        __ctrl.Add(item)
    End Sub

    '''<summary>
    '''__BuildControl__control89 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control89() As System.Web.UI.WebControls.DropDownList
        ' Builds the unit list cmbFooterUnit. ApplyStyleSheetSkin applies the page theme's skin
        ' before anything else is set. Properties assigned afterwards, such as the ID, style and
        ' Enabled, therefore take precedence over values from the skin.
        Dim __ctrl As System.Web.UI.WebControls.DropDownList
        __ctrl = New System.Web.UI.WebControls.DropDownList
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cmbFooterUnit"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 98%;")
        ' Enabled False renders the select as disabled. The user cannot change it, and under HTML
        ' rules the browser leaves it out of the posted form data.
        __ctrl.Enabled = False
        ' The items are filled after Enabled is set. Neither step depends on the other, so this
        ' order does not change the result.
        Me.__BuildControl__control90(__ctrl.Items)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control94 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control94() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFooterRate, right aligned at 79% width and marked Mandatory. No keypress
        ' filter is attached, so typing is not restricted key by key. Its handlers call
        ' CalculateAmount(this) without the second argument the quantity boxes pass. On blur,
        ' SetDecimal still formats the text before the calculation runs.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFooterRate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 79%; text-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "CalculateAmount(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "SetDecimal(this);CalculateAmount(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control95 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control95() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFooterTaxPer with class TaxList instead of Mandatory, right aligned at 84%
        ' width. Leaving the field calls only CalculateAmount(this), so, unlike the rate box, its
        ' text is not passed through SetDecimal on blur.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFooterTaxPer"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 84%; text-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "TaxList")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "CalculateAmount(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "CalculateAmount(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control96 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control96() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidftaxper, a hidden input whose value is assigned explicitly here. Being enabled
        ' and hidden, it is posted with the form without being shown.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidftaxper"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control97 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control97() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidffreeQtyTax, a hidden input set up the same way as hidftaxper and posted with
        ' the form.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidffreeQtyTax"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control98 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control98() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFCGSTrate, right aligned at 75% width. It carries a NumbersOnly key filter,
        ' class Mandatory, autocomplete off and select-on-focus, but it is disabled, so it is
        ' neither editable nor posted. The hidden field hidFCGSTrate, built next, is the enabled
        ' input that does post.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")
        ' Disabled is set before the type and ID. All of these are read only at render time, so
        ' the order of these assignments does not change the output.
        __ctrl.Disabled = True
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFCGSTrate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        ' The style text contains a line break and indentation between its two declarations. CSS
        ' treats that whitespace as a separator, so both the width and text-align rules apply.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 75%;"& Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        t"& _ 
                "ext-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control99 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control99() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFCGSTrate, a hidden input with an explicitly assigned value. It is submitted
        ' with the form, unlike the disabled txtFCGSTrate beside it.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFCGSTrate"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control101 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control101() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFSGSTrate, which mirrors txtFCGSTrate attribute for attribute under the SGST
        ' name. It is disabled, filtered by NumbersOnly, marked Mandatory, right aligned and has
        ' autocomplete off. It is placed inside the server-side cell tfSGSTRate.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")
        __ctrl.Disabled = True
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFSGSTrate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        ' As with the CGST box, the line break inside the style value is ordinary CSS whitespace,
        ' so the width and alignment rules both apply.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 75%;"& Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                        t"& _ 
                "ext-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control102 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control102() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFSGSTrate, the hidden companion of txtFSGSTrate. It is posted with the form
        ' while the disabled box is not.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFSGSTrate"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control100 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control100() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Builds tfSGSTRate, a table cell that exists as a server control, unlike the cells in the
        ' row builder above that are only literal text. Server code can therefore reach this whole
        ' cell as an object, including its visibility. It renders its own opening and closing td
        ' tags around its children, so those children need no tag literals.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ' The "td" argument sets the tag name the cell renders; HtmlTableCell renders whichever
        ' tag it was constructed with.
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.TemplateControl = Me
        __ctrl.ID = "tfSGSTRate"
        ' The classes sgst and TaxFields go onto the cell tag verbatim, parallel to the cgstigst
        ' TaxFields classes on the text-only cell in the row builder.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "sgst TaxFields")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;"& Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    " & _ 
                "width: 5%;")
        ' Children are added in this order: whitespace, txtFSGSTrate, whitespace, hidFSGSTrate,
        ' then closing whitespace. All of them render between this cell's own td tags, in that
        ' order.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control101)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control102)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control103 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control103() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtFooterTaxAmt, right aligned at 83% width, editable and not marked Mandatory.
        ' Its wiring matches the rate box: CalculateAmount(this) on every key release, and
        ' SetDecimal followed by CalculateAmount when focus leaves.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtFooterTaxAmt"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 83%; text-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "CalculateAmount(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "SetDecimal(this);CalculateAmount(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control104 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFCGSTratio, a hidden input with no value set here. It is posted with the form
        ' like the other hidden fields.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFCGSTratio"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control105 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control105() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFSGSTratio, the SGST counterpart of hidFCGSTratio, also hidden, with no
        ' initial value, and posted with the form.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFSGSTratio"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control106 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control106() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFCGSTper, a hidden input with no initial value that the browser submits with
        ' the form.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFCGSTper"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control107 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control107() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidFSGSTper, the SGST counterpart of hidFCGSTper, with no initial value and
        ' posted with the form like the rest.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFSGSTper"
        Return __ctrl
    End Function

End Class
End Namespace
