Imports System.Globalization
Imports System.Web.Script.Serialization

''' <summary>
''' Searching returns, the supplier's purchase bills, and the two page methods.
''' </summary>
Public Class SearchTests

    ''' <summary>
    ''' Opens a page, sets a supplier without a GST number and an optional bill number, and clicks
    ''' the load-bill image button.
    ''' </summary>
    Private Shared Function LoadBills(ByVal Code As String, ByVal Name As String, Optional ByVal BillNo As String = "") As PageClient
        Dim page As New PageClient()
        Dim values = page.Supplier(Code, Name)
        values("txtBillNo") = BillNo
        page.Post(values, Image:="btnImgLoadBill")
        Return page
    End Function

    ''' <summary>
    ''' Reads the bill numbers from the hidden fields of the bill list's rows.
    ''' </summary>
    Private Shared Function Bills(ByVal page As PageClient) As List(Of String)
        Return System.Text.RegularExpressions.Regex.Matches(page.Html, "name=""rptBills\$ctl\d+\$HidbillNo""[^>]*value=""([^""]*)""").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    <Fact>
    Public Sub FetchListsReturnsByDateNumberAndSupplier()
        Dim saved As New PageClient()
        Dim serial As String = saved.SaveReturn()
        Dim number As String = saved.Value("txtReturnNo")
        Dim page As New PageClient()
        page.Click("btnFetch")
        ' The listing writes each serial with a leading space inside data-prcslno.
        Assert.Contains("data-prcslno=' " & serial & "'", page.Html)
        ' The return number is entered without leading zeros and comes back padded, and exactly
        ' one row matches.
        page.Post(New Dictionary(Of String, String) From {{"txtRetNo", CInt(number).ToString()}}, Button:="btnFetch")
        Assert.Equal(number, page.Value("txtRetNo"))
        Assert.Single(System.Text.RegularExpressions.Regex.Matches(page.Html, "data-prcslno="))
        Assert.Contains("Alpha Pharma", page.Html)
        Assert.Contains("Credit", page.Html)
        Assert.DoesNotContain("lblCancelStatus", page.Html)
        ' A supplier name with its code finds nothing of this return.
        page.Post(New Dictionary(Of String, String) From {{"txtSupplierSearch", "Beta Meds"}, {"hidSupplierCodeSearch", "SUP2"}}, Button:="btnFetch")
        Assert.DoesNotContain("data-prcslno", page.Html)
        ' With the name box empty the hidden supplier code is not applied, so the return is listed
        ' again.
        page.Post(New Dictionary(Of String, String) From {{"txtSupplierSearch", ""}, {"hidSupplierCodeSearch", "SUP2"}}, Button:="btnFetch")
        Assert.Contains(serial, page.Html)
        ' Once the return is cancelled, the listing marks it with a cancel status.
        saved.Post(New Dictionary(Of String, String) From {{"hidApplogReason", "Wrong supplier"}}, Button:="btnView")
        page.Click("btnFetch")
        Assert.Contains("lblCancelStatus", page.Html)
    End Sub

    <Fact>
    Public Sub FetchWarnsOnADateRangeOutOfOrderOrAhead()
        Dim page As New PageClient()
        Dim tomorrow As String = Date.Now.AddDays(1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        ' A range from tomorrow to today is out of order, and today to tomorrow runs past the
        ' current date.
        page.Post(New Dictionary(Of String, String) From {{"txtFromDate", tomorrow}, {"txtToDate", OpenTests.Today}}, Button:="btnFetch")
        Assert.Equal({"To date should be greater than or equal to from date"}, page.Messages)
        page.Post(New Dictionary(Of String, String) From {{"txtFromDate", OpenTests.Today}, {"txtToDate", tomorrow}}, Button:="btnFetch")
        Assert.Equal({"To date should be less than or equal to current date"}, page.Messages)
    End Sub

    <Fact>
    Public Sub LoadBillListsTheSuppliersBillsByDatesOrNumber()
        Dim page As New PageClient()
        ' Loading bills without a supplier is refused.
        page.Post(New Dictionary(Of String, String), Image:="btnImgLoadBill")
        Assert.Equal({"Select any supplier"}, page.Messages)
        ' Without a bill number the supplier's bills are listed by date and only INV-100 is found;
        ' giving INV-200 finds that bill instead.
        Dim byDates As PageClient = LoadBills("SUP1", "Alpha Pharma")
        Assert.Equal({"INV-100"}, Bills(byDates))
        Assert.True(byDates.Has("DivPopUpPendingBill"))
        Assert.Equal("Purchased Bill Details of Alpha Pharma", byDates.Text("LBLbillDivTitle"))
        Assert.Equal({"INV-200"}, Bills(LoadBills("SUP1", "Alpha Pharma", "INV-200")))
        Assert.Equal({"No bill found"}, LoadBills("SUP2", "Beta Meds").Messages)
    End Sub

    <Fact>
    Public Sub PickABillOrCloseTheDialog()
        Dim page As PageClient = LoadBills("SUP1", "Alpha Pharma")
        page.Click("btnOk")
        Assert.Equal({"Select any bill"}, page.Messages)
        ' Ticking the first row and pressing OK fills the bill number, a bill date ten days back
        ' and the purchase serial, and closes the dialog.
        page.Post(New Dictionary(Of String, String) From {{"rptBills$ctl01$chkAddBillNo", "on"}}, Button:="btnOk")
        Assert.Equal({"INV-100", Date.Now.AddDays(-10).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), "0000000001"}, {page.Value("txtBillNo"), page.Value("txtBillDate"), page.Value("hidPucSlno")})
        Assert.False(page.Has("DivPopUpPendingBill"))
        Dim closed As PageClient = LoadBills("SUP1", "Alpha Pharma")
        closed.Click("btnBillDetailsDilogClose")
        Assert.False(closed.Has("DivPopUpPendingBill"))
    End Sub

    ''' <summary>
    ''' A page method answers JSON with its result under the d key, as ASP.NET page methods do.
    ''' </summary>
    Private Shared Function Answer(ByVal page As PageClient, ByVal Method As String, ByVal Json As String) As Object
        Return New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(page.CallMethod(Method, Json))("d")
    End Function

    <Fact>
    Public Sub SupplierListAnswersTheSuppliersOfTheBatch()
        Dim page As New PageClient()
        Dim table As String = Answer(page, "SupplierList", "{""ItemCode"":""IT1"",""BatchName"":""B9""}")
        ' The supplier name is HTML-encoded in the table cell.
        Assert.Contains("<tr><td>Gamma &lt;&amp;&gt; Labs</td></tr>", table)
        Assert.Contains("<tr><td>No Data Found</td></tr>", Answer(page, "SupplierList", "{""ItemCode"":""IT1"",""BatchName"":""NONE""}"))
    End Sub

    <Fact>
    Public Sub CheckMonthlyProcessExistsAnswersClosedOpenOrInvalid()
        Dim page As New PageClient()
        ' A date two months back falls in a closed month and answers 1, today answers 0, and an
        ' impossible date such as 31/02 answers 2.
        Dim closed As String = Date.Now.AddMonths(-2).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Assert.Equal(1, Answer(page, "CheckMonthlyProcessexists", "{""paramData"":""" & closed & """}"))
        Assert.Equal(0, Answer(page, "CheckMonthlyProcessexists", "{""paramData"":""" & OpenTests.Today & """}"))
        Assert.Equal(2, Answer(page, "CheckMonthlyProcessexists", "{""paramData"":""31/02/2026""}"))
    End Sub

End Class
