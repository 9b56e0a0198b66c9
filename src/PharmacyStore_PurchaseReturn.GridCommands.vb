Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Class PharmacyStore_PurchaseReturn
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the grid's AddRow, EditRow, DeleteRow and ClearTxt commands, and an unrecognised
    ''' command name does nothing. The footer row serves as the entry form: EditRow copies a line
    ''' into it and AddRow writes it back.
    ''' </summary>
    Protected Sub RptPurchaseReturn_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptPurchaseReturn.ItemCommand
        ' Every branch runs inside one Try. A failed control lookup, cast or conversion in any
        ' command jumps to the shared catch at the bottom, and no step after the failing one runs.
        Try
            ' A fresh table is built for each command and lasts only for this postback. AddRow and
            ' DeleteRow fill it from the posted lines and bind the grid to it.
            Dim tbtranmas As New DataTable()
            ' DRtran is reused. In AddRow it first holds each rebuilt line, then either a new
            ' detached row or the existing row chosen for editing, and the footer values are
            ' written into whichever row it holds at that point.
            Dim DRtran As DataRow
            ' Every column is created without a type, so each one holds text. Numbers written
            ' below are stored as strings and are turned back into numbers by Val or late-bound
            ' arithmetic when totals are taken.
            tbtranmas.Columns.Add(New DataColumn("IT_CODE"))
            tbtranmas.Columns.Add(New DataColumn("ITC_DESC"))
            tbtranmas.Columns.Add(New DataColumn("ITC_BATCH"))
            tbtranmas.Columns.Add(New DataColumn("ITD_EXPDT"))
            ' ITN_QTY, ITN_RATE and ITN_TAXAMT drive the page totals. Quantity is multiplied by
            ' rate and the stored tax amount is added, while free quantity never enters the
            ' amount.
            tbtranmas.Columns.Add(New DataColumn("ITN_QTY"))
            tbtranmas.Columns.Add(New DataColumn("ITN_FQTY"))
            tbtranmas.Columns.Add(New DataColumn("ITC_UNIT"))
            tbtranmas.Columns.Add(New DataColumn("ITN_RATE"))
            tbtranmas.Columns.Add(New DataColumn("ITN_PRNSTVAL"))
            tbtranmas.Columns.Add(New DataColumn("ITN_TAXPER"))
            tbtranmas.Columns.Add(New DataColumn("ITN_TAXAMT"))
            tbtranmas.Columns.Add(New DataColumn("ITN_TOTAMNT"))
            tbtranmas.Columns.Add(New DataColumn("PRC_RETTYPE"))
            tbtranmas.Columns.Add(New DataColumn("SU_CODE"))
            tbtranmas.Columns.Add(New DataColumn("ITNBATCH_QTY"))
            tbtranmas.Columns.Add(New DataColumn("ITC_DOCTYPE"))
            tbtranmas.Columns.Add(New DataColumn("ITC_DOCNO"))
            tbtranmas.Columns.Add(New DataColumn("ITD_DOCDATE"))
            tbtranmas.Columns.Add(New DataColumn("ITC_SLNO"))
            tbtranmas.Columns.Add(New DataColumn("ITN_PRATE"))
            tbtranmas.Columns.Add(New DataColumn("ITN_PURTYPE"))
            tbtranmas.Columns.Add(New DataColumn("ITN_MRPTYPE"))
            tbtranmas.Columns.Add(New DataColumn("ITN_MRPRATE"))
            tbtranmas.Columns.Add(New DataColumn("ITN_STRIP"))
            tbtranmas.Columns.Add(New DataColumn("ITN_PACK"))
            ' MCC_BATCHRQD holds the batch flag. AddRow compares it with "Y" to decide whether a
            ' visible batch name is required, and EditRow uses it to decide whether batch and
            ' expiry are shown.
            tbtranmas.Columns.Add(New DataColumn("MCC_BATCHRQD"))
            tbtranmas.Columns.Add(New DataColumn("MCC_STOCKABLE"))
            tbtranmas.Columns.Add(New DataColumn("PDN_BARCODE"))
            tbtranmas.Columns.Add(New DataColumn("ITN_ORIGINALMRP"))
            tbtranmas.Columns.Add(New DataColumn("TX_CODE"))
            tbtranmas.Columns.Add(New DataColumn("ITN_QOH"))
            ' SAVED and REMOVED together decide what happens to a line. DeleteRow drops an unsaved
            ' line outright but keeps a saved one with REMOVED set to 1, and both total loops skip
            ' any line whose REMOVED is 1.
            tbtranmas.Columns.Add(New DataColumn("SAVED"))
            tbtranmas.Columns.Add(New DataColumn("REMOVED"))
            ' TXN_SALPER travels between each line's hidTxnsalper and the footer's hidfootsalper,
            ' copied across by EditRow and written back by AddRow.
            tbtranmas.Columns.Add(New DataColumn("TXN_SALPER"))
            ' ItemSlno is the value the Edit and Delete buttons pass as CommandArgument, and
            ' AddRow's edit branch finds the line to overwrite by it.
            tbtranmas.Columns.Add(New DataColumn("ItemSlno"))
            ' The six CGST and SGST columns are read with Val and rewritten by FormatNumber on
            ' every rebuild. They therefore return to the page as plain numbers with the page's
            ' decimal count.
            tbtranmas.Columns.Add(New DataColumn("CGSTrate"))
            tbtranmas.Columns.Add(New DataColumn("SGSTrate"))
            tbtranmas.Columns.Add(New DataColumn("CGSTper"))
            tbtranmas.Columns.Add(New DataColumn("SGSTper"))
            tbtranmas.Columns.Add(New DataColumn("CGSTratio"))
            tbtranmas.Columns.Add(New DataColumn("SGSTratio"))
            ' TXC_DESC holds the text shown in the footer's visible tax box, kept apart from
            ' ITN_TAXPER, which comes from a hidden field.
            tbtranmas.Columns.Add(New DataColumn("TXC_DESC"))
            tbtranmas.Columns.Add(New DataColumn("TXC_FREEQTYTAX"))

            ' Each branch finds the footer for itself. AddRow and DeleteRow rebuild and rebind the
            ' grid; EditRow and ClearTxt only change footer controls and leave the lines as
            ' posted.
            Select Case e.CommandName
                ' AddRow works in stages: validate the footer, rebuild the table from the posted
                ' lines, choose between overwriting the edited line and creating a new one, copy
                ' the footer into that row, rebind, then recompute every total from the new items.
                Case "AddRow"

                    ' The footer is the last child of the repeater, and each command locates it by
                    ' position. After DataBind it must be located again, because the controls are
                    ' recreated.
                    Dim ctr As Control = Me.RptPurchaseReturn.Controls(Me.RptPurchaseReturn.Controls.Count - 1).Controls(0)
                    ' Both the hidden item code and the visible description must be non-blank, so
                    ' a typed description with no item picked is refused.
                    If (DirectCast(ctr.FindControl("hidFooterItemCode"), HtmlInputHidden).Value.Trim.Length <= 0 Or DirectCast(ctr.FindControl("txtFooterItemDesc"), HtmlInputText).Value.Trim().Length <= 0) Then
                        ' ShowError runs on the client. The Exit Sub that follows skips the
                        ' rebind, so the grid and footer come back as posted with the user's
                        ' entries kept.
                        _GenFun.RunScript(Me, "ShowError('Warning','Item name cannot be empty');", False)
                        ' Focus only marks the control to receive focus when the page is rendered,
                        ' so it still works after the script is queued.
                        DirectCast(ctr.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' The hidden batch code is always required. The visible batch name is required
                    ' only when the item's batch flag is "Y".
                    If (DirectCast(ctr.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value.Trim.Length = 0 Or (DirectCast(ctr.FindControl("txtFooterBatchName"), HtmlInputText).Value.Trim.Length = 0 AndAlso DirectCast(ctr.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value.Trim = "Y")) Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Select batch ');", False)
                        ' Focus goes to the visible batch box even when it is the hidden batch
                        ' code that is missing.
                        DirectCast(ctr.FindControl("txtFooterBatchName"), HtmlInputText).Focus()
                        Exit Sub
                    End If

                    ' Val reads non-numeric text as 0. A line passes when either the paid or the
                    ' free quantity is non-zero, so a line of free goods alone can be added.
                    If (Val(DirectCast(ctr.FindControl("txtFooterQty"), HtmlInputText).Value.Trim) = 0 And Val(DirectCast(ctr.FindControl("txtFreeQty"), HtmlInputText).Value.Trim) = 0) Then
                        ' For example, quantity "0" with free quantity blank reads as 0 and 0 and
                        ' is refused, while quantity blank with free quantity "3" passes.
                        _GenFun.RunScript(Me, "ShowError('Warning','Quantity must be greater than 0');", False)
                        ' The cursor is placed on the paid quantity, not the free quantity,
                        ' whichever of the two the user meant to fill.
                        DirectCast(ctr.FindControl("txtFooterQty"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' The blank test must run before the numeric comparison below. Converting
                    ' empty text to a number raises, and the user would get the generic error
                    ' instead of this message.
                    If (DirectCast(ctr.FindControl("txtFooterRate"), HtmlInputText).Value.Trim().Length = 0) Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Rate cannot be empty');", False)
                        DirectCast(ctr.FindControl("txtFooterRate"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' The text is converted to a number for this comparison. Text that is not
                    ' numeric raises and ends in the catch with the generic error.
                    If (DirectCast(ctr.FindControl("txtFooterRate"), HtmlInputText).Value.Trim() <= 0) Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Rate must be greater than zero');", False)
                        ' The integer 0 is written to the box as the text "0", replacing the
                        ' negative or zero entry.
                        DirectCast(ctr.FindControl("txtFooterRate"), HtmlInputText).Value = 0
                        DirectCast(ctr.FindControl("txtFooterRate"), HtmlInputText).Focus()
                        ' This second script is queued after the warning, so both reach the client
                        ' in the same response.
                        _GenFun.RunScript(Me, "setZeroClear('input[id*=imgbtnclear]')", True)
                        Exit Sub
                    End If

                    ' A False result abandons the add and leaves the grid as posted.
                    If Not CheckGRNQtyAndFreeQty() Then Exit Sub
                    ' The grid's lines exist only in each item's hidden inputs. On every add the
                    ' table is rebuilt from them, the footer line is merged in, and the whole grid
                    ' is rebound. Rows flagged REMOVED are carried along with the rest.
                    For i As Integer = 0 To RptPurchaseReturn.Items.Count() - 1
                        With RptPurchaseReturn
                            DRtran = tbtranmas.NewRow()
                            ' Each posted line is copied field by field from its hidden inputs.
                            ' The input names differ from the column names, and the pairing here
                            ' must match the one DeleteRow uses and the one EditRow reverses into
                            ' the footer.
                            DRtran("IT_CODE") = DirectCast(.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                            DRtran("ITC_DESC") = DirectCast(.Items(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                            DRtran("ITC_BATCH") = DirectCast(.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                            DRtran("ITD_EXPDT") = DirectCast(.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                            DRtran("ITN_QTY") = DirectCast(.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                            ' The free quantity is read from the input named hidtemfreeqty, the
                            ' same name EditRow reads.
                            DRtran("ITN_FQTY") = DirectCast(.Items(i).FindControl("hidtemfreeqty"), HtmlInputHidden).Value
                            DRtran("ITC_UNIT") = DirectCast(.Items(i).FindControl("hiditemunit"), HtmlInputHidden).Value
                            DRtran("ITN_RATE") = DirectCast(.Items(i).FindControl("hiditemrate"), HtmlInputHidden).Value
                            DRtran("ITN_PRNSTVAL") = DirectCast(.Items(i).FindControl("hidprnstval"), HtmlInputHidden).Value
                            DRtran("ITN_TAXPER") = DirectCast(.Items(i).FindControl("hiditemtaxper"), HtmlInputHidden).Value
                            DRtran("TXC_DESC") = DirectCast(.Items(i).FindControl("hiditemtaxdesc"), HtmlInputHidden).Value
                            DRtran("TXC_FREEQTYTAX") = DirectCast(.Items(i).FindControl("hidfreeQtyTax"), HtmlInputHidden).Value
                            ' Val turns blank or partly numeric text into a number before
                            ' formatting, so a blank tax field comes back as zero at the page's
                            ' decimal count.
                            DRtran("CGSTrate") = Val(DirectCast(.Items(i).FindControl("hidCGSTrate"), HtmlInputHidden).Value)
                            DRtran("SGSTrate") = Val(DirectCast(.Items(i).FindControl("hidSGSTrate"), HtmlInputHidden).Value)
                            DRtran("CGSTper") = Val(DirectCast(.Items(i).FindControl("hidCGSTper"), HtmlInputHidden).Value)
                            DRtran("SGSTper") = Val(DirectCast(.Items(i).FindControl("hidSGSTper"), HtmlInputHidden).Value)
                            DRtran("CGSTratio") = Val(DirectCast(.Items(i).FindControl("hidCGSTratio"), HtmlInputHidden).Value)
                            DRtran("SGSTratio") = Val(DirectCast(.Items(i).FindControl("hidSGSTratio"), HtmlInputHidden).Value)

                            ' FormatNumber with GroupDigits False writes no thousands separator.
                            ' This matters because Val stops at the first comma when these values
                            ' are read back. With ADecimal at 2, 1234.5 is stored as "1234.50";
                            ' "1,234.50" would be read by Val as 1.
                            DRtran("CGSTrate") = FormatNumber(DRtran("CGSTrate"), ADecimal, , , False)
                            DRtran("SGSTrate") = FormatNumber(DRtran("SGSTrate"), ADecimal, , , False)
                            DRtran("CGSTper") = FormatNumber(DRtran("CGSTper"), ADecimal, , , False)
                            DRtran("SGSTper") = FormatNumber(DRtran("SGSTper"), ADecimal, , , False)
                            DRtran("CGSTratio") = FormatNumber(DRtran("CGSTratio"), ADecimal, , , False)
                            DRtran("SGSTratio") = FormatNumber(DRtran("SGSTratio"), ADecimal, , , False)

                            ' Tax amount and line total are copied as posted text. Nothing in this
                            ' handler recomputes them from quantity, rate or tax percent.
                            DRtran("ITN_TAXAMT") = DirectCast(.Items(i).FindControl("hiditemtaxamt"), HtmlInputHidden).Value
                            DRtran("ITN_TOTAMNT") = DirectCast(.Items(i).FindControl("hiditemtotamt"), HtmlInputHidden).Value
                            DRtran("SU_CODE") = DirectCast(.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                            DRtran("ITNBATCH_QTY") = DirectCast(.Items(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                            DRtran("ITC_DOCTYPE") = DirectCast(.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                            DRtran("ITC_DOCNO") = DirectCast(.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                            DRtran("ITD_DOCDATE") = DirectCast(.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                            DRtran("ITC_SLNO") = DirectCast(.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                            DRtran("ITN_PRATE") = DirectCast(.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                            DRtran("ITN_PURTYPE") = DirectCast(.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                            DRtran("ITN_MRPTYPE") = DirectCast(.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                            DRtran("ITN_MRPRATE") = DirectCast(.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                            DRtran("ITN_STRIP") = DirectCast(.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                            DRtran("ITN_PACK") = DirectCast(.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                            DRtran("MCC_BATCHRQD") = DirectCast(.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                            DRtran("MCC_STOCKABLE") = DirectCast(.Items(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                            DRtran("PDN_BARCODE") = DirectCast(.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                            DRtran("ITN_ORIGINALMRP") = DirectCast(.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                            DRtran("TX_CODE") = DirectCast(.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                            DRtran("ITN_QOH") = DirectCast(.Items(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                            ' SAVED and REMOVED are carried over as posted, so a line flagged
                            ' REMOVED by an earlier delete stays flagged after this add.
                            DRtran("SAVED") = DirectCast(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                            DRtran("REMOVED") = DirectCast(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                            DRtran("TXN_SALPER") = DirectCast(.Items(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                            ' ItemSlno is kept on each rebuilt row so the edit branch below can
                            ' find the line by its serial.
                            DRtran("ItemSlno") = DirectCast(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            DRtran("PRC_RETTYPE") = DirectCast(.Items(i).FindControl("hidRetType"), HtmlInputHidden).Value

                        End With
                        ' Each rebuilt row is attached at once. This lets both filters below
                        ' search every posted line before the footer line is considered.
                        tbtranmas.Rows.Add(DRtran)
                    Next
                    ' No DataBind has run since ctr was found, so cntrcheck refers to the same
                    ' footer controls.
                    Dim cntrcheck As Control = Me.RptPurchaseReturn.Controls(Me.RptPurchaseReturn.Controls.Count - 1).Controls(0)
                    ' The edit branch must be tried before the duplicate check below. Otherwise a
                    ' line being edited would match itself on document, serial and item and be
                    ' refused as already added. Not binds only to the comparison, so this reads as
                    ' (serial found) And (mode is E). Resetting hdnMode makes the next add create
                    ' a new line.
                    If Not tbtranmas.Select("ItemSlno='" & DirectCast(cntrcheck.FindControl("hidfootitemslno"), HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = ""
                        ' DRtran now points at the row already in the table. The assignments below
                        ' overwrite it in place, and its SAVED, REMOVED and ItemSlno values stay
                        ' as they were.
                        DRtran = tbtranmas.Select("ItemSlno='" & DirectCast(cntrcheck.FindControl("hidfootitemslno"), HtmlInputHidden).Value & "'").FirstOrDefault
                    Else
                        ' A source document line, keyed by document type, document number,
                        ' document serial and item code, may appear only once in the grid.
                        If tbtranmas.Select("ITC_DOCTYPE='" & DirectCast(cntrcheck.FindControl("hidfooterdoctype"), HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & DirectCast(cntrcheck.FindControl("hidfooterdocno"), HtmlInputHidden).Value & "' AND [ITC_SLNO]='" & DirectCast(cntrcheck.FindControl("hidfooteritcslno"), HtmlInputHidden).Value & "' AND [IT_CODE]='" & DirectCast(cntrcheck.FindControl("hidFooterItemCode"), HtmlInputHidden).Value & "' ").Count = 0 Then
                            ' The new row stays detached until the final check below adds it, so
                            ' no Select in between can find it.
                            DRtran = tbtranmas.NewRow()
                            ' New lines start unsaved and not removed. DeleteRow reads SAVED to
                            ' decide whether a line is dropped or kept.
                            DRtran("SAVED") = 0
                            DRtran("REMOVED") = 0
                        Else
                            ' The message names the batch, but the filter compares only document
                            ' type, number, serial and item. A second batch of the same item on
                            ' the same document line is therefore refused as well.
                            _GenFun.RunScript(Me, "ShowError('Warning','Batch already added');", False)
                            DirectCast(cntrcheck.FindControl("txtFooterBatchName"), HtmlInputText).Focus()
                            ' Exit Sub here skips the rebind, so the footer keeps the rejected
                            ' entry for correction.
                            Exit Sub
                        End If
                    End If
                    ' One copy serves both cases. A new row receives every footer value, and the
                    ' edited row has its values replaced, leaving only its SAVED, REMOVED and
                    ' ItemSlno as they were.
                    With cntrcheck
                        DRtran("IT_CODE") = DirectCast(.FindControl("hidFooterItemCode"), HtmlInputHidden).Value
                        ' The description stored is the visible text, which the first check
                        ' required to be non-blank.
                        DRtran("ITC_DESC") = DirectCast(.FindControl("txtFooterItemDesc"), HtmlInputText).Value
                        ' The batch column takes the hidden batch code, not the visible name, so a
                        ' line for an item that needs no batch still stores the code the footer
                        ' held.
                        DRtran("ITC_BATCH") = DirectCast(.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value
                        ' Expiry is likewise taken from the hidden field. EditRow fills both the
                        ' visible and hidden expiry, but only the hidden one is stored here.
                        DRtran("ITD_EXPDT") = DirectCast(.FindControl("hidFooterExpDate"), HtmlInputHidden).Value
                        ' Quantities are stored as Val results, so a blank box is stored as 0. The
                        ' rate below is stored as typed.
                        DRtran("ITN_QTY") = Val(DirectCast(.FindControl("txtFooterQty"), HtmlInputText).Value)
                        ' A free-goods line is stored with paid quantity 0, which adds nothing to
                        ' the amount in either total loop.
                        DRtran("ITN_FQTY") = Val(DirectCast(.FindControl("txtFreeQty"), HtmlInputText).Value)
                        ' The unit is the dropdown's SelectedValue. EditRow must be able to select
                        ' this value again in the same list when the line is edited.
                        DRtran("ITC_UNIT") = DirectCast(.FindControl("cmbFooterUnit"), WebControls.DropDownList).SelectedValue
                        ' The rate has already passed the blank and greater-than-zero checks, so
                        ' it is stored as the typed text.
                        DRtran("ITN_RATE") = DirectCast(.FindControl("txtFooterRate"), HtmlInputText).Value
                        DRtran("ITN_PRNSTVAL") = DirectCast(.FindControl("hidfooterprnstval"), HtmlInputHidden).Value
                        ' Tax percent comes from the hidden hidftaxper, which EditRow reloads from
                        ' hiditemtaxper.
                        DRtran("ITN_TAXPER") = DirectCast(.FindControl("hidftaxper"), HtmlInputHidden).Value
                        ' TXC_DESC takes the footer's tax text, which EditRow reloads from
                        ' hiditemtaxdesc.
                        DRtran("TXC_DESC") = DirectCast(.FindControl("txtFooterTaxPer"), HtmlInputText).Value
                        DRtran("TXC_FREEQTYTAX") = DirectCast(.FindControl("hidffreeQtyTax"), HtmlInputHidden).Value
                        ' The footer's CGST and SGST values go through Val and FormatNumber
                        ' exactly as the rebuilt lines do. New and edited lines are therefore
                        ' stored in the same format as existing ones.
                        DRtran("CGSTrate") = Val(DirectCast(.FindControl("hidFCGSTrate"), HtmlInputHidden).Value)
                        DRtran("SGSTrate") = Val(DirectCast(.FindControl("hidFSGSTrate"), HtmlInputHidden).Value)
                        DRtran("CGSTper") = Val(DirectCast(.FindControl("hidFCGSTper"), HtmlInputHidden).Value)
                        DRtran("SGSTper") = Val(DirectCast(.FindControl("hidFSGSTper"), HtmlInputHidden).Value)
                        DRtran("CGSTratio") = Val(DirectCast(.FindControl("hidFCGSTratio"), HtmlInputHidden).Value)
                        DRtran("SGSTratio") = Val(DirectCast(.FindControl("hidFSGSTratio"), HtmlInputHidden).Value)

                        DRtran("CGSTrate") = FormatNumber(DRtran("CGSTrate"), ADecimal, , , False)
                        DRtran("SGSTrate") = FormatNumber(DRtran("SGSTrate"), ADecimal, , , False)
                        DRtran("CGSTper") = FormatNumber(DRtran("CGSTper"), ADecimal, , , False)
                        DRtran("SGSTper") = FormatNumber(DRtran("SGSTper"), ADecimal, , , False)
                        DRtran("CGSTratio") = FormatNumber(DRtran("CGSTratio"), ADecimal, , , False)
                        DRtran("SGSTratio") = FormatNumber(DRtran("SGSTratio"), ADecimal, , , False)

                        ' The tax amount and line total come straight from the footer boxes as
                        ' they were posted. The server does not check them against quantity, rate
                        ' or tax percent.
                        DRtran("ITN_TAXAMT") = DirectCast(.FindControl("txtFooterTaxAmt"), HtmlInputText).Value
                        DRtran("ITN_TOTAMNT") = DirectCast(.FindControl("txtFooterAmt"), HtmlInputText).Value
                        DRtran("SU_CODE") = DirectCast(.FindControl("hidfootersucode"), HtmlInputHidden).Value
                        DRtran("ITNBATCH_QTY") = DirectCast(.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value
                        ' These four keys are what both filters compare. They must be written
                        ' before the final Select that decides whether the row is added.
                        DRtran("ITC_DOCTYPE") = DirectCast(.FindControl("hidfooterdoctype"), HtmlInputHidden).Value
                        DRtran("ITC_DOCNO") = DirectCast(.FindControl("hidfooterdocno"), HtmlInputHidden).Value
                        DRtran("ITD_DOCDATE") = DirectCast(.FindControl("hidfooterdocdt"), HtmlInputHidden).Value
                        DRtran("ITC_SLNO") = DirectCast(.FindControl("hidfooteritcslno"), HtmlInputHidden).Value
                        DRtran("ITN_PRATE") = DirectCast(.FindControl("hidfooterprate"), HtmlInputHidden).Value
                        DRtran("ITN_PURTYPE") = DirectCast(.FindControl("hidfooterpurtype"), HtmlInputHidden).Value
                        DRtran("ITN_MRPTYPE") = DirectCast(.FindControl("hidfootermrptype"), HtmlInputHidden).Value
                        DRtran("ITN_MRPRATE") = DirectCast(.FindControl("hidfootermrprate"), HtmlInputHidden).Value
                        DRtran("ITN_STRIP") = DirectCast(.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value
                        DRtran("ITN_PACK") = DirectCast(.FindControl("hidfooteritnbox"), HtmlInputHidden).Value
                        ' A blank batch flag is stored as "Y", so when such a line is edited its
                        ' batch name and expiry are shown in the footer.
                        DRtran("MCC_BATCHRQD") = IIf(DirectCast(.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value.Trim().Length > 0, DirectCast(.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value.Trim(), "Y")
                        DRtran("MCC_STOCKABLE") = DirectCast(.FindControl("hidfooterstockable"), HtmlInputHidden).Value
                        DRtran("PDN_BARCODE") = DirectCast(.FindControl("hidfooterbarcode"), HtmlInputHidden).Value
                        DRtran("ITN_ORIGINALMRP") = DirectCast(.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value
                        DRtran("TX_CODE") = DirectCast(.FindControl("hidfootertxcode"), HtmlInputHidden).Value
                        DRtran("ITN_QOH") = DirectCast(.FindControl("hidfooterPQoh"), HtmlInputHidden).Value
                        ' TXN_SALPER is read from hidfootsalper, which EditRow fills from
                        ' hidTxnsalper.
                        DRtran("TXN_SALPER") = DirectCast(.FindControl("hidfootsalper"), HtmlInputHidden).Value
                        ' The return type comes from the DRPretType list, which ClearTxt resets to
                        ' "O".
                        DRtran("PRC_RETTYPE") = DirectCast(.FindControl("DRPretType"), DropDownList).SelectedValue
                    End With

                    ' The row from the edit branch is already in the table and now carries the
                    ' footer's document and item keys, so this filter finds it and it is not added
                    ' twice. A new row is still detached and Select cannot see it, so a new line
                    ' that passed the duplicate check above is always added here.
                    If tbtranmas.Select("ITC_DOCTYPE='" & DirectCast(cntrcheck.FindControl("hidfooterdoctype"), HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & DirectCast(cntrcheck.FindControl("hidfooterdocno"), HtmlInputHidden).Value & "' AND [ITC_SLNO]='" & DirectCast(cntrcheck.FindControl("hidfooteritcslno"), HtmlInputHidden).Value & "' AND [IT_CODE]='" & DirectCast(cntrcheck.FindControl("hidFooterItemCode"), HtmlInputHidden).Value & "' ").Count = 0 Then
                        tbtranmas.Rows.Add(DRtran)
                    End If
                    ' AcceptChanges marks every row unchanged. Nothing here writes the table
                    ' anywhere; it only feeds the rebind.
                    tbtranmas.AcceptChanges()

                    ' DataBind recreates every item from the table, REMOVED lines included, so the
                    ' grid shows all lines. The totals below read these new items, not the posted
                    ' ones.
                    RptPurchaseReturn.DataSource = tbtranmas
                    RptPurchaseReturn.DataBind()


                    ' Once the grid holds a line, the inter-state GST checkbox is locked, so the
                    ' tax split cannot change under lines already entered. It is released only
                    ' when the grid is empty.
                    If RptPurchaseReturn.Items.Count > 0 Then
                        chkGstInterState.Disabled = True

                    Else
                        ' The checkbox is released only when the bind produced no items.
                        chkGstInterState.Disabled = False

                    End If

                    ' The accumulators start at zero on each add. Totals are always recomputed
                    ' over the whole grid, never adjusted by the changed line alone.
                    Dim CGST As Double = 0
                    Dim SGST As Double = 0
                    Dim TempQty As Double
                    Dim TempRate As Double
                    Dim Amount As Double = 0
                    Dim tax As Double = 0
                    ' These totals are taken from every bound line that is not flagged REMOVED.
                    For Each item As RepeaterItem In RptPurchaseReturn.Items

                        ' Val reads a blank REMOVED as 0, so a line with no flag is counted. Only
                        ' a value that reads as exactly 1 excludes it.
                        If (item.ItemType = ListItemType.Item Or item.ItemType = ListItemType.AlternatingItem) AndAlso Val(DirectCast(item.FindControl("hidRemoved"), HtmlInputHidden).Value) <> 1 Then
                            ' The CGST and SGST labels show the sum of each line's CGSTrate and
                            ' SGSTrate values.
                            CGST = CGST + Val(DirectCast(item.FindControl("hidCGSTrate"), HtmlInputHidden).Value)
                            SGST = SGST + Val(DirectCast(item.FindControl("hidSGSTrate"), HtmlInputHidden).Value)

                            ' Quantity and rate are read back from the rebound hidden inputs, so
                            ' these totals include the line just added or edited.
                            TempQty = Val(DirectCast(item.FindControl("hiditemqty"), HtmlInputHidden).Value)
                            TempRate = Val(DirectCast(item.FindControl("hiditemrate"), HtmlInputHidden).Value)

                            ' Amount is paid quantity times rate, and free quantity adds nothing.
                            ' Tax is the line's stored tax amount and is not recomputed here. With
                            ' quantity 10, rate 12.50 and tax 15.00, the line adds 125.00 to the
                            ' amount, 15.00 to the tax and 140.00 to the grand total.
                            Amount = Amount + (TempQty * TempRate)
                            tax = tax + Val(DirectCast(item.FindControl("hiditemtaxamt"), HtmlInputHidden).Value)
                        End If
                    Next


                    ' The hidden totals are kept equal to the visible ones.
                    txtAmount.Value = FormatNumber(Amount, ADecimal, , , False)
                    txtTax.Value = FormatNumber(tax, ADecimal, , , False)
                    ' The grand total is always the amount plus the tax, formatted the same way.
                    txtTotal.Value = FormatNumber(Amount + tax, ADecimal, , , False)

                    ' The hidden copies are set alongside the visible boxes. EditRow later copies
                    ' the visible values back into them.
                    hidamount.Value = FormatNumber(Amount, ADecimal, , , False)
                    hidtax.Value = FormatNumber(tax, ADecimal, , , False)
                    hidtotal.Value = FormatNumber(Amount + tax, ADecimal, , , False)

                    ' Both labels use the same formatting without thousands separators as the
                    ' amount boxes.
                    LBLvalueCGST.Text = FormatNumber(CGST, ADecimal, , , False)
                    LBLvalueSGST.Text = FormatNumber(SGST, ADecimal, , , False)


                    ' Focus returns to the item description for the next entry. The footer is
                    ' found again because DataBind replaced it.
                    DirectCast(RptPurchaseReturn.Controls(RptPurchaseReturn.Controls.Count - 1).Controls(0).FindControl("txtFooterItemDesc"), HtmlInputText).Focus()

                ' EditRow only loads one line into the footer. It neither rebinds nor changes the
                ' totals, and the line stays counted until AddRow overwrites it.
                Case "EditRow"
                    ' hdnMode marks the next AddRow as an update of the line loaded into the
                    ' footer.
                    hdnMode.Value = "E"
                    ' hdneditmode is set here and cleared by DeleteRow when a line survives. No
                    ' branch in this handler reads it.
                    hdneditmode.Value = "E"
                    ' The hidden totals are refreshed from the visible boxes so that both agree
                    ' while the line is being edited.
                    hidamount.Value = txtAmount.Value
                    hidtax.Value = txtTax.Value
                    hidtotal.Value = txtTotal.Value

                    With RptPurchaseReturn
                        tbtranmas.Clear()
                        ' The loop checks every line and fills the footer from each one whose
                        ' ItemSlno equals the argument. When serials are distinct, that is exactly
                        ' one line.
                        For i As Integer = 0 To RptPurchaseReturn.Items.Count() - 1
                            ' The Edit button's argument is the line's ItemSlno. The line stays in
                            ' the grid while it is edited in the footer. If no line matches, the
                            ' footer is left unchanged but hdnMode is still "E".
                            If e.CommandArgument = DirectCast(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                ' The footer is found inside the match, and no bind has run, so it
                                ' is the footer the user sees on this response.
                                Dim ctr As Control = Me.RptPurchaseReturn.Controls(Me.RptPurchaseReturn.Controls.Count - 1).Controls(0)
                                ' Restoring both the hidden item code and the visible description
                                ' satisfies the two non-blank checks that AddRow makes first.
                                DirectCast(ctr.FindControl("hidFooterItemCode"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("txtFooterItemDesc"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                                ' For items that need no batch, the visible batch name and expiry
                                ' are left blank. The hidden batch code and expiry keep their
                                ' values, so the batch check in AddRow still passes when the line
                                ' is written back.
                                DirectCast(ctr.FindControl("txtFooterBatchName"), HtmlInputText).Value = IIf(DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value.Trim = "Y", DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value, "")
                                ' The hidden batch code is always restored, even when the visible
                                ' batch name above is left blank.
                                DirectCast(ctr.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("txtFooterExpDate"), HtmlInputText).Value = IIf(DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value.Trim = "Y", DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value, "")
                                ' The hidden expiry is restored too, and it is the value AddRow
                                ' stores back.
                                DirectCast(ctr.FindControl("hidFooterExpDate"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                                ' Quantities go back as their stored text, and AddRow reads them
                                ' again with Val when the line is written back.
                                DirectCast(ctr.FindControl("txtFooterQty"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("txtFreeQty"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidtemfreeqty"), HtmlInputHidden).Value
                                ' The stored unit and return type must be present in their lists.
                                ' Setting SelectedValue to a value missing from a DropDownList
                                ' throws, and the command ends in the catch.
                                DirectCast(ctr.FindControl("cmbFooterUnit"), WebControls.DropDownList).SelectedValue = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemunit"), HtmlInputHidden).Value
                                ' The rate returns as stored, so AddRow applies its blank and
                                ' greater-than-zero checks to it again.
                                DirectCast(ctr.FindControl("txtFooterRate"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemrate"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterprnstval"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidprnstval"), HtmlInputHidden).Value
                                ' The visible tax box gets the stored tax text from
                                ' hiditemtaxdesc, which AddRow writes back to TXC_DESC.
                                DirectCast(ctr.FindControl("txtFooterTaxPer"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemtaxdesc"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidFCGSTrate"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidCGSTrate"), HtmlInputHidden).Value
                                ' The visible CGST and SGST boxes show the same formatted values
                                ' as their hidden pairs.
                                DirectCast(ctr.FindControl("txtFCGSTrate"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidCGSTrate"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidFSGSTrate"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidSGSTrate"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("txtFSGSTrate"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidSGSTrate"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidFCGSTper"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidCGSTper"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidFSGSTper"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidSGSTper"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidFCGSTratio"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidCGSTratio"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidFSGSTratio"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidSGSTratio"), HtmlInputHidden).Value
                                ' The tax amount and line total are shown again. Unless they are
                                ' changed on the client, AddRow writes them back unchanged.
                                DirectCast(ctr.FindControl("txtFooterTaxAmt"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemtaxamt"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("txtFooterAmt"), HtmlInputText).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemtotamt"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfootersucode"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                ' The document type, number and serial are restored together with
                                ' the item code. AddRow's final filter then finds the edited row
                                ' and does not add it a second time.
                                DirectCast(ctr.FindControl("hidfooterdoctype"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterdocno"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterdocdt"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooteritcslno"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                ' The remaining hidden fields are copied one to one, so a line
                                ' edited and added back without changes keeps every column it had.
                                DirectCast(ctr.FindControl("hidfooterprate"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterpurtype"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfootermrptype"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfootermrprate"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooteritnbox"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                                ' The batch flag is copied back as stored. AddRow's batch check
                                ' and its rule that turns a blank flag into "Y" both read it from
                                ' here.
                                DirectCast(ctr.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterstockable"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterbarcode"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidfootertxcode"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                                ' The quantity on hand returns to hidfooterPQoh, which AddRow
                                ' writes back to ITN_QOH.
                                DirectCast(ctr.FindControl("hidfooterPQoh"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                                ' AddRow looks up this serial, together with hdnMode "E", to
                                ' overwrite the line instead of adding a new one.
                                DirectCast(ctr.FindControl("hidfootitemslno"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                ' The sales percent returns to the hidden field that AddRow reads
                                ' for TXN_SALPER.
                                DirectCast(ctr.FindControl("hidfootsalper"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("DRPretType"), DropDownList).SelectedValue = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidRetType"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                                ' These two hidden fields are set after Focus. The order does not
                                ' matter, since Focus only marks the control for the rendered
                                ' page.
                                DirectCast(ctr.FindControl("hidftaxper"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hiditemtaxper"), HtmlInputHidden).Value
                                DirectCast(ctr.FindControl("hidffreeQtyTax"), HtmlInputHidden).Value = DirectCast(RptPurchaseReturn.Items(i).FindControl("hidfreeQtyTax"), HtmlInputHidden).Value
                            End If
                        Next

                    End With

                ' DeleteRow rebuilds the table from the posted lines, either dropping or flagging
                ' the target. It then rebinds the grid and recomputes every total from the rebuilt
                ' rows.
                Case "DeleteRow"

                    With RptPurchaseReturn
                        tbtranmas.Clear()
                        For i As Integer = 0 To RptPurchaseReturn.Items.Count() - 1
                            ' Every line except the target is kept, and the target is kept as well
                            ' when its hidSaved is 1. Or does not short-circuit, so hidSaved is
                            ' converted to a number on every line, and non-numeric text there
                            ' raises.
                            If ((e.CommandArgument <> DirectCast(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Or (DirectCast(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value = 1))) Then
                                ' Kept lines are copied with the same field pairing AddRow uses,
                                ' so a delete followed by an add keeps every column intact.
                                DRtran = tbtranmas.NewRow()
                                DRtran("IT_CODE") = DirectCast(.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                                DRtran("ITC_DESC") = DirectCast(.Items(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                                DRtran("ITC_BATCH") = DirectCast(.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                DRtran("ITD_EXPDT") = DirectCast(.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                                DRtran("ITN_QTY") = DirectCast(.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                                DRtran("ITN_FQTY") = DirectCast(.Items(i).FindControl("hidtemfreeqty"), HtmlInputHidden).Value
                                DRtran("ITC_UNIT") = DirectCast(.Items(i).FindControl("hiditemunit"), HtmlInputHidden).Value
                                DRtran("ITN_RATE") = DirectCast(.Items(i).FindControl("hiditemrate"), HtmlInputHidden).Value
                                DRtran("ITN_PRNSTVAL") = DirectCast(.Items(i).FindControl("hidprnstval"), HtmlInputHidden).Value
                                DRtran("ITN_TAXPER") = DirectCast(.Items(i).FindControl("hiditemtaxper"), HtmlInputHidden).Value
                                DRtran("TXC_DESC") = DirectCast(.Items(i).FindControl("hiditemtaxdesc"), HtmlInputHidden).Value
                                DRtran("TXC_FREEQTYTAX") = DirectCast(.Items(i).FindControl("hidfreeQtyTax"), HtmlInputHidden).Value
                                ' The tax split values are normalised with Val and FormatNumber,
                                ' just as in AddRow, before the totals sum them with CDbl.
                                DRtran("CGSTrate") = Val(DirectCast(.Items(i).FindControl("hidCGSTrate"), HtmlInputHidden).Value)
                                DRtran("SGSTrate") = Val(DirectCast(.Items(i).FindControl("hidSGSTrate"), HtmlInputHidden).Value)
                                DRtran("CGSTper") = Val(DirectCast(.Items(i).FindControl("hidCGSTper"), HtmlInputHidden).Value)
                                DRtran("SGSTper") = Val(DirectCast(.Items(i).FindControl("hidSGSTper"), HtmlInputHidden).Value)
                                DRtran("CGSTratio") = Val(DirectCast(.Items(i).FindControl("hidCGSTratio"), HtmlInputHidden).Value)
                                DRtran("SGSTratio") = Val(DirectCast(.Items(i).FindControl("hidSGSTratio"), HtmlInputHidden).Value)

                                DRtran("CGSTrate") = FormatNumber(DRtran("CGSTrate"), ADecimal, , , False)
                                DRtran("SGSTrate") = FormatNumber(DRtran("SGSTrate"), ADecimal, , , False)
                                DRtran("CGSTper") = FormatNumber(DRtran("CGSTper"), ADecimal, , , False)
                                DRtran("SGSTper") = FormatNumber(DRtran("SGSTper"), ADecimal, , , False)
                                DRtran("CGSTratio") = FormatNumber(DRtran("CGSTratio"), ADecimal, , , False)
                                DRtran("SGSTratio") = FormatNumber(DRtran("SGSTratio"), ADecimal, , , False)


                                ' Tax amount and line total are kept as posted text, and the tax
                                ' amount is summed below.
                                DRtran("ITN_TAXAMT") = DirectCast(.Items(i).FindControl("hiditemtaxamt"), HtmlInputHidden).Value
                                DRtran("ITN_TOTAMNT") = DirectCast(.Items(i).FindControl("hiditemtotamt"), HtmlInputHidden).Value
                                DRtran("SU_CODE") = DirectCast(.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                                DRtran("ITNBATCH_QTY") = DirectCast(.Items(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                DRtran("ITC_DOCTYPE") = DirectCast(.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                                DRtran("ITC_DOCNO") = DirectCast(.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                                DRtran("ITD_DOCDATE") = DirectCast(.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                                DRtran("ITC_SLNO") = DirectCast(.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                DRtran("ITN_PRATE") = DirectCast(.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                DRtran("ITN_PURTYPE") = DirectCast(.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                                DRtran("ITN_MRPTYPE") = DirectCast(.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                                DRtran("ITN_MRPRATE") = DirectCast(.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                DRtran("ITN_STRIP") = DirectCast(.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                                DRtran("ITN_PACK") = DirectCast(.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                                ' The batch flag is copied as posted. Unlike the footer copy in
                                ' AddRow, a blank flag is not turned into "Y" here.
                                DRtran("MCC_BATCHRQD") = DirectCast(.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                                DRtran("MCC_STOCKABLE") = DirectCast(.Items(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                                DRtran("PDN_BARCODE") = DirectCast(.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                                DRtran("ITN_ORIGINALMRP") = DirectCast(.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                                DRtran("TX_CODE") = DirectCast(.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                                DRtran("ITN_QOH") = DirectCast(.Items(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                                ' SAVED is carried over unchanged, so a saved line is never
                                ' dropped, only flagged.
                                DRtran("SAVED") = DirectCast(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                                ' The target line reaches this point only when it is saved, so
                                ' this step marks a saved line as removed instead of deleting it.
                                If (e.CommandArgument = DirectCast(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value) Then
                                    DRtran("REMOVED") = 1
                                Else
                                    ' Other lines keep their posted flag, so lines removed by
                                    ' earlier deletes stay removed.
                                    DRtran("REMOVED") = DirectCast(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                                End If

                                ' The serial is kept so that later Edit and Delete commands can
                                ' still find the line.
                                DRtran("ItemSlno") = DirectCast(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                DRtran("TXN_SALPER") = DirectCast(.Items(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                                ' The return type is carried through so a later edit can select it
                                ' again in DRPretType.
                                DRtran("PRC_RETTYPE") = DirectCast(.Items(i).FindControl("hidRetType"), HtmlInputHidden).Value
                                ' hdneditmode is cleared only when at least one line survives the
                                ' delete.
                                hdneditmode.Value = ""
                                ' Each kept row is attached to the table, so both the rebind and
                                ' the REMOVED filter below see it.
                                tbtranmas.Rows.Add(DRtran)

                            End If
                        Next
                    End With

                    ' AcceptChanges only resets row states. The rows are unchanged in content and
                    ' only feed the bind and the totals.
                    tbtranmas.AcceptChanges()

                    ' The grid now holds only the kept lines, and lines flagged REMOVED are still
                    ' shown.
                    RptPurchaseReturn.DataSource = tbtranmas
                    RptPurchaseReturn.DataBind()

                    ' If the last remaining line was unsaved and is deleted, the grid is empty and
                    ' the inter-state checkbox is released again.
                    If RptPurchaseReturn.Items.Count > 0 Then
                        chkGstInterState.Disabled = True

                    Else
                        chkGstInterState.Disabled = False

                    End If


                    ' Unlike AddRow, DeleteRow reads these totals from the table rows rather than
                    ' from the rebound controls.
                    Dim TotalCGST As Double = 0
                    Dim TotalTax As Double = 0

                    Dim TotalAmount As Double = 0
                    Dim GrandTotal As Double = 0

                    Dim SGST As Double = 0
                    Dim CGST As Double = 0
                    ' Only lines not flagged REMOVED count toward these totals.
                    For Each dr As DataRow In tbtranmas.Select("[REMOVED]<>1")

                        ' Quantity and rate are text columns, so the product is late-bound, and a
                        ' blank value raises. Free quantity does not enter the amount.
                        TotalAmount = TotalAmount + CDbl(dr("ITN_QTY") * dr("ITN_RATE"))
                        ' CDbl turns the tax text into a number. A blank tax amount raises here
                        ' and ends in the catch.
                        TotalTax = TotalTax + CDbl(dr("ITN_TAXAMT"))

                        ' The CGST and SGST sums use the formatted values stored during the
                        ' rebuild, so they are never blank.
                        CGST = CGST + CDbl(dr("CGSTrate"))
                        SGST = SGST + CDbl(dr("SGSTrate"))

                    Next


                    ' For example, two kept lines, 10 at 12.50 with tax 15.00 and 4 at 5 with tax
                    ' 2.40, give amount 145.00, tax 17.40 and total 162.40.
                    GrandTotal = TotalAmount + TotalTax

                    ' Values are formatted without thousands separators, so any later Val read of
                    ' these boxes gets the whole number.
                    txtAmount.Value = FormatNumber(TotalAmount, ADecimal, , , False)
                    txtTax.Value = FormatNumber(TotalTax, ADecimal, , , False)
                    txtTotal.Value = FormatNumber(GrandTotal, ADecimal, , , False)

                    ' The hidden totals are kept equal to the visible ones, as in AddRow.
                    hidamount.Value = FormatNumber(TotalAmount, ADecimal, , , False)
                    hidtax.Value = FormatNumber(TotalTax, ADecimal, , , False)
                    hidtotal.Value = FormatNumber(GrandTotal, ADecimal, , , False)

                    ' The labels show the summed CGST and SGST of the lines that are not removed.
                    LBLvalueCGST.Text = FormatNumber(CGST, ADecimal, , , False)
                    LBLvalueSGST.Text = FormatNumber(SGST, ADecimal, , , False)

                    ' Focus returns to the item description in the recreated footer, since
                    ' DataBind replaced the old one.
                    DirectCast(RptPurchaseReturn.Controls(RptPurchaseReturn.Controls.Count - 1).Controls(0).FindControl("txtFooterItemDesc"), HtmlInputText).Focus()

                ' ClearTxt empties every footer field, resets the unit and return type lists, and
                ' hides divDictionary. The grid and the totals stay as posted.
                Case "ClearTxt"
                    ' No bind runs in this branch, so the footer found here is the one that will
                    ' be rendered.
                    Dim ctr As Control = Me.RptPurchaseReturn.Controls(Me.RptPurchaseReturn.Controls.Count - 1).Controls(0)
                    ' Item code and description are cleared together, so AddRow's first check
                    ' refuses an add until a new item is picked.
                    DirectCast(ctr.FindControl("hidFooterItemCode"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFooterItemDesc"), HtmlInputText).Value = String.Empty
                    ' Both the visible and hidden batch and expiry fields are cleared, so the
                    ' batch check fails until a batch is chosen again.
                    DirectCast(ctr.FindControl("txtFooterBatchName"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFooterExpDate"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFooterExpDate"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFooterQty"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFreeQty"), HtmlInputText).Value = String.Empty
                    ' SelectedIndex 0 requires the unit list to hold at least one entry, or the
                    ' assignment throws.
                    DirectCast(ctr.FindControl("cmbFooterUnit"), WebControls.DropDownList).SelectedIndex = 0
                    DirectCast(ctr.FindControl("txtFooterRate"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterprnstval"), HtmlInputHidden).Value = String.Empty
                    ' The visible tax boxes and their hidden pairs are all emptied, so no tax
                    ' split from a previous line carries into the next one.
                    DirectCast(ctr.FindControl("txtFCGSTrate"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFSGSTrate"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFCGSTrate"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFSGSTrate"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFCGSTratio"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFSGSTratio"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFCGSTper"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidFSGSTper"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFooterTaxPer"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFooterTaxAmt"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("txtFooterAmt"), HtmlInputText).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfootersucode"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value = String.Empty
                    ' Clearing the four document and item keys means the next add is matched
                    ' against the grid on freshly chosen keys.
                    DirectCast(ctr.FindControl("hidfooterdoctype"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterdocno"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterdocdt"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooteritcslno"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterprate"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterpurtype"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfootermrptype"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfootermrprate"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooteritnbox"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterstockable"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterbarcode"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfootertxcode"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfooterPQoh"), HtmlInputHidden).Value = String.Empty
                    ' Only the footer serial is cleared here. hdnMode and hdneditmode are not
                    ' reset, so a mode of "E" set by EditRow survives a clear.
                    DirectCast(ctr.FindControl("hidfootitemslno"), HtmlInputHidden).Value = String.Empty
                    DirectCast(ctr.FindControl("hidfootsalper"), HtmlInputHidden).Value = String.Empty
                    ' "O" must be one of the values in DRPretType, or this assignment throws.
                    DirectCast(ctr.FindControl("DRPretType"), DropDownList).SelectedValue = "O"
                    ' Focus returns to the item description for a fresh entry.
                    DirectCast(ctr.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                    ' This client script hides the element with id divDictionary found in the page
                    ' body.
                    _GenFun.RunScript(Me, "$('body').find('#divDictionary').hide();", True)
            End Select
        Catch ex As Exception
            ' Any failure above, including the conversion and list errors noted, stops the command
            ' before the grid is rebound. The user sees only a generic message, and the detail
            ' goes to the log with the method name and request URL.
            _GenFun.RunScript(Me, "ShowError('Error','Something went wrong ');", False)
            ' The method name comes from reflection and is this handler's own name. RawUrl adds
            ' the requested path and query string to the log entry.
            _GenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
