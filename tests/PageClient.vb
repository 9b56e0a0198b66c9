Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The browser's side of the started Purchase Return page: it signs in through the stand-in,
''' keeps the session cookie, and posts the page's form back as a browser does (enabled fields,
''' ticked boxes, selected options, and the button that was clicked).
''' </summary>
Public Class PageClient
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("PAGE_URL"), "http://127.0.0.1:8080/")
    Private ReadOnly Client As HttpClient
    Public Url As String
    Public Html As String
    Public Response As HttpResponseMessage

    Public Sub New(Optional ByVal HoCode As String = "H01", Optional ByVal StoreCounter As String = "S01", Optional ByVal Query As String = "", Optional ByVal SignIn As Boolean = True)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
        If SignIn Then
            Send(BaseUrl & "stubs/SignIn.aspx", New List(Of KeyValuePair(Of String, String)) From {
                Pair("UserCode", "admin"), Pair("UserName", "Administrator"), Pair("HoCode", HoCode), Pair("StoreCounter", StoreCounter)})
        End If
        Url = BaseUrl & "PharmacyStore/PurchaseReturn.aspx" & Query
        Response = Client.GetAsync(Url).Result
        Html = Response.Content.ReadAsStringAsync().Result
    End Sub

    Private Shared Function Pair(ByVal Name As String, ByVal Value As String) As KeyValuePair(Of String, String)
        Return New KeyValuePair(Of String, String)(Name, Value)
    End Function

    Private Sub Send(ByVal Address As String, ByVal Fields As List(Of KeyValuePair(Of String, String)))
        Dim body As String = String.Join("&", Fields.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value)))
        Response = Client.PostAsync(Address, New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")).Result
        Html = Response.Content.ReadAsStringAsync().Result
    End Sub

    Private Shared Function Attributes(ByVal Tag As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As Match In Regex.Matches(Tag, "([\w:-]+)=""([^""]*)""")
            result(m.Groups(1).Value) = HttpUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return result
    End Function

    ''' <summary>
    ''' The fields that a browser posts from the page as it stands.
    ''' </summary>
    Public Function FormFields() As List(Of KeyValuePair(Of String, String))
        Dim fields As New List(Of KeyValuePair(Of String, String))
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>|<select\b([^>]*)>(.*?)</select>|<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            Dim a As Dictionary(Of String, String) = Attributes(If(m.Value.StartsWith("<input"), m.Value, m.Groups(1).Value & m.Groups(3).Value))
            If Not a.ContainsKey("name") OrElse a.ContainsKey("disabled") Then Continue For
            If m.Value.StartsWith("<select") Then
                Dim options = Regex.Matches(m.Groups(2).Value, "<option\b[^>]*>").Cast(Of Match)().Select(Function(o) Attributes(o.Value)).ToList()
                Dim chosen = If(options.FirstOrDefault(Function(o) o.ContainsKey("selected")), options.FirstOrDefault())
                If chosen IsNot Nothing Then fields.Add(Pair(a("name"), chosen("value")))
            ElseIf m.Value.StartsWith("<textarea") Then
                fields.Add(Pair(a("name"), HttpUtility.HtmlDecode(m.Groups(4).Value)))
            Else
                Dim type As String = If(a.ContainsKey("type"), a("type").ToLower(), "text")
                If {"submit", "image", "button", "reset"}.Contains(type) Then Continue For
                If (type = "checkbox" OrElse type = "radio") AndAlso Not a.ContainsKey("checked") Then Continue For
                fields.Add(Pair(a("name"), If(a.ContainsKey("value"), a("value"), If(type = "checkbox", "on", ""))))
            End If
        Next
        Return fields
    End Function

    ''' <summary>
    ''' Posts the form with the given values changed, as a click on the named button or image
    ''' button, or as an AutoPostBack of the named control.
    ''' </summary>
    Public Function Post(ByVal Values As Dictionary(Of String, String), Optional ByVal Button As String = Nothing, Optional ByVal Image As String = Nothing, Optional ByVal Target As String = Nothing) As String
        Dim fields As List(Of KeyValuePair(Of String, String)) = FormFields()
        If Target IsNot Nothing Then Values("__EVENTTARGET") = Target
        For Each change In Values
            Dim i As Integer = fields.FindIndex(Function(f) f.Key = change.Key)
            If i >= 0 Then fields(i) = change Else fields.Add(change)
        Next
        If Button IsNot Nothing Then fields.Add(Pair(Button, ""))
        If Image IsNot Nothing Then fields.AddRange({Pair(Image & ".x", "4"), Pair(Image & ".y", "4")})
        Send(Url, fields)
        Return Html
    End Function

    Public Function Click(ByVal Button As String) As String
        Return Post(New Dictionary(Of String, String), Button)
    End Function

    ''' <summary>
    ''' Calls a page method with a JSON body, as the page's script does, and answers the body.
    ''' </summary>
    Public Function CallMethod(ByVal Method As String, ByVal Json As String) As String
        Response = Client.PostAsync(BaseUrl & "PharmacyStore/PurchaseReturn.aspx/" & Method, New StringContent(Json, Encoding.UTF8, "application/json")).Result
        Return Response.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>
    ''' The value of the input with the given name; Nothing when the page has no such input.
    ''' </summary>
    Public Function Value(ByVal Name As String) As String
        Dim m As Match = Regex.Match(Html, "<input\b[^>]*\bname=""" & Regex.Escape(Name) & """[^>]*>")
        If Not m.Success Then Return Nothing
        Dim a As Dictionary(Of String, String) = Attributes(m.Value)
        Return If(a.ContainsKey("value"), a("value"), "")
    End Function

    Public Function Text(ByVal Id As String) As String
        Return HttpUtility.HtmlDecode(Regex.Match(Html, "id=""" & Id & """[^>]*>([^<]*)<").Groups(1).Value).Trim()
    End Function

    Public Function Has(ByVal Id As String) As Boolean
        Return Html.Contains("id=""" & Id & """")
    End Function

    ''' <summary>
    ''' The messages of the ShowError calls the page sent back.
    ''' </summary>
    Public ReadOnly Property Messages As List(Of String)
        Get
            Return Regex.Matches(Html, "ShowError\('\w+',\s*'([^']*)'\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value.Trim()).ToList()
        End Get
    End Property

    ''' <summary>
    ''' The name prefix of each line of the entry grid, and of its footer.
    ''' </summary>
    Public ReadOnly Property Lines As List(Of String)
        Get
            Return Regex.Matches(Html, "name=""(RptPurchaseReturn\$ctl\d+\$)hiditemitcode""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
        End Get
    End Property

    Public ReadOnly Property Footer As String
        Get
            Return Regex.Match(Html, "name=""(RptPurchaseReturn\$ctl\d+\$)txtFooterItemDesc""").Groups(1).Value
        End Get
    End Property

    ''' <summary>
    ''' Fills the footer as the page's item and batch lists do for the chosen batch, and clicks
    ''' its Add button.
    ''' </summary>
    Public Function AddLine(Optional ByVal Item As String = "IT1", Optional ByVal Batch As String = "B1", Optional ByVal Qty As String = "10", Optional ByVal Free As String = "0",
                            Optional ByVal Rate As String = "10.00", Optional ByVal TaxAmt As String = "5.00", Optional ByVal DocType As String = "P", Optional ByVal DocNo As String = "PU0001",
                            Optional ByVal DocSlno As String = "1", Optional ByVal Changes As Dictionary(Of String, String) = Nothing) As String
        Dim f As String = Footer
        Dim half As String = (Val(TaxAmt) / 2).ToString("0.00")
        Dim values As New Dictionary(Of String, String) From {
            {"hidFooterItemCode", Item}, {"txtFooterItemDesc", "Item " & Item}, {"txtFooterBatchName", Batch}, {"hidFooterBatchCode", Batch}, {"hidFooterExpDate", "31/12/2030"},
            {"txtFooterQty", Qty}, {"txtFreeQty", Free}, {"txtFooterRate", Rate}, {"txtFooterTaxPer", "GST 5%"}, {"hidftaxper", "5"}, {"hidffreeQtyTax", "N"}, {"txtFooterTaxAmt", TaxAmt},
            {"txtFooterAmt", (Val(Qty) * Val(Rate) + Val(TaxAmt)).ToString("0.00")}, {"hidFCGSTrate", half}, {"hidFSGSTrate", half}, {"hidFCGSTper", "2.5"}, {"hidFSGSTper", "2.5"},
            {"hidFCGSTratio", "50"}, {"hidFSGSTratio", "50"}, {"hidfootersucode", "SUP1"}, {"hidfooterbatchqty", "200"}, {"hidfooterdoctype", DocType},
            {"hidfooterdocno", DocNo}, {"hidfooterdocdt", "01/12/2026"}, {"hidfooteritcslno", DocSlno}, {"hidfooterprate", Rate}, {"hidfooterprnstval", "0"},
            {"hidfooterpurtype", "N"}, {"hidfootermrptype", "M"}, {"hidfootermrprate", "15.00"}, {"hidfooteritnstrip", "1"}, {"hidfooteritnbox", "1"},
            {"hidfootertxcode", "T5"}, {"hidfooterorigmrp", "15.00"}, {"hidfooterbarcode", ""}, {"hidfooterPQoh", "200"}, {"hidfooterstockable", "Y"},
            {"hidfooterbatchrqd", "Y"}, {"hidfootsalper", "0"}, {"DRPretType", "O"}}
        If Changes IsNot Nothing Then
            For Each change In Changes
                values(change.Key) = change.Value
            Next
        End If
        Return Post(values.ToDictionary(Function(v) f & v.Key, Function(v) v.Value), Image:=f & "imgAdd")
    End Function

    ''' <summary>
    ''' The option a browser posts for the named list.
    ''' </summary>
    Public Function Selected(ByVal Name As String) As String
        Return FormFields().First(Function(f) f.Key = Name).Value
    End Function

    ''' <summary>
    ''' Adds a line of IT1 and saves the return for the supplier; answers the new serial.
    ''' </summary>
    Public Function SaveReturn(Optional ByVal Code As String = "SUP1", Optional ByVal Name As String = "Alpha Pharma", Optional ByVal GstTin As String = "29ABCDE1234F1Z5") As String
        AddLine()
        Post(Supplier(Code, Name, GstTin), Button:="btnSave")
        Return Value("hdnPurslno")
    End Function

    ''' <summary>
    ''' Adds 10 of IT1 at 10.00 (tax 5.00) and 2 of IT3 at 40.00 (tax 4.00).
    ''' </summary>
    Public Sub AddTwoLines()
        AddLine()
        AddLine(Item:="IT3", Batch:="B3", Qty:="2", Rate:="40.00", TaxAmt:="4.00", DocSlno:="2")
    End Sub

    Public Function Supplier(ByVal Code As String, ByVal Name As String, Optional ByVal GstTin As String = "") As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"hidSupplier", Code}, {"txtSupplier", Name}, {"hidSupplierGSTtin", GstTin}}
    End Function

End Class
