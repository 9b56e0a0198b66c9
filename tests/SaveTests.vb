''' <summary>
''' Saving a return, opening it read-only, and cancelling it.
''' </summary>
Public Class SaveTests

    ''' <summary>
    ''' Opens a page and switches to Expiry return for the given supplier, which has a GST number.
    ''' The post loads that supplier's expired batches into the grid.
    ''' </summary>
    Private Shared Function ExpiredLines(ByVal SuCode As String, ByVal Name As String) As PageClient
        Dim page As New PageClient()
        Dim values = page.Supplier(SuCode, Name, "27PQRSX5678K1Z2")
        values("cmbReturn") = "E"
        page.Post(values, Target:="cmbReturn")
        Return page
    End Function

    <Fact>
    Public Sub SaveStoresTheReturnAndShowsItReadOnly()
        Dim page As New PageClient()
        Dim number As String = page.Value("txtReturnNo")
        Dim serial As String = page.SaveReturn()
        Assert.Contains("Data saved successfully", page.Messages)
        ' The saved serial is ten digits.
        Assert.Matches("^\d{10}$", serial)
        Assert.Equal(number, page.Value("txtReturnNo"))
        ' The line was posted with the description Item IT1, so finding Paracetamol 500 shows the
        ' page rendering the stored return rather than the posted footer.
        Assert.Contains("Paracetamol 500", page.Html)
        ' Once the page is read-only, txtSupplier is no longer among the posted fields.
        Assert.DoesNotContain(page.FormFields(), Function(f) f.Key = "txtSupplier")
        ' The next page gets the next number, zero-padded to six digits: 000041 after 000040.
        Assert.Equal((CInt(number) + 1).ToString("000000"), New PageClient().Value("txtReturnNo"))
    End Sub

    <Fact>
    Public Sub SaveRefusesWithoutSupplierOrLinesOrInAClosedMonth()
        Dim page As New PageClient()
        ' The checks come in order: supplier first, then lines.
        page.Click("btnSave")
        Assert.Equal({"Select a supplier"}, page.Messages)
        page.Post(page.Supplier("SUP1", "Alpha Pharma"), Button:="btnSave")
        Assert.Equal({"No item found"}, page.Messages)
        ' Store S03 has a closed month, so the save is refused and no serial is set.
        Dim closed As New PageClient("H01", "S03")
        closed.SaveReturn()
        Assert.Equal({"Month is closed, return cannot be saved"}, closed.Messages)
        Assert.Equal("", closed.Value("hdnPurslno"))
    End Sub

    <Fact>
    Public Sub SavedReturnOpensReadOnlyByUrlAndByPick()
        Dim saved As New PageClient()
        Dim serial As String = saved.SaveReturn()
        ' The same return is opened by SlNo in the URL and by picking it from the search list.
        ' Both must show 105.00 total and 2.50 CGST from the default line.
        Dim byUrl As New PageClient(Query:="?SlNo=" & serial)
        Dim byPick As New PageClient()
        byPick.Post(New Dictionary(Of String, String) From {{"hidSelPrcSlno", serial}}, Button:="btnGetDetailsOfReturn")
        For Each page In {byUrl, byPick}
            Assert.Equal({serial, saved.Value("txtReturnNo"), "Alpha Pharma", "105.00", "2.50"}, {page.Value("hdnPurslno"), page.Value("txtReturnNo"), page.Value("txtSupplier"), page.Value("txtTotal"), page.Text("LBLvalueCGST")})
            Assert.Contains("Paracetamol 500", page.Html)
            Assert.DoesNotContain(page.FormFields(), Function(f) f.Key = "txtSupplier")
            Assert.False(page.Has("divCancelled"))
        Next
        ' The save button shows for H01/S01 but not for H02/S02 on the same return.
        Assert.True(byPick.Has("btSave"))
        Dim withoutRight As New PageClient("H02", "S02")
        withoutRight.Post(New Dictionary(Of String, String) From {{"hidSelPrcSlno", serial}}, Button:="btnGetDetailsOfReturn")
        Assert.False(withoutRight.Has("btSave"))
    End Sub

    <Fact>
    Public Sub CancelMarksTheReturnCancelled()
        Dim page As New PageClient()
        page.SaveReturn()
        ' Cancelling is a btnView post with a reason, and a second cancel is refused.
        page.Post(New Dictionary(Of String, String) From {{"hidApplogReason", "Wrong supplier"}}, Button:="btnView")
        Assert.Contains("Data deleted successfully", page.Messages)
        Assert.True(page.Has("divCancelled"))
        page.Post(New Dictionary(Of String, String) From {{"hidApplogReason", "Again"}}, Button:="btnView")
        Assert.Equal({"This return is already cancelled"}, page.Messages)
    End Sub

    <Fact>
    Public Sub StockGoesOutOnSaveAndBackOnCancel()
        Dim page As PageClient = ExpiredLines("SUP4", "Delta Drugs")
        Assert.Equal("8.000", page.Value(page.Lines.Single() & "hiditemqty"))
        ' The supplier and line are still in the form, so an empty change list is enough to save.
        page.Post(New Dictionary(Of String, String), Button:="btnSave")
        Assert.Contains("Data saved successfully", page.Messages)
        ' The save takes the stock out, so a new Expiry load finds nothing; after the cancel the
        ' same 8.000 comes back.
        Assert.Equal({"No expired items found"}, ExpiredLines("SUP4", "Delta Drugs").Messages)
        page.Post(New Dictionary(Of String, String) From {{"hidApplogReason", "Sent back"}}, Button:="btnView")
        Dim after As PageClient = ExpiredLines("SUP4", "Delta Drugs")
        Assert.Equal("8.000", after.Value(after.Lines.Single() & "hiditemqty"))
    End Sub

    <Fact>
    Public Sub NumbersAreKeptPerStore()
        ' Return numbers are counted per store. Saving at H02/S02 moves only that store's counter,
        ' and H01/S01's next number stays as before.
        Dim first As String = New PageClient().Value("txtReturnNo")
        Dim page As New PageClient("H02", "S02")
        Dim number As String = page.Value("txtReturnNo")
        page.SaveReturn()
        Assert.Equal(number, page.Value("txtReturnNo"))
        Assert.Equal((CInt(number) + 1).ToString("000000"), New PageClient("H02", "S02").Value("txtReturnNo"))
        Assert.Equal(first, New PageClient().Value("txtReturnNo"))
    End Sub

    <Fact>
    Public Sub RemovedLinesAreNotSaved()
        Dim page As New PageClient()
        page.AddTwoLines()
        Dim values = page.Supplier("SUP1", "Alpha Pharma", "29ABCDE1234F1Z5")
        ' The second line is flagged removed, so only the first line's item is saved and shown.
        values(page.Lines(1) & "hidRemoved") = "1"
        page.Post(values, Button:="btnSave")
        Assert.Contains("Data saved successfully", page.Messages)
        Assert.Contains("Paracetamol 500", page.Html)
        Assert.DoesNotContain("Cough Syrup", page.Html)
    End Sub

    ''' <summary>
    ''' The saved GST amounts: CGST and SGST for a local bill, all as IGST for an inter-state
    ''' bill, none for a supplier without a GST number.
    ''' </summary>
    <Theory>
    <InlineData("29ABCDE1234F1Z5", "", "2.50", "2.50", "2.50", "2.50")>
    <InlineData("29ABCDE1234F1Z5", "on", "5.00", "0.00", "5.00", "0.00")>
    <InlineData("", "", "2.50", "2.50", "0.00", "0.00")>
    Public Sub GstAmountsFollowTheSupplierAndTheBill(ByVal GstTin As String, ByVal InterState As String, ByVal Cgst As String, ByVal Sgst As String, ByVal SavedCgst As String, ByVal SavedSgst As String)
        Dim page As New PageClient()
        ' Sets the line's CGST and SGST amounts from the case, replacing AddLine's even 2.50
        ' split.
        page.AddLine(Changes:=New Dictionary(Of String, String) From {{"hidFCGSTrate", Cgst}, {"hidFSGSTrate", Sgst}})
        Dim values = page.Supplier("SUP1", "Alpha Pharma", GstTin)
        If InterState <> "" Then values("chkGstInterState") = InterState
        page.Post(values, Button:="btnSave")
        ' Reopening by serial shows what was stored. The local case keeps 2.50 each, the
        ' inter-state case 5.00 and 0.00, and without a GST number both are 0.00.
        Dim saved As New PageClient(Query:="?SlNo=" & page.Value("hdnPurslno"))
        Assert.Equal({SavedCgst, SavedSgst}, {saved.Text("LBLvalueCGST"), saved.Text("LBLvalueSGST")})
    End Sub

End Class
