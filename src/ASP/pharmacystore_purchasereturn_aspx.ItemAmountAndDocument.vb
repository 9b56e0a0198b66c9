Namespace ASP
Partial Public Class pharmacystore_purchasereturn_aspx
    Inherits Global.PharmacyStore_PurchaseReturn

    '''<summary>
    '''__BuildControl__control45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control45() As Global.System.Web.UI.DataBoundLiteralControl

        ' Builds the literal around an item row's tax amount. DataBoundLiteralControl(2, 1) holds
        ' two static strings and one bound string and renders them in the order static 0, bound 0,
        ' static 1. Static 0 opens a right-aligned TaxFields cell and static 1 is only
        ' indentation. The hidden inputs that follow sit in the same cell until control51's first
        ' string closes it.
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf + "                                <td class=""TaxFields"" style=""width: 5%; text-align: right;"">" + vbCrLf + _
                    "                                    ")
        __ctrl.SetStaticString(1, vbCrLf + "                                    ")

        ' The static strings are fixed when the row is built. The amount itself is written each
        ' time the repeater binds, through the handler attached here.
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBind__control45)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        ' Handler for the tax-amount literal. The sender is the literal itself, and its
        ' BindingContainer is the RepeaterItem for the current row, whose DataItem is that row's
        ' record.
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl

        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        ' The cast to RepeaterItem assumes this literal sits in a repeater template; in any other
        ' binding container it throws InvalidCastException.
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' ITN_TAXAMT is read by late-bound indexing on DataItem, so the column must exist in the
        ' source. DBNull becomes 0. FormatNumber rounds to ADecimal places, and the last
        ' TriState.False turns digit grouping off. For example, 1234.5 with ADecimal 2 becomes
        ' 1234.50 rather than 1,234.50, using the current culture's decimal separator.
        target.SetDataBoundString(0, Global.System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("ITN_TAXAMT")), 0, Container.DataItem("ITN_TAXAMT")), ADecimal, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.[False]), Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control46 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control46() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the hidden input hiditemtaxamt. It sits in the same tax cell as the displayed
        ' amount, and its handler writes the same formatted figure, so the posted value matches
        ' what the row shows, rounding included.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        ' HtmlInputHidden already renders as type hidden, so this attribute only restates it. The
        ' ID repeats in every row and is made unique on the client by the RepeaterItem prefix.
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemtaxamt"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control46)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control46 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' This is the same expression as the visible tax text, so DBNull posts as 0 and the value
        ' carries no group separators. For example, a tax of 1500 with ADecimal 2 posts as
        ' 1500.00.
        target.Value = Global.System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("ITN_TAXAMT")), 0, Container.DataItem("ITN_TAXAMT")), ADecimal, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.[False]), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control47 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control47() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the hidden input hidCGSTratio, filled from the row's CGSTratio value.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidCGSTratio"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control47)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control47 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' Eval resolves CGSTratio against the current row's data item through DataBinder and
        ' throws if no such field exists. Unlike the tax amount, there is no DBNull substitution
        ' and no rounding. Convert.ToString turns DBNull or Nothing into an empty string, so a
        ' missing ratio posts back as "" rather than 0.
        target.Value = Global.System.Convert.ToString(Eval("CGSTratio"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control48() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hidSGSTratio, the SGST counterpart of hidCGSTratio.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidSGSTratio"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control48)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' The raw value is converted with the current culture. A decimal ratio of 0.5, for
        ' example, renders as 0.5 or 0,5 depending on that culture's decimal separator.
        target.Value = Global.System.Convert.ToString(Eval("SGSTratio"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control49() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hidCGSTper, filled from the row's CGSTper value.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidCGSTper"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control49)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' The percentage is copied unformatted and unrounded. An empty string stands for DBNull,
        ' as with the ratios.
        target.Value = Global.System.Convert.ToString(Eval("CGSTper"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control50() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hidSGSTper, the SGST counterpart of hidCGSTper.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidSGSTper"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control50)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' Same conversion as hidCGSTper, so the two percentages post back in matching culture
        ' formats.
        target.Value = Global.System.Convert.ToString(Eval("SGSTper"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control51() As Global.System.Web.UI.DataBoundLiteralControl

        ' Literal whose first static string closes the tax cell, which holds the tax text and the
        ' five hidden inputs before it. It then opens the 7%-wide, right-aligned total cell with
        ' 5px right padding, the same cell style the footer uses for its amount box.
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf + "                                </td>" + vbCrLf + "                                <td style=""wid" + _
                "th: 7%; text-align: right; padding-right: 5px;"">" + vbCrLf + "                                    ")
        __ctrl.SetStaticString(1, vbCrLf + "                                    ")

        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBind__control51)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl

        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' ITN_TOTAMNT is formatted like the tax amount: DBNull becomes 0, the value is rounded to
        ' ADecimal places and no grouping is applied. With ADecimal 2, a DBNull total shows as
        ' 0.00.
        target.SetDataBoundString(0, Global.System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("ITN_TOTAMNT")), 0, Container.DataItem("ITN_TOTAMNT")), ADecimal, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.[False]), Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control52() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditemtotamt. Its handler writes the same rounded total shown in the cell, so
        ' the posted figure equals the displayed one.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemtotamt"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control52)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        target.Value = Global.System.Convert.ToString(FormatNumber(IIf(IsDBNull(Container.DataItem("ITN_TOTAMNT")), 0, Container.DataItem("ITN_TOTAMNT")), ADecimal, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.UseDefault, Global.Microsoft.VisualBasic.TriState.[False]), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control53() As Global.System.Web.UI.DataBoundLiteralControl

        ' First string closes the total cell and opens a left-aligned 7% cell for the return-type
        ' label. The second string is indentation before the hidden code field.
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf + "                                </td>" + vbCrLf + "                                <td style=""wid" + _
                "th: 7%; text-align: left;"">" + vbCrLf + "                                    ")
        __ctrl.SetStaticString(1, vbCrLf + "                                    ")

        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBind__control53)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl

        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' PRC_RETTYPE is cast to String before RtnTypeName receives it. A DBNull cannot be cast to
        ' String, so binding throws for a row without a code. The text shown is whatever
        ' RtnTypeName returns for the code.
        target.SetDataBoundString(0, Global.System.Convert.ToString(Me.RtnTypeName(CType(Container.DataItem("PRC_RETTYPE"), String)), Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control54() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hidRetType, which keeps the raw return-type code beside its display label. The
        ' postback therefore carries the code, not the name.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidRetType"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control54)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' Convert.ToString turns DBNull into an empty string here, while the display literal above
        ' cannot accept DBNull at all.
        target.Value = Global.System.Convert.ToString(Container.DataItem("PRC_RETTYPE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control55() As Global.System.Web.UI.WebControls.ImageButton

        ' Builds the row's edit button. A click raises the repeater's ItemCommand with CommandName
        ' EditRow, and the row number comes from the handler below. The ID ImageButton1 repeats in
        ' every row and stays unique per naming container.
        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = New Global.System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ImageButton1"
        __ctrl.ImageUrl = "../Img/Edit.png"
        __ctrl.Attributes("Style") = "padding: 0px;" + vbCrLf + "                                        vertical-align: middle; margin-top: 0" + _
            "px;"
        __ctrl.CommandName = "EditRow"
        __ctrl.CssClass = "NewButton"
        __ctrl.ToolTip = "Edit Item"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control55)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.WebControls.ImageButton

        target = CType(sender, Global.System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' CommandArgument is ItemIndex + 1, a one-based row number: the first data row (ItemIndex
        ' 0) gets "1" and the third gets "3". A handler that uses it as a zero-based index must
        ' subtract 1.
        target.CommandArgument = Global.System.Convert.ToString(Container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control56 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control56() As Global.System.Web.UI.WebControls.ImageButton

        ' Builds the row's delete button. It raises ItemCommand with CommandName DeleteRow and
        ' shows the Clear.png image.
        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = New Global.System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgDelete"
        __ctrl.Attributes("title") = "Clear"
        __ctrl.Attributes("Style") = "padding: 1px;" + vbCrLf + "                                        vertical-align: middle; curs" + _
            "or: pointer; margin-top: 0px;"
        __ctrl.CssClass = "NewButton"
        __ctrl.ImageUrl = "../Img/Clear.png"
        __ctrl.ToolTip = "Delete Row"
        __ctrl.CommandName = "DeleteRow"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control56)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control56 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.WebControls.ImageButton

        target = CType(sender, Global.System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' The numbering is the same as the edit button's, so EditRow and DeleteRow on one row
        ' carry the same argument, for example "2" for the second row.
        target.CommandArgument = Global.System.Convert.ToString(Container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control57() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditemsucode, filled from SU_CODE. Its footer counterpart is hidfootersucode.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemsucode"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control57)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' SU_CODE is copied as-is, and DBNull becomes an empty string.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SU_CODE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control58() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditembatchqty, filled from ITNBATCH_QTY.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditembatchqty"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control58)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' The batch quantity is copied unformatted, with the current culture deciding the decimal
        ' separator. Unlike the tax and total, it is not rounded to ADecimal places.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITNBATCH_QTY"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditemdoctype, filled from ITC_DOCTYPE.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemdoctype"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control59)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_DOCTYPE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control60 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditemdocno, filled from ITC_DOCNO.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemdocno"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control60)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control60 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_DOCNO"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control61() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditemdocdt. Its value comes from ITD_DOCDATE, not from an ITC_ column like its
        ' neighbours.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemdocdt"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control61)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' A DateTime converted with the current culture renders as that culture's short date plus
        ' long time. The posted string's layout therefore follows the server culture, and parsing
        ' it back needs the same culture.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITD_DOCDATE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control62 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditemitcslno, filled from ITC_SLNO.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemitcslno"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control62)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control62 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control62(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_SLNO"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hiditemprate, filled from ITN_PRATE.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemprate"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control63)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' The purchase rate is copied without rounding, so it keeps every decimal the source
        ' holds, unlike the displayed amounts.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITN_PRATE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds hidprnstval, filled from ITN_PRNSTVAL. Its ID has no "item" in it, unlike its
        ' neighbours, and its footer counterpart is hidfooterprnstval.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidprnstval"
        AddHandler __ctrl.DataBinding, New Global.System.EventHandler(AddressOf Me.__DataBinding__control64)

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBinding__control64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

        ' DBNull becomes an empty string, and other values use the current culture's number format
        ' with no rounding.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITN_PRNSTVAL"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
