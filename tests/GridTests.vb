''' <summary>
''' The entry grid: adding, editing, deleting and clearing lines, Expiry returns, New and
''' clearing the grid.
''' </summary>
Public Class GridTests

    ''' <summary>
    ''' Builds a field map from alternating name and value arguments, so it needs an even count; a
    ''' name given twice keeps its later value.
    ''' </summary>
    Private Shared Function Values(ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            result(pairs(i)) = pairs(i + 1)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Compares the header totals, which are inputs, and the CGST and SGST split, which is label
    ''' text, all as formatted strings.
    ''' </summary>
    Private Shared Sub AssertTotals(ByVal page As PageClient, ByVal Amount As String, ByVal Tax As String, ByVal Total As String, ByVal Cgst As String, ByVal Sgst As String)
        Assert.Equal({Amount, Tax, Total}, {page.Value("txtAmount"), page.Value("txtTax"), page.Value("txtTotal")})
        Assert.Equal({Cgst, Sgst}, {page.Text("LBLvalueCGST"), page.Text("LBLvalueSGST")})
    End Sub

    <Fact>
    Public Sub AddRowAddsTheLineAndItsTotals()
        Dim page As New PageClient()
        ' The default line is 10 at 10.00 with tax 5.00. That gives amount 100.00 and total
        ' 105.00, and the 5.00 tax splits evenly into 2.50 CGST and 2.50 SGST.
        page.AddLine()
        Assert.Empty(page.Messages)
        Assert.Equal("IT1", page.Value(page.Lines(0) & "hiditemitcode"))
        AssertTotals(page, "100.00", "5.00", "105.00", "2.50", "2.50")
        ' The hidden totals must match the shown ones, since later posts carry them back.
        Assert.Equal({"100.00", "5.00", "105.00"}, {page.Value("hidamount"), page.Value("hidtax"), page.Value("hidtotal")})
        ' A second line of 2 at 40.00 with tax 4.00 adds 80.00 and 4.00. The totals become 180.00,
        ' 9.00 and 189.00, with 4.50 on each side of the split.
        page.AddLine(Item:="IT3", Batch:="B3", Qty:="2", Rate:="40.00", TaxAmt:="4.00", DocSlno:="2")
        Assert.Equal(2, page.Lines.Count)
        AssertTotals(page, "180.00", "9.00", "189.00", "4.50", "4.50")
    End Sub

    <Fact>
    Public Sub AddRowRefusesIncompleteAndRepeatedLines()
        Dim page As New PageClient()
        ' Keys here are bare footer field names, and AddLine adds the footer prefix. Each case
        ' blanks or zeroes one field of an otherwise valid line and is keyed by the single message
        ' the page should show.
        Dim cases As New Dictionary(Of String, Dictionary(Of String, String)) From {
            {"Item name cannot be empty", Values("hidFooterItemCode", "")},
            {"Select batch", Values("hidFooterBatchCode", "")},
            {"Quantity must be greater than 0", Values("txtFooterQty", "0", "txtFreeQty", "")},
            {"Rate cannot be empty", Values("txtFooterRate", "")},
            {"Rate must be greater than zero", Values("txtFooterRate", "0")}}
        For Each refused In cases
            page.AddLine(Changes:=refused.Value)
            Assert.Equal({refused.Key}, page.Messages)
            Assert.Empty(page.Lines)
        Next
        ' A zero quantity is accepted when a free quantity is given.
        page.AddLine(Qty:="0", Free:="5")
        Assert.Empty(page.Messages)
        ' Adding the same item, batch and document serial again is refused, and the grid keeps its
        ' one line.
        page.AddLine()
        Assert.Equal({"Batch already added"}, page.Messages)
        Assert.Single(page.Lines)
    End Sub

    <Fact>
    Public Sub GrnCheckLimitsQuantityAndFreeQuantity()
        ' The QtyCheck=Y query turns on the quantity limits; a page opened without it accepts 500.
        Dim page As New PageClient(Query:="?QtyCheck=Y")
        ' A quantity of 111 is refused. 110 passes the quantity check and is refused only for its
        ' free quantity of 11, and free 10 is accepted.
        page.AddLine(Qty:="111")
        Assert.Equal({"Item Qty cannot be Greater than 100.000"}, page.Messages)
        page.AddLine(Qty:="110", Free:="11")
        Assert.Equal({"Item Free Qty cannot be Greater than 10.000"}, page.Messages)
        Assert.Empty(page.Lines)
        page.AddLine(Qty:="110", Free:="10")
        Assert.Empty(page.Messages)
        ' This line has document type O and serial 9. The test expects it to escape the limit and
        ' not to count as a repeat of the first B1 line.
        page.AddLine(Qty:="500", DocType:="O", DocSlno:="9")
        Assert.Empty(page.Messages)
        Assert.Equal(2, page.Lines.Count)
        Dim unchecked As New PageClient()
        unchecked.AddLine(Qty:="500")
        Assert.Empty(unchecked.Messages)
    End Sub

    <Fact>
    Public Sub EditRowChangesTheLineInPlace()
        Dim page As New PageClient()
        page.AddTwoLines()
        ' An image button click is posted as its name with .x and .y coordinates. This click, on
        ' the first line, loads that line into the footer and sets hdnMode to E.
        page.Post(New Dictionary(Of String, String), Image:=page.Lines(0) & "ImageButton1")
        Dim f As String = page.Footer
        Assert.Equal({"IT1", "10", "1", "E"}, {page.Value(f & "hidFooterItemCode"), page.Value(f & "txtFooterQty"), page.Value(f & "hidfootitemslno"), page.Value("hdnMode")})
        Assert.Equal({"GST 5%", "N"}, {page.Value(f & "txtFooterTaxPer"), page.Value(f & "hidffreeQtyTax")})
        ' Only the changed fields are sent, because Post starts from the form as rendered, which
        ' already holds the loaded line. In edit mode Add replaces the line: 20 at 10.00 gives
        ' 200.00, and the other line's 80.00 makes 280.00; tax 10.00 plus 4.00 makes 14.00, split
        ' 7.00 each.
        page.Post(Values(f & "txtFooterQty", "20", f & "txtFooterTaxAmt", "10.00", f & "hidFCGSTrate", "5.00", f & "hidFSGSTrate", "5.00"), Image:=f & "imgAdd")
        Assert.Equal(2, page.Lines.Count)
        Assert.Equal("20", page.Value(page.Lines(0) & "hiditemqty"))
        AssertTotals(page, "280.00", "14.00", "294.00", "7.00", "7.00")
    End Sub

    <Fact>
    Public Sub DeleteRowRemovesTheLineAndItsTotals()
        Dim page As New PageClient()
        page.AddTwoLines()
        ' Deleting the second line takes its 80.00 and 4.00 back out of the totals.
        page.Post(New Dictionary(Of String, String), Image:=page.Lines(1) & "imgDelete")
        Assert.Single(page.Lines)
        Assert.Equal("IT1", page.Value(page.Lines(0) & "hiditemitcode"))
        AssertTotals(page, "100.00", "5.00", "105.00", "2.50", "2.50")
        ' Editing the remaining line after a delete must still restore the footer's tax text and
        ' free-quantity tax flag.
        page.Post(New Dictionary(Of String, String), Image:=page.Lines(0) & "ImageButton1")
        Assert.Equal({"GST 5%", "N"}, {page.Value(page.Footer & "txtFooterTaxPer"), page.Value(page.Footer & "hidffreeQtyTax")})
    End Sub

    ''' <summary>
    ''' A saved line that is deleted stays in the grid flagged removed; the other saved lines stay
    ''' as they were, and the totals of a later add leave the removed line out.
    ''' </summary>
    <Fact>
    Public Sub DeletedSavedLineStaysRemovedAndOutOfTheTotals()
        Dim page As New PageClient()
        page.AddTwoLines()
        Dim lines As List(Of String) = page.Lines
        ' Both lines are marked saved before the second is deleted.
        page.Post(Values(lines(0) & "hidSaved", "1", lines(1) & "hidSaved", "1"), Image:=lines(1) & "imgDelete")
        Assert.Equal("IT1", page.Value(page.Lines.Single() & "hiditemitcode"))
        AssertTotals(page, "100.00", "5.00", "105.00", "2.50", "2.50")
        ' The new line is 1 at 20.00 with tax 2.00 and counts with the kept line only. That gives
        ' 120.00, tax 7.00, total 127.00, split 3.50 each.
        page.AddLine(Item:="IT2", Batch:="B2", Qty:="1", Rate:="20.00", TaxAmt:="2.00", DocSlno:="3")
        Assert.Equal(2, page.Lines.Count)
        AssertTotals(page, "120.00", "7.00", "127.00", "3.50", "3.50")
    End Sub

    <Fact>
    Public Sub ClearTxtEmptiesTheFooter()
        Dim page As New PageClient()
        Dim f As String = page.Footer
        ' The clear button is clicked with a filled footer and return type D.
        page.Post(Values(f & "txtFooterItemDesc", "Paracetamol", f & "hidFooterItemCode", "IT1", f & "txtFooterQty", "5", f & "DRPretType", "D"), Image:=f & "imgbtnclear")
        Assert.Equal({"", "", ""}, {page.Value(f & "txtFooterItemDesc"), page.Value(f & "hidFooterItemCode"), page.Value(f & "txtFooterQty")})
        ' The return type goes back to O, not to the posted D.
        Assert.Equal("O", page.Selected(f & "DRPretType"))
    End Sub

    <Fact>
    Public Sub ExpiryReturnLoadsTheSuppliersExpiredBatches()
        Dim page As New PageClient()
        ' Choosing E posts back as the list's AutoPostBack. With no supplier the page refuses and
        ' sets the list back to M.
        page.Post(Values("cmbReturn", "E"), Target:="cmbReturn")
        Assert.Equal({"Select a supplier"}, page.Messages)
        Assert.Equal("M", page.Selected("cmbReturn"))
        Dim withSupplier = page.Supplier("SUP2", "Beta Meds", "33ABCDE1234F1Z5")
        withSupplier("cmbReturn") = "E"
        page.Post(withSupplier, Target:="cmbReturn")
        Assert.Empty(page.Messages)
        Dim line As String = page.Lines.Single()
        ' SUP2 has one expired batch: 15.000 of IT2, batch B2, with CGST at 6 per cent coming to
        ' 18.00.
        Assert.Equal({"IT2", "B2", "15.000", "6", "18.00"}, {page.Value(line & "hiditemitcode"), page.Value(line & "hiditembatchno"), page.Value(line & "hiditemqty"), page.Value(line & "hidCGSTper"), page.Value(line & "hidCGSTrate")})
        ' On 300.00, CGST 18.00 plus SGST 18.00 makes 36.00 tax, so the total is 336.00.
        AssertTotals(page, "300.00", "36.00", "336.00", "18.00", "18.00")
        Dim none As New PageClient()
        Dim noneExpired = none.Supplier("SUP1", "Alpha Pharma")
        noneExpired("cmbReturn") = "E"
        ' A supplier with no expired batches gets a message, the list back at M and an empty grid.
        none.Post(noneExpired, Target:="cmbReturn")
        Assert.Equal({"No expired items found"}, none.Messages)
        Assert.Equal("M", none.Selected("cmbReturn"))
        Assert.Empty(none.Lines)
    End Sub

    ''' <summary>
    ''' The CGST/SGST split of an Expiry line: none without the GST setting, none for a supplier
    ''' without a GST number, all in CGST for an inter-state bill.
    ''' </summary>
    <Theory>
    <InlineData("H02", "S02", "33ABCDE1234F1Z5", "", "0.00", "0.00")>
    <InlineData("H01", "S01", "", "", "0.00", "0.00")>
    <InlineData("H01", "S01", "33ABCDE1234F1Z5", "on", "36.00", "0.00")>
    Public Sub ExpirySplitFollowsTheGstSettingSupplierAndBill(ByVal HoCode As String, ByVal Store As String, ByVal GstTin As String, ByVal InterState As String, ByVal Cgst As String, ByVal Sgst As String)
        Dim page As New PageClient(HoCode, Store)
        Dim values = page.Supplier("SUP2", "Beta Meds", GstTin)
        values("cmbReturn") = "E"
        ' The box is added only when ticked, because FormFields leaves unticked check boxes out as
        ' a browser does.
        If InterState <> "" Then values("chkGstInterState") = InterState
        page.Post(values, Target:="cmbReturn")
        Dim line As String = page.Lines.Single()
        Assert.Equal({Cgst, Sgst}, {page.Value(line & "hidCGSTrate"), page.Value(line & "hidSGSTrate")})
    End Sub

    <Fact>
    Public Sub NewAndClearGridEmptyTheForm()
        Dim page As New PageClient()
        page.AddLine()
        ' Clearing the grid also zeroes the split labels.
        page.Click("btnClearRepeater")
        Assert.Empty(page.Lines)
        Assert.Equal("0.00", page.Text("LBLvalueCGST"))
        page.AddLine()
        Dim values = page.Supplier("SUP1", "Alpha Pharma")
        values("txtBillNo") = "INV-100"
        page.Post(values, Button:="btnNew")
        Assert.Empty(page.Lines)
        Assert.Equal({"", "", "0.00", "0.00", "M"}, {page.Value("txtSupplier"), page.Value("txtBillNo"), page.Value("txtAmount"), page.Value("txtTotal"), page.Selected("cmbReturn")})
        ' New does not use up a return number: the page shows the same number a fresh page gets.
        Assert.Equal(New PageClient().Value("txtReturnNo"), page.Value("txtReturnNo"))
    End Sub

End Class
