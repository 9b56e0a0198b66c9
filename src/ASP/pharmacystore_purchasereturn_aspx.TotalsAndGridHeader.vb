Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class pharmacystore_purchasereturn_aspx
        Inherits Global.PharmacyStore_PurchaseReturn

        ''' <summary>
        ''' Builds part of a return-entry form's control tree: a bordered header table of supplier,
        ''' bill, tax, narration and total fields; a GST summary box; a function-key strip; hidden
        ''' state inputs; and the header and per-row cells of an item grid. Each builder creates one
        ''' control, stores it in the page's matching field where one exists, sets its ID,
        ''' attributes and style, and returns it. Container builders call their child builders in
        ''' sequence and hand each result, interleaved with literal markup, to
        ''' IParserAccessor.AddParsedSubObject, so the children render in call order. The grid-row
        ''' builders attach DataBinding handlers. When a RepeaterItem binds, those handlers read
        ''' columns from its DataItem and write them as text or hidden values using the current
        ''' culture.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtTotal() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ' The new instance is stored in the page field before it is configured, so page code
            ' reads and writes the same box that renders. Calling the builder again would point
            ' the field at a fresh box.
            txtTotal = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTotal"
            ' Disabled renders the disabled attribute, and browsers leave disabled inputs out of a
            ' form post. Any total that must reach the server on postback therefore cannot travel
            ' in this box.
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;" & vbCrLf & "                                    font-weight: bold; width: 110px; border: 1px solid black; margin-bottom: 2px;" & vbCrLf & "                                    margin-right: 2px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the hidden input hidtotal. It sits next to the disabled txtTotal, but unlike that
        ''' box a hidden input is included in the form post.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidtotal() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidtotal = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidtotal"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlIndentDataDiv() As HtmlGenericControl
            ' The div gets the LGBorder class, and every header field below ends up inside it as a
            ' child.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            IndentDataDiv = ctrl
            ctrl.ID = "IndentDataDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim returnNoBox, returnDateBox As HtmlInputText
            Dim billWiseCheck As HtmlInputCheckBox
            Dim billNoBox As HtmlInputText
            Dim loadBillButton As ImageButton
            Dim billDateBox As HtmlInputText
            Dim pucSlnoHidden As HtmlInputHidden
            Dim taxBox As HtmlInputText
            Dim taxHidden As HtmlInputHidden
            Dim narrationBox As HtmlInputText
            Dim returnCell, cancelledDiv, returnComboCell As HtmlGenericControl
            Dim totalBox As HtmlInputText
            Dim totalHidden As HtmlInputHidden
            Dim supplierBox As HtmlInputText
            Dim supplierHidden, igstSupplierHidden, supplierGstTinHidden As HtmlInputHidden
            Dim typeSelect As HtmlSelect
            Dim amountBox As HtmlInputText
            Dim amountHidden As HtmlInputHidden
            ' AddParsedSubObject appends each child to this div in sequence. The literals carry
            ' unbalanced fragments such as a closing td followed by an opening td. Reordering,
            ' removing or inserting a call between a literal and its neighbouring control
            ' therefore breaks the table.
            Dim parser As IParserAccessor = ctrl
            ' CreateResourceBasedLiteralControl returns a literal for a slice of the page's string
            ' resource, given its offset and length. The slices are back to back: 80373 + 335 =
            ' 80708, the next offset used, and 80708 + 258 = 80966 after that. Each pair must
            ' match the resource exactly.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80373, 335, True))
            returnNoBox = __BuildControltxtReturnNo()
            parser.AddParsedSubObject(returnNoBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            cancelledDiv = __BuildControldivCancelled()
            parser.AddParsedSubObject(cancelledDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80708, 258, True))
            supplierBox = __BuildControltxtSupplier()
            parser.AddParsedSubObject(supplierBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            supplierHidden = __BuildControlhidSupplier()
            parser.AddParsedSubObject(supplierHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            igstSupplierHidden = __BuildControlhidIGSTsupplier()
            parser.AddParsedSubObject(igstSupplierHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            supplierGstTinHidden = __BuildControlhidSupplierGSTtin()
            parser.AddParsedSubObject(supplierGstTinHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80966, 274, True))
            typeSelect = __BuildControlcmbType()
            parser.AddParsedSubObject(typeSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81240, 565, True))
            amountBox = __BuildControltxtAmount()
            parser.AddParsedSubObject(amountBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            amountHidden = __BuildControlhidamount()
            parser.AddParsedSubObject(amountHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81805, 271, True))
            returnDateBox = __BuildControltxtReturnDate()
            parser.AddParsedSubObject(returnDateBox)
            ' This inline fragment closes the return-date cell and opens the next cell with a
            ' fixed 114px wrapper for the bill-wise checkbox. The wrapper div it opens must be
            ' closed by the resource slice that follows the checkbox.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 12.5%;"">" & vbCrLf & "                                <div style=""width: 114px;"">" & vbCrLf & "                                    "))
            billWiseCheck = __BuildControlchkBillWiseRtn()
            parser.AddParsedSubObject(billWiseCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(82076, 747, True))
            billNoBox = __BuildControltxtBillNo()
            parser.AddParsedSubObject(billNoBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            loadBillButton = __BuildControlbtnImgLoadBill()
            parser.AddParsedSubObject(loadBillButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(82823, 305, True))
            billDateBox = __BuildControltxtBillDate()
            parser.AddParsedSubObject(billDateBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            pucSlnoHidden = __BuildControlhidPucSlno()
            parser.AddParsedSubObject(pucSlnoHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83128, 514, True))
            taxBox = __BuildControltxtTax()
            parser.AddParsedSubObject(taxBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            taxHidden = __BuildControlhidtax()
            parser.AddParsedSubObject(taxHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83642, 288, True))
            narrationBox = __BuildControltxtnarration()
            parser.AddParsedSubObject(narrationBox)
            ' Closes the narration cell and opens a padded 12.5% cell that receives tdReturn. The
            ' next fragment does the same for tdcmbReturn, so these two controls each sit alone in
            ' their own cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 12.5%; padding-left: 10px;"">" & vbCrLf & "                                "))
            returnCell = __BuildControltdReturn()
            parser.AddParsedSubObject(returnCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 12.5%;"">" & vbCrLf & "                                "))
            returnComboCell = __BuildControltdcmbReturn()
            parser.AddParsedSubObject(returnComboCell)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83930, 547, True))
            ' The total box and its hidden companion are appended last. They render after the
            ' return-type cells and just before the literal that closes the cell, row and table.
            totalBox = __BuildControltxtTotal()
            parser.AddParsedSubObject(totalBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            totalHidden = __BuildControlhidtotal()
            parser.AddParsedSubObject(totalHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the CGST caption label. ApplyStyleSheetSkin runs before the ID and properties are
        ''' set, so a theme skin is applied first and the explicit values below override it.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCGSTmain() As Label
            Dim ctrl As Label = New Label()
            lblCGSTmain = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCGSTmain"
            ' An empty CssClass replaces any class that a skin may have supplied.
            ctrl.CssClass = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "color: #000; font-size: 12px; font-weight: normal;")
            ctrl.Text = "CGST"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the right-floated CGST amount label. Its text starts as a single non-breaking
        ''' space (ChrW(160)), so the span has content instead of rendering empty until a value is
        ''' written.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlLBLvalueCGST() As Label
            Dim ctrl As Label = New Label()
            LBLvalueCGST = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LBLvalueCGST"
            ctrl.CssClass = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: right; float: right;")
            ctrl.Text = ChrW(160)
            Return ctrl
        End Function

        ''' <summary>
        ''' Matches the CGST value label except for the class "sgst ". That class is shared with the
        ''' thSGSTRate header cell, so a style or script selecting sgst reaches both.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlLBLvalueSGST() As Label
            Dim ctrl As Label = New Label()
            LBLvalueSGST = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LBLvalueSGST"
            ctrl.CssClass = "sgst "
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: right; float: right;")
            ctrl.Text = ChrW(160)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the absolutely positioned GST summary box, offset 75.5% from the left and 15%
        ''' wide. It holds the CGST caption and the CGST and SGST value labels in a one-row table,
        ''' with the resource slices between them supplying the remaining markup.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlDivGSTtaxDisplay() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            DivGSTtaxDisplay = ctrl
            ctrl.ID = "DivGSTtaxDisplay"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; margin-left: 75.5%; width: 15%;" & vbCrLf & "                    border-radius: 0px; /*margin-top: 18.3%; */")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "UserName")
            Dim cgstMainLabel, cgstValueLabel, sgstValueLabel As Label
            Dim parser As IParserAccessor = ctrl
            ' The opening table, row and cgstigst cell are written inline. The closing tags come
            ' only in the final literal, after the SGST label.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""margin-right: -15px; float: right;"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""cgstigst "" style=""text-align: right; vertical-align: middle;"">" & vbCrLf & "                                "))
            cgstMainLabel = __BuildControllblCGSTmain()
            parser.AddParsedSubObject(cgstMainLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84477, 317, True))
            cgstValueLabel = __BuildControlLBLvalueCGST()
            parser.AddParsedSubObject(cgstValueLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84794, 753, True))
            sgstValueLabel = __BuildControlLBLvalueSGST()
            parser.AddParsedSubObject(sgstValueLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the F6 tile as static markup with an ID and a class. No server-side event is
        ''' wired to it here.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlDivSupplierList() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            DivSupplierList = ctrl
            ctrl.ID = "DivSupplierList"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "FuctionButtonStyle")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <span class=""FKey"">F6</span> Supplier List" & vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the F4 tile the same way as the F6 tile. It differs only in its ID and its
        ''' caption text.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlDivItemWiseSearch() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            DivItemWiseSearch = ctrl
            ctrl.ID = "DivItemWiseSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "FuctionButtonStyle")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <span class=""FKey"">F4</span> Item Wise Search" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlchkGstInterState() As HtmlInputCheckBox
            ' HtmlInputCheckBox already renders type checkbox. The later SetAttribute call repeats
            ' that value rather than changing it.
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkGstInterState = ctrl
            ctrl.ID = "chkGstInterState"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle; margin-top: 0px;" & vbCrLf & "                            margin-left: 3px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            Return ctrl
        End Function

        ''' <summary>
        ''' Assembles the function-key strip in render order: the F6 tile, the F4 tile, then the
        ''' inter-state GST checkbox between two resource slices. The final slice closes the markup
        ''' the first slice opened.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlDivFunctionKeys() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            DivFunctionKeys = ctrl
            ctrl.ID = "DivFunctionKeys"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; /*height: 28px; */")
            Dim supplierListDiv, itemWiseSearchDiv As HtmlGenericControl
            Dim interStateCheck As HtmlInputCheckBox
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            supplierListDiv = __BuildControlDivSupplierList()
            parser.AddParsedSubObject(supplierListDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            itemWiseSearchDiv = __BuildControlDivItemWiseSearch()
            parser.AddParsedSubObject(itemWiseSearchDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85547, 276, True))
            interStateCheck = __BuildControlchkGstInterState()
            parser.AddParsedSubObject(interStateCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85823, 288, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds hidden input hdnMode. This builder and the two that follow set only type and ID,
        ''' so each value starts empty on first render and is restored from the form post on later
        ''' requests.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnMode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdneditmode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdneditmode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdneditmode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnPurslno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnPurslno = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPurslno"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the CGST label for the item grid's header. It is not stored in a page field, and
        ''' its ID lblCGST differs from lblCGSTmain. TemplateControl is set to this page because the
        ''' label is created for a template rather than for the page's own tree.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCGST"
            ctrl.Text = "CGST"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the SGST rate header as a th element. It carries the sgst class shared with
        ''' LBLvalueSGST, plus TaxFields.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("th")
            ctrl.TemplateControl = Me
            ctrl.ID = "thSGSTRate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "sgst TaxFields")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: right;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            SGST" & vbCrLf & "                                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the container it is handed with the grid header: a large resource slice, the CGST
        ''' label, the close of that th, the SGST rate th, and a closing slice. It adds fresh
        ''' controls on every call and returns nothing.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control17(ByVal __ctrl As Control)
            Dim cgstLabel As Label
            Dim sgstRateCell As HtmlTableCell
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86111, 1970, True))
            cgstLabel = __BuildControl__control18()
            parser.AddParsedSubObject(cgstLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </th>" & vbCrLf & "                                        "))
            sgstRateCell = __BuildControl__control19()
            parser.AddParsedSubObject(sgstRateCell)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(88081, 868, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            ' DataBoundLiteralControl(3, 2) holds three static and two bound strings and renders
            ' them interleaved: static 0, bound 0, static 1, bound 1, static 2. Here that gives
            ' the row's opening tr, the serial-number cell, and the start of the description cell.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                            <tr class=""ItemClass"">" & vbCrLf & "                                <td style=""width: 2%; text-align: right; padding-right: 3px;"">" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 21%;"">" & vbCrLf & "                                    ")
            ctrl.SetStaticString(2, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control21
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs when the row binds. BindingContainer must be a RepeaterItem, otherwise the CType
        ''' throws. The serial number is ItemIndex + 1, so the first bound row (index 0) shows 1 and
        ''' the fifth shows 5. Convert.ToString turns a DBNull description into an empty string.
        ''' </summary>
        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlInputHidden
            ' The fixed ID hiditemitcode repeats in every row. Each RepeaterItem is a naming
            ' container, though, so the rendered client IDs differ from row to row.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiditemitcode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' DataItem("IT_CODE") is resolved by late binding against the bound row object. A
            ' DBNull code becomes an empty hidden value.
            target.Value = Convert.ToString(container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiditemitcdesc"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The visible description is plain text and is never posted. This hidden copy carries
            ' the same ITC_DESC as a form value.
            target.Value = Convert.ToString(container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            ' With two static strings and one bound string, this control closes the description
            ' cell, opens an 11% cell and writes the batch text into it.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 11%;"">" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control24
            Return ctrl
        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Shows the batch only when it is not DBNull and MCC_BATCHRQD is not "N". For example,
            ' batch B12 with "Y" shows B12, B12 with "N" shows blank, and a null batch shows
            ' blank. IIf evaluates every argument, so both columns are read and compared on each
            ' row even when the outer test already picks the empty string.
            target.SetDataBoundString(0, Convert.ToString(IIf(IsDBNull(container.DataItem("ITC_BATCH")), "", IIf(container.DataItem("MCC_BATCHRQD") = "N", "", container.DataItem("ITC_BATCH"))), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiditembatchno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return ctrl
        End Function

        ''' <summary>
        ''' The hidden batch is stored unfiltered. A row with MCC_BATCHRQD "N" and batch B12 shows a
        ''' blank cell but still posts B12 here.
        ''' </summary>
        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ITC_BATCH"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            ' Has the same shape as the batch literal, but closes the batch cell and opens a 7%
            ' cell for the expiry date.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;"">" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control26
            Return ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Applies the same DBNull and MCC_BATCHRQD "N" rules to ITD_EXPDT. If the value is a
            ' date, Convert.ToString formats it with the current culture, so the displayed text
            ' follows that culture's date pattern.
            target.SetDataBoundString(0, Convert.ToString(IIf(IsDBNull(container.DataItem("ITD_EXPDT")), "", IIf(container.DataItem("MCC_BATCHRQD") = "N", "", container.DataItem("ITD_EXPDT"))), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiditemexpdt"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        ''' <summary>
        ''' Stores ITD_EXPDT unfiltered, like the hidden batch field. The posted expiry therefore
        ''' does not depend on MCC_BATCHRQD, even when the visible cell is blank.
        ''' </summary>
        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ITD_EXPDT"), CultureInfo.CurrentCulture)
        End Sub

    End Class

End Namespace
