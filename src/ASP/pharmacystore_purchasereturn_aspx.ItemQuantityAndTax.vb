Namespace ASP
Partial Public Class pharmacystore_purchasereturn_aspx
    Inherits Global.PharmacyStore_PurchaseReturn

    '''<summary>
    '''__BuildControl__control28 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        ' The constructor sizes the literal for two static strings and one data-bound string. At
        ' render time they are written interleaved as static 0, bound 0, then static 1, so the
        ' value set in __DataBind__control28 lands between the two markup fragments below.
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        ' Links the literal to this page as its owning template control before the markup and
        ' binding handler are attached.
        __ctrl.TemplateControl = Me

        ' Static part 0 closes the preceding table cell and opens the next one, a 5% wide
        ' right-aligned cell. The CR/LF pairs and runs of spaces only reproduce the source
        ' markup's layout in the HTML output.
        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 5" & _
                "%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        ' Static part 1 is only a line break and indentation written after the bound value,
        ' leaving the cell open for the controls that follow it in the template.
        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        ' Nothing is bound yet. The handler fills bound string 0 later, when the repeater
        ' data-binds each item, so the literal must end up inside a RepeaterItem for the handler's
        ' cast to succeed.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control28
        ' Each call builds a fresh instance, so every repeater row gets its own literal and its
        ' own bound value.
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control28 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' BindingContainer is the naming container that owns the row's data. The cast assumes a
        ' RepeaterItem and throws InvalidCastException if this literal is placed under any other
        ' kind of binding container.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' ITN_QTY is looked up by column name through late binding on the item's DataItem, then
        ' rounded to QtyDecimal places with FormatNumber's default digit grouping. For example,
        ' 1234.5 with QtyDecimal of 2 gives 1234.50, with a group separator inserted where the
        ' regional settings use one.
        target.SetDataBoundString(0, System.Convert.ToString(FormatNumber(Container.DataItem("ITN_QTY"), QtyDecimal), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control29 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        ' HtmlInputHidden already renders as a hidden input; the type attribute is set again here
        ' just as it appears in the markup.
        __ctrl.Attributes("type") = "hidden"

        ' Every row gets this same ID. Because each RepeaterItem is a naming container, the
        ' rendered id and name are prefixed per row, so server and script code must resolve the
        ' field relative to its own item.
        __ctrl.ID = "hiditemqty"

        ' The value is filled only when the repeater item data-binds; until then the hidden field
        ' is empty.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control29 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Holds the unrounded ITN_QTY as text in the current culture, unlike the visible cell from
        ' __DataBind__control28, which rounds it to QtyDecimal places. A DBNull value becomes an
        ' empty string through Convert.ToString.
        target.Value = System.Convert.ToString(Container.DataItem("ITN_QTY"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control30 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control30() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me

        ' Same cell opening as in __BuildControl__control28: it closes the previous cell and opens
        ' a 5% right-aligned one, here for the ITN_FQTY value.
        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 5" & _
                "%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control30
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control30 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' ITN_FQTY is written as it comes, without rounding, in contrast to ITN_QTY in
        ' __DataBind__control28. A DBNull value renders as an empty cell because Convert.ToString
        ' returns an empty string for it.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ITN_FQTY"), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control31 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control31() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"

        ' Lookups by ID must match hidtemfreeqty exactly; the field carries the raw ITN_FQTY of
        ' its row.
        __ctrl.ID = "hidtemfreeqty"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control31 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Uses the same raw conversion as the visible free-quantity cell, so the shown text and
        ' the hidden value agree for every row, including the empty string produced for DBNull.
        target.Value = System.Convert.ToString(Container.DataItem("ITN_FQTY"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control32 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me

        ' Unlike the quantity cells, this opening tag sets only the width, so the unit label takes
        ' the cell's default alignment.
        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 5" & _
                "%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control32
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control32 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control32(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Maps the one-letter ITC_UNIT code to a label: N gives No, P gives Pack, and any other
        ' value gives Box, so an unexpected code such as X is also shown as Box. Both comparisons
        ' are late-bound and run against the raw DataItem value.
        target.SetDataBoundString(0, System.Convert.ToString(If(Container.DataItem("ITC_UNIT") = "N", "No", (If(Container.DataItem("ITC_UNIT") = "P", "Pack", "Box"))), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control33 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control33() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"

        ' Pairs with the unit label cell of the same row, but stores the code rather than the
        ' label.
        __ctrl.ID = "hiditemunit"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control33
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control33 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Keeps the raw ITC_UNIT code instead of the label from __DataBind__control32, so a row
        ' whose code is P posts back P, not Pack.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_UNIT"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control34 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control34() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me

        ' Opens another 5% right-aligned cell, this one for the row's rate.
        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td style=""width: 5" & _
                "%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control34
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control34 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' ITN_RATE is rounded to InveDecimal places with default digit grouping. For example, 2500
        ' with InveDecimal of 2 shows as 2,500.00 where the regional group separator is a comma.
        target.SetDataBoundString(0, System.Convert.ToString(FormatNumber(Container.DataItem("ITN_RATE"), InveDecimal), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control35 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control35() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"

        ' The hidden rate sits in the same cell as the visible rate and holds the same number in a
        ' different format.
        __ctrl.ID = "hiditemrate"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control35 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Unlike the visible rate cell, DBNull is replaced by 0 before formatting, and
        ' TriState.False as the GroupDigits argument suppresses group separators. So 2500 with
        ' InveDecimal of 2 becomes 2500.00 here, and a missing rate becomes 0.00. IIf evaluates
        ' both branches, which only reads DataItem twice.
        target.Value = System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("ITN_RATE")), 0, Container.DataItem("ITN_RATE")), InveDecimal, , , TriState.False), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control36 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control36() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me

        ' Opens a left-aligned 5% cell carrying the TaxFields class, the same class given to the
        ' SGST cell in __BuildControl__control42. The extra line break and spaces are layout
        ' whitespace only.
        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                <td class=""TaxFields"" " & _
                "style=""width: 5%; text-align: left;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                " & _
                "    ")

        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control36
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control36 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control36(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' TXC_DESC is shown unformatted; a DBNull value renders as an empty cell.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("TXC_DESC"), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control37 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control37() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"

        ' The tax percentage is kept only in this hidden field; the visible tax cell shows the
        ' description instead.
        __ctrl.ID = "hiditemtaxper"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control37 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' ITN_TAXPER defaults to 0 when DBNull and is rounded to ADecimal places without group
        ' separators. With ADecimal of 2, a rate of 12 becomes 12.00 and a missing rate becomes
        ' 0.00.
        target.Value = System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("ITN_TAXPER")), 0, Container.DataItem("ITN_TAXPER")), ADecimal, , , TriState.False), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control38 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control38() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hiditemtaxdesc"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control38
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control38 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Copies the same TXC_DESC text shown by __DataBind__control36 into a field that travels
        ' with the form post.
        target.Value = System.Convert.ToString(Container.DataItem("TXC_DESC"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control39 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control39() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"

        ' Sits alongside the other tax hidden fields of the row and carries the TXC_FREEQTYTAX
        ' column.
        __ctrl.ID = "hidfreeQtyTax"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control39 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' TXC_FREEQTYTAX is copied raw, without the 0 default applied to the rate fields, so a
        ' DBNull value posts back as an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("TXC_FREEQTYTAX"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control40 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control40() As Global.System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "text"
        __ctrl.Attributes("onblur") = ""
        ' The input renders with the disabled attribute, and browsers leave disabled fields out of
        ' a form post, so this box's value does not reach the server. The hidCGSTrate field of the
        ' same row carries the identical value.
        __ctrl.Disabled = True
        ' Selecting the whole text on focus lets a new entry replace the old one with the first
        ' keystroke.
        __ctrl.Attributes("onfocus") = "this.select()"
        ' Whether a key is accepted depends on the return value of the client-side NumbersOnly
        ' function, which must exist in the page's script. Returning false from onkeypress cancels
        ' the keystroke.
        __ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
        __ctrl.Attributes("class") = "input_allocate4"
        ' The inline style right-aligns the number and removes the box background, so the disabled
        ' field blends with the neighbouring numeric cells.
        __ctrl.Attributes("style") = "width: 75%; text-align: right; background: none;"

        ' Like the hidden fields, this ID repeats in every row and is made unique on output by the
        ' RepeaterItem naming container.
        __ctrl.ID = "txtCGSTrate"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control40
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control40 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' CGSTrate is formatted the same way as ITN_TAXPER: DBNull becomes 0, the value is rounded
        ' to ADecimal places, and no group separators are used. With ADecimal of 2, a value of 9
        ' shows as 9.00.
        target.Value = System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("CGSTrate")), 0, Container.DataItem("CGSTrate")), ADecimal, , , TriState.False), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control41 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control41() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"

        ' Hidden twin of txtCGSTrate; because it is not disabled, it is the copy of the CGST rate
        ' that is posted back.
        __ctrl.ID = "hidCGSTrate"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control41 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Uses exactly the same expression and data item as __DataBinding__control40, so the
        ' visible and hidden CGST values always match within a row.
        target.Value = System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("CGSTrate")), 0, Container.DataItem("CGSTrate")), ADecimal, , , TriState.False), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control43 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control43() As Global.System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText

        ' Configured like the CGST box in __BuildControl__control40, but this builder is called
        ' from __BuildControl__control42, which places the box inside the SGST table cell.
        __ctrl.Attributes("type") = "text"
        __ctrl.Attributes("onblur") = ""
        __ctrl.Disabled = True
        __ctrl.Attributes("onfocus") = "this.select()"
        __ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
        __ctrl.Attributes("class") = "input_allocate4"
        __ctrl.Attributes("style") = "width: 75%; text-align: right; background: none;"

        ' Within a row, this ID pairs with hidSGSTrate, mirroring the txtCGSTrate and hidCGSTrate
        ' pair.
        __ctrl.ID = "txtSGSTrate"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control43
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control43 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' SGSTrate gets the same treatment as CGSTrate: 0 for DBNull, rounding to ADecimal places
        ' and no group separators.
        target.Value = System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("SGSTrate")), 0, Container.DataItem("SGSTrate")), ADecimal, , , TriState.False), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control44() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Rendered as a hidden input like the other hidden fields; unlike the disabled text box
        ' beside it, its value is submitted with the form.
        __ctrl.Attributes("type") = "hidden"

        ' Lookups must use hidSGSTrate; the field holds the posted copy of the SGST rate.
        __ctrl.ID = "hidSGSTrate"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control44
        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Same expression as __DataBinding__control43, so the visible and hidden SGST values match
        ' for each row.
        target.Value = System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("SGSTrate")), 0, Container.DataItem("SGSTrate")), ADecimal, , , TriState.False), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control42 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control42() As Global.System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCell
        ' Builds the cell as an HtmlTableCell server control with the tag td rather than as
        ' literal markup, so the cell has its own ID, attribute collection and child controls on
        ' the server.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")

        __ctrl.TemplateControl = Me

        ' The ID repeats per row and is prefixed by the RepeaterItem naming container, like the
        ' inputs inside it.
        __ctrl.ID = "tdSGSTRate"
        ' Attributes.Add writes the class string as given, so the cell gets both the sgst and
        ' TaxFields classes. TaxFields also appears on the tax-description cell opened by
        ' __BuildControl__control36.
        __ctrl.Attributes.Add("class", "sgst TaxFields")
        __ctrl.Attributes.Add("style", "width: 5%; text-align: right;")

        Dim ParsedAsp42 As System.Web.UI.HtmlControls.HtmlInputText
        Dim ParsedAsp43 As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Children are added through IParserAccessor.AddParsedSubObject, the same path the page
        ' parser uses. They are appended to the cell's controls in call order and render in that
        ' order.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        ' A leading line-break literal keeps the generated HTML indented before the SGST text box.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        ' The SGST text box goes first, so it renders ahead of its hidden copy inside the cell.
        ParsedAsp42 = __BuildControl__control43()
        __parser.AddParsedSubObject(ParsedAsp42)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        ' The hidden SGST field follows the visible box; both were given their DataBinding
        ' handlers by their own builders.
        ParsedAsp43 = __BuildControl__control44()
        __parser.AddParsedSubObject(ParsedAsp43)
        ' The trailing literal puts the closing td on its own indented line in the output.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))

        ' The returned cell is self-contained: both inputs already have their DataBinding handlers
        ' attached, so they are filled when the enclosing repeater item binds.
        Return __ctrl

    End Function


End Class
End Namespace
