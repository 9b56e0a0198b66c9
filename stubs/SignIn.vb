' Stand-in for the larger program's sign-in, which this project does not hold. It checks no
' password: it puts the four session values that the Purchase Return page reads (UserCode,
' UserName, HoCode, StoreCounter) into the session and goes to the page.
Imports System.Web.SessionState

Namespace Stubs

    Public Class SignIn
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            If context.Request.HttpMethod = "POST" Then
                For Each name As String In {"UserCode", "UserName", "HoCode", "StoreCounter"}
                    context.Session(name) = context.Request.Form(name)
                Next
                context.Response.Redirect("~/PharmacyStore/PurchaseReturn.aspx", False)
                Return
            End If
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                "<p>User code <input name=""UserCode"" value=""admin"" /></p><p>User name <input name=""UserName"" value=""Administrator"" /></p>" &
                "<p>Hospital <input name=""HoCode"" value=""H01"" /></p><p>Store <input name=""StoreCounter"" value=""S01"" /></p>" &
                "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
        End Sub

    End Class

End Namespace
