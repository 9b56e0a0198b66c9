' Adds a set of hidden inputs to each row of the items repeater, so every row carries several
' columns of its bound data, plus a row number, in the posted form. Each builder creates one
' HtmlInputHidden with a fixed ID and attaches a matching DataBinding handler. When the repeater
' binds, each handler casts the input's binding container to a RepeaterItem and copies one column
' of that item's DataItem into the input's Value as a string. Two of the fields are
' number-formatted to ADecimal places, and one uses the row position instead of data. A builder's
' input must be inside a RepeaterItem before DataBind reaches it; otherwise its handler either
' never runs or fails on the cast.
#Region "Imports "

Imports System
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports System.Globalization
Imports System.Math

#End Region

Namespace ASP

    Partial Public Class pharmacystore_purchasereturn_aspx
        Inherits Global.PharmacyStore_PurchaseReturn

#Region "Code For Items Grid Components "


        ''' <summary>
        ''' DebuggerNonUserCode makes the debugger step over this builder. Every builder below
        ''' follows the same shape and differs only in the ID it assigns and the binding handler it
        ''' attaches.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            ' Sets this page as the input's template control, the same owner every builder in this
            ' class assigns.
            __ctrl1.TemplateControl = Me
            ' Sets type="hidden" explicitly through the attribute accessor, so the attribute is
            ' present in the input's attribute collection when it renders.
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID is the same in every row. Each RepeaterItem is a naming container, so the
            ' rendered name and client ID get a row-specific prefix, and server code must find the
            ' input through its RepeaterItem rather than through the page.
            __ctrl1.ID = "hiditempurtype"
            ' The handler runs only when a DataBind call reaches this control. An input added
            ' after the repeater has bound keeps an empty Value until the next bind.
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control65)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies the row's ITN_PURTYPE column into the input. BindingContainer is the RepeaterItem
        ''' currently being bound, and its DataItem is the row object that the repeater took from
        ''' its data source.
        ''' </summary>
        Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            ' This cast throws InvalidCastException if the input is bound while it sits outside a
            ' repeater item.
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' Convert.ToString returns an empty string for DBNull or Nothing, so a null column
            ' leaves Value blank rather than raising an error. Non-string values are formatted
            ' with the server's current culture.
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("ITN_PURTYPE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditemmrptype"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control66)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies ITN_MRPTYPE unformatted, using the same null-to-empty behaviour as the handler
        ''' above.
        ''' </summary>
        Public Sub __DataBinding__control66(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("ITN_MRPTYPE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            ' Unlike most inputs here, this one carries a number that is rounded and reformatted
            ' before it reaches the page.
            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditemmrprate"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control67)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes ITN_MRPRATE as a fixed-decimal string, or an empty string when the column is
        ''' DBNull.
        ''' </summary>
        Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' DBNull gives "". Otherwise CDbl converts the value and FormatNumber rounds it to
            ' ADecimal digits. The leading-digit and negative-parentheses settings stay at their
            ' defaults, and TriState.False removes group separators. If ADecimal is 2 and the
            ' culture uses a point, 1234.5 becomes "1234.50", not "1,234.50". Only DBNull is
            ' guarded, so CDbl throws on non-numeric text.
            __ctrl1.Value = System.Convert.ToString(If(Not IsDBNull(parent.DataItem("ITN_MRPRATE")), FormatNumber(CDbl(parent.DataItem("ITN_MRPRATE")), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditemitnstrip"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control68)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies ITN_STRIP as plain text with no rounding. Any numeric value therefore keeps
        ''' whatever digits the current culture's default conversion produces.
        ''' </summary>
        Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("ITN_STRIP"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID names a box, but the handler for this input reads the ITN_PACK column. Code
            ' that reads this input on postback receives the pack value.
            __ctrl1.ID = "hiditemitnbox"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control69)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies ITN_PACK unformatted. A null column gives an empty Value, so code that parses it
        ''' on postback must allow for "".
        ''' </summary>
        Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("ITN_PACK"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditemtxcode"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control70)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies the TX_CODE column, so each row's input holds the code of its own item.
        ''' </summary>
        Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditemorigmrp"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control71)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Formats ITN_ORIGINALMRP with the same DBNull check, ADecimal rounding and no group
        ''' separators as the rate input above. If that rule changes in one handler, it should
        ''' change in both so the two fields keep matching formats.
        ''' </summary>
        Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' As with the rate, CDbl rounds through Double before formatting. If ADecimal is 2,
            ' 99.999 becomes "100.00", so the posted value can differ from the stored one in its
            ' last digits.
            __ctrl1.Value = System.Convert.ToString(If(Not IsDBNull(parent.DataItem("ITN_ORIGINALMRP")), FormatNumber(CDbl(parent.DataItem("ITN_ORIGINALMRP")), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditembarcode"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control72)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies PDN_BARCODE with no numeric formatting. The value passes through as whatever
        ''' string the column's own conversion yields.
        ''' </summary>
        Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("PDN_BARCODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditemPQoh"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control73)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies ITN_QOH without FormatNumber. If the column is a Double or Decimal, 2.5 renders
        ''' as "2.5" or "2,5" depending on the current culture, so parsing it on postback must use
        ''' the same culture.
        ''' </summary>
        Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("ITN_QOH"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditemstockable"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control74)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies MCC_STOCKABLE as the column's string form. If the column is Boolean, the value is
        ''' "True" or "False"; if it is text, the stored text passes through unchanged.
        ''' </summary>
        Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("MCC_STOCKABLE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hiditembatchrqd"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control75)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies MCC_BATCHRQD in the same way as the stockable flag, with the same empty-string
        ''' result for DBNull.
        ''' </summary>
        Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("MCC_BATCHRQD"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' This input and the next one hold the SAVED and REMOVED columns of the row. Each row
            ' keeps its own pair, because the naming container gives each pair a separate posted
            ' name.
            __ctrl1.ID = "hidSaved"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control76)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies SAVED. This value comes only from the data source at bind time, so anything that
        ''' changes it on the client must be read back from the posted form before the repeater is
        ''' bound again.
        ''' </summary>
        Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("SAVED"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hidRemoved"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control77)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies REMOVED. Rebinding the repeater overwrites any client-side change with the
        ''' column's value.
        ''' </summary>
        Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("REMOVED"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl1.ID = "hidTxnsalper"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control78)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies TXN_SALPER with no rounding, unlike the two MRP inputs. Its decimal digits follow
        ''' the column's type and the current culture.
        ''' </summary>
        Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl1.Value = System.Convert.ToString(parent.DataItem("TXN_SALPER"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

            Dim __ctrl1 As New System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl1.TemplateControl = Me
            CType(__ctrl1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' This is the only input whose value does not come from the row's data.
            __ctrl1.ID = "hidItemSlno"
            AddHandler __ctrl1.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control79)
            __ctrl = __ctrl1

            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes a 1-based row number taken from the item's position, not from its data.
        ''' </summary>
        Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim parent As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl1.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' ItemIndex is zero-based, so adding 1 numbers rows from 1: the first row gets "1" and
            ' the third gets "3". Because the number depends only on position, rebinding with the
            ' rows in a different order renumbers them.
            __ctrl1.Value = System.Convert.ToString(parent.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
        End Sub

#End Region

    End Class

End Namespace
