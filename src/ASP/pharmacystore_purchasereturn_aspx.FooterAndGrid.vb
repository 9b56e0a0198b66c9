Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_purchasereturn_aspx
    Inherits Global.PharmacyStore_PurchaseReturn

    ''' <summary>
    ''' Builds the footer row's line-amount box as a plain HTML input. No value is assigned here, so
    ''' it renders empty until something else writes into it. Its cell uses the same width, right
    ''' alignment and 5px right padding as the total-amount cell in each item row, which keeps the
    ''' footer amount under the item totals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ' Pointing TemplateControl at the page lets the control resolve relative paths and
        ' template lookups against this page, even though it lives inside a repeater item rather
        ' than directly on the page.
        ctrl.TemplateControl = Me
        ' IAttributeAccessor writes straight into the rendered tag's attribute collection. The
        ' type, style and readonly strings set this way are emitted verbatim.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' The ID only has to be unique inside the footer item, because the RepeaterItem is a
        ' naming container. Controls built inside a template get no page field, so server code
        ' reaches this input by searching the footer item for this exact ID.
        ctrl.ID = "txtFooterAmt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right;")
        ' Read-only rather than disabled, so the browser posts the line amount that AddRow stores.
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Damage option. The single-letter Value is what posts back as the chosen return type; Text is
    ''' only the label the user sees.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "D"
        item.Text = "Damage"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' Expiry option, posting back the code E.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "E"
        item.Text = "Expiry"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' Others option. It is marked Selected, so a fresh footer row starts with return type O. A
    ''' single-select DropDownList throws at render time if more than one item is marked Selected,
    ''' so any other default needs this flag removed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As ListItem
        Dim result As ListItem
        Dim item As ListItem = New ListItem()
        item.Selected = True
        item.Value = "O"
        item.Text = "Others"
        result = item
        Return result
    End Function

    ''' <summary>
    ''' Fills whatever item collection it is given. The order of the Add calls is the order the
    ''' options appear in the browser: Damage, Expiry, Others. It has to run after the list exists
    ''' and before it renders.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(ByVal __ctrl As ListItemCollection)
        Dim damageItem As ListItem = __BuildControl__control111()
        __ctrl.Add(damageItem)
        Dim expiryItem As ListItem = __BuildControl__control112()
        __ctrl.Add(expiryItem)
        Dim othersItem As ListItem = __BuildControl__control113()
        __ctrl.Add(othersItem)
    End Sub

    ''' <summary>
    ''' Builds the footer's return-type picker, DRPretType. Its posted value is one of the letters
    ''' D, E or O, with O when the user leaves it untouched.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As DropDownList
        Dim result As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ctrl.TemplateControl = Me
        ' The theme skin is applied before the ID, style and items are set, so those explicit
        ' settings take precedence over anything the skin sets for this control.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DRPretType"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 98%;")
        ' The item rows show PRC_RETTYPE through RtnTypeName and keep the raw code in hidRetType.
        ' A new letter added here reaches those rows as whatever RtnTypeName returns for it.
        __BuildControl__control110(ctrl.Items)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the footer's add button. A click posts back and, because the button sits inside the
    ''' repeater, raises the repeater's ItemCommand with CommandName AddRow. No CommandArgument is
    ''' set, unlike the edit and delete buttons in item rows, so a handler can tell this button
    ''' apart only by its name.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As ImageButton
        Dim result As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/OK.png"
        ' The line break and spaces inside the style string are ordinary CSS whitespace and do not
        ' change the rendered style.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; vertical-align: middle;" & vbCrLf & "                                        margin-top: 0px;")
        ctrl.CommandName = "AddRow"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgAdd"
        ctrl.ToolTip = "Add Item"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the footer's clear button. It posts back with CommandName ClearTxt through the same
    ''' ItemCommand route as imgAdd. It shows the same Clear.png image as the item rows' delete
    ''' button, so only its tooltip and command name set it apart.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As ImageButton
        Dim result As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; vertical-align: middle;" & vbCrLf & "                                        margin-top: 0px;")
        ctrl.CommandName = "ClearTxt"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgbtnclear"
        ctrl.ToolTip = "Clear"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' First of the footer's hidden inputs. Each is created with only an ID and no value, so it
    ''' posts back empty unless its value is written before submit. Several IDs mirror hidden fields
    ''' bound in each item row (hiditemsucode there, hidfootersucode here), so the row being entered
    ''' can carry the same per-item details.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootersucode"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Footer counterpart of hiditembatchqty, which item rows fill from ITNBATCH_QTY.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbatchqty"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Footer counterpart of hiditemdoctype, which item rows fill from ITC_DOCTYPE.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdoctype"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Footer counterpart of hiditemdocno, which item rows fill from ITC_DOCNO.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdocno"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Footer counterpart of hiditemdocdt. The item rows fill that field from ITD_DOCDATE as a
    ''' culture-formatted string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdocdt"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Footer counterpart of hiditemitcslno, which item rows fill from ITC_SLNO.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritcslno"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Footer counterpart of hiditemprate, which item rows fill unrounded from ITN_PRATE.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterprate"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Footer counterpart of the item rows' hidprnstval. The item-row ID has no "item" in it, so
    ''' code that maps one name to the other has to spell each exactly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterprnstval"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Like the others, this input starts empty and carries only what is written into it before the
    ''' form is posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterpurtype"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootermrptype"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootermrprate"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritnstrip"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritnbox"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootertxcode"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterorigmrp"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Holds the footer line's barcode. Because it is a hidden input, its value is not shown and
    ''' not checked on the page itself.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control131() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbarcode"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterPQoh"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterstockable"
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbatchrqd"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The ID prefix here is hidfoot, not hidfooter. Lookups by ID must use this exact spelling.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control135() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootsalper"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Also uses the shorter hidfoot prefix; searching for hidfooteritemslno would not find it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootitemslno"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the repeater's footer template. It is called once with the footer RepeaterItem as
    ''' __ctrl and appends literal HTML and child controls in a fixed order, producing one table
    ''' row, lstrow, for entering a new line. Because each call appends, the call order is the
    ''' column order on the page, and moving a pair of calls moves a column. The last literal closes
    ''' the tbody and table that precede it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As Control)
        Dim text81, text94, text95 As HtmlInputText
        Dim hidden96, hidden97 As HtmlInputHidden
        Dim text98 As HtmlInputText
        Dim hidden99 As HtmlInputHidden
        Dim cell100 As HtmlTableCell
        Dim text103 As HtmlInputText
        Dim hidden104, hidden105, hidden82, hidden106, hidden107 As HtmlInputHidden
        Dim footerAmt As HtmlInputText
        Dim returnType As DropDownList
        Dim addButton, clearButton As ImageButton
        Dim footerSuCode, footerBatchQty, footerDocType, footerDocNo As HtmlInputHidden
        Dim text83 As HtmlInputText
        Dim footerDocDt, footerItcSlNo, footerPRate, footerPrnStVal, footerPurType, footerMrpType, footerMrpRate, footerItnStrip, footerItnBox, footerTxCode, hidden84, footerOrigMrp, footerBarcode, footerPQoh, footerStockable, footerBatchRqd, footerSalPer, footerItemSlNo As HtmlInputHidden
        Dim text85 As HtmlInputText
        Dim hidden86 As HtmlInputHidden
        Dim text87, text88 As HtmlInputText
        Dim list89 As DropDownList
        ' Casting to IParserAccessor exposes AddParsedSubObject, which adds each object to the
        ' container's Controls collection. Literals and controls therefore end up as siblings in
        ' one flat list.
        Dim parser As IParserAccessor = __ctrl
        ' Opens row lstrow with an empty 3%-wide first cell, then starts the 21% cell that holds
        ' the first input and its hidden companion.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <tr id=""lstrow"">" & vbCrLf & "                                <td style=""width: 3%;"">" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 21%;"">" & vbCrLf & "                                    "))
        text81 = __BuildControl__control81()
        parser.AddParsedSubObject(text81)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden82 = __BuildControl__control82()
        parser.AddParsedSubObject(hidden82)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%;"">" & vbCrLf & "                                    "))
        text83 = __BuildControl__control83()
        parser.AddParsedSubObject(text83)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden84 = __BuildControl__control84()
        parser.AddParsedSubObject(hidden84)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;"">" & vbCrLf & "                                    "))
        text85 = __BuildControl__control85()
        parser.AddParsedSubObject(text85)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden86 = __BuildControl__control86()
        parser.AddParsedSubObject(hidden86)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                    "))
        text87 = __BuildControl__control87()
        parser.AddParsedSubObject(text87)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%;"">" & vbCrLf & "                                    "))
        text88 = __BuildControl__control88()
        parser.AddParsedSubObject(text88)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%;"">" & vbCrLf & "                                    "))
        list89 = __BuildControl__control89()
        parser.AddParsedSubObject(list89)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                    "))
        text94 = __BuildControl__control94()
        parser.AddParsedSubObject(text94)
        ' From here several cells carry the TaxFields class, and one also carries cgstigst, which
        ' groups the tax columns under shared class names.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%; text-align: right;"" class=""TaxFields"">" & vbCrLf & "                                    "))
        text95 = __BuildControl__control95()
        parser.AddParsedSubObject(text95)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden96 = __BuildControl__control96()
        parser.AddParsedSubObject(hidden96)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden97 = __BuildControl__control97()
        parser.AddParsedSubObject(hidden97)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""cgstigst TaxFields"" style=""text-align: right; width: 5%;"">" & vbCrLf & "                                    "))
        text98 = __BuildControl__control98()
        parser.AddParsedSubObject(text98)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden99 = __BuildControl__control99()
        parser.AddParsedSubObject(hidden99)
        ' This literal closes the previous td but opens none, because cell100 supplies its own
        ' cell tags.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                "))
        ' cell100 is a server-side table cell rather than literal markup. Code can reach it and
        ' change it before rendering, and it renders its own opening and closing tags.
        cell100 = __BuildControl__control100()
        parser.AddParsedSubObject(cell100)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <td style=""width: 5%; text-align: right;"" class=""TaxFields"">" & vbCrLf & "                                    "))
        text103 = __BuildControl__control103()
        parser.AddParsedSubObject(text103)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden104 = __BuildControl__control104()
        parser.AddParsedSubObject(hidden104)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden105 = __BuildControl__control105()
        parser.AddParsedSubObject(hidden105)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden106 = __BuildControl__control106()
        parser.AddParsedSubObject(hidden106)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidden107 = __BuildControl__control107()
        parser.AddParsedSubObject(hidden107)
        ' Opens the amount cell. Its width, alignment and padding match the item rows'
        ' total-amount cell, keeping txtFooterAmt aligned under the ITN_TOTAMNT column.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%; text-align: right; padding-right: 5px;"">" & vbCrLf & "                                    "))
        footerAmt = __BuildControl__control108()
        parser.AddParsedSubObject(footerAmt)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;"">" & vbCrLf & "                                    "))
        returnType = __BuildControl__control109()
        parser.AddParsedSubObject(returnType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%; text-align: center;"">" & vbCrLf & "                                    "))
        ' The add and clear buttons share one centred 5% cell.
        addButton = __BuildControl__control114()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        clearButton = __BuildControl__control115()
        parser.AddParsedSubObject(clearButton)
        ' All the footer's hidden inputs follow in this same last cell. Their position affects
        ' only their order in the posted form, not the layout.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerSuCode = __BuildControl__control116()
        parser.AddParsedSubObject(footerSuCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerBatchQty = __BuildControl__control117()
        parser.AddParsedSubObject(footerBatchQty)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerDocType = __BuildControl__control118()
        parser.AddParsedSubObject(footerDocType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerDocNo = __BuildControl__control119()
        parser.AddParsedSubObject(footerDocNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerDocDt = __BuildControl__control120()
        parser.AddParsedSubObject(footerDocDt)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerItcSlNo = __BuildControl__control121()
        parser.AddParsedSubObject(footerItcSlNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerPRate = __BuildControl__control122()
        parser.AddParsedSubObject(footerPRate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerPrnStVal = __BuildControl__control123()
        parser.AddParsedSubObject(footerPrnStVal)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerPurType = __BuildControl__control124()
        parser.AddParsedSubObject(footerPurType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerMrpType = __BuildControl__control125()
        parser.AddParsedSubObject(footerMrpType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerMrpRate = __BuildControl__control126()
        parser.AddParsedSubObject(footerMrpRate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerItnStrip = __BuildControl__control127()
        parser.AddParsedSubObject(footerItnStrip)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerItnBox = __BuildControl__control128()
        parser.AddParsedSubObject(footerItnBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerTxCode = __BuildControl__control129()
        parser.AddParsedSubObject(footerTxCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerOrigMrp = __BuildControl__control130()
        parser.AddParsedSubObject(footerOrigMrp)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerBarcode = __BuildControl__control131()
        parser.AddParsedSubObject(footerBarcode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerPQoh = __BuildControl__control132()
        parser.AddParsedSubObject(footerPQoh)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerStockable = __BuildControl__control133()
        parser.AddParsedSubObject(footerStockable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerBatchRqd = __BuildControl__control134()
        parser.AddParsedSubObject(footerBatchRqd)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerSalPer = __BuildControl__control135()
        parser.AddParsedSubObject(footerSalPer)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerItemSlNo = __BuildControl__control136()
        parser.AddParsedSubObject(footerItemSlNo)
        ' Ends the row, then closes tbody and table. Markup rendered after the repeater therefore
        ' falls outside the grid table.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            </tbody> </table>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Creates the grid repeater and stores it in the page field RptPurchaseReturn before any
    ''' template is attached, so page code reaches it through that field. Each template is a
    ''' CompiledTemplateBuilder wrapping a build method. Whenever the repeater creates its items, it
    ''' runs the header method once, control20 once per data row and the footer method once, each on
    ''' a new RepeaterItem. Every row therefore gets fresh controls with the same IDs, kept distinct
    ''' by each item's naming container.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRptPurchaseReturn() As Repeater
        Dim result As Repeater
        Dim ctrl As Repeater = New Repeater()
        RptPurchaseReturn = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control17))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control20))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control80))
        ctrl.ID = "RptPurchaseReturn"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the bold CGST caption. As a Label it renders inside a span, and its fixed Text can be
    ''' replaced from code before rendering.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control138() As Label
        Dim result As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblCGST"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold;")
        ctrl.Text = "CGST"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a header cell. Passing "th" to HtmlTableCell makes it render as th instead of td. Its
    ''' ID is thSGSTRate and its classes are sgst and TaxFields, the same tax-column class the
    ''' footer cells use. Its only child is the literal SGST text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim ctrl As HtmlTableCell = New HtmlTableCell("th")
        ctrl.TemplateControl = Me
        ctrl.ID = "thSGSTRate"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "sgst TaxFields")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 4%; text-align: right;" & vbCrLf & "                                            font-weight: bold;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            SGST" & vbCrLf & "                                        "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a block of header markup around the CGST label and the SGST cell. Most of the static
    ''' HTML comes from CreateResourceBasedLiteralControl, which reads a slice of the page's string
    ''' resource by offset and length. The first slice ends at 88949 + 2156 = 91105, exactly where
    ''' the second slice starts, so the two slices are back-to-back stretches of markup with the
    ''' inserted controls between them. The final argument marks a slice as ASCII only.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control137(ByVal __ctrl As Control)
        Dim cgstLabel As Label
        Dim sgstCell As HtmlTableCell
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(88949, 2156, True))
        cgstLabel = __BuildControl__control138()
        parser.AddParsedSubObject(cgstLabel)
        ' The first resource slice leaves a th open around the CGST label. This literal closes it
        ' before the SGST cell, which renders its own th tags.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </th>" & vbCrLf & "                                        "))
        sgstCell = __BuildControl__control139()
        parser.AddParsedSubObject(sgstCell)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91105, 537, True))
    End Sub
End Class
End Namespace
