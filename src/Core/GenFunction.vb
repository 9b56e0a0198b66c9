Imports System.Globalization
Imports System.IO
Imports System.Configuration

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Helpers the pages share: the session check, client script, dates and the log file.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request without a signed-in user to the sign-in page named by the SignInUrl
        ''' setting.
        ''' </summary>
        Public Sub CheckSession()
            Dim ctx As HttpContext = HttpContext.Current
            If ctx.Session Is Nothing OrElse Len(Trim(ctx.Session("UserCode") & "")) = 0 Then
                ctx.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl"), True)
            End If
        End Sub

        ''' <summary>
        ''' Registers the script through the ScriptManager, so it reaches the browser on full
        ''' postbacks and on UpdatePanel postbacks alike. With OnReady the script waits for the
        ''' document to be ready.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal OnReady As Boolean = False)
            If OnReady Then script = "$(function () {" & script & "});"
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        Public Function GetDateString(ByVal _Date As Date, ByVal Format As String) As String
            Return _Date.ToString(Format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Reads text in exactly the given format into _Date; False when the text is no such date.
        ''' </summary>
        Public Function ConvertToDate(ByVal Text As String, ByRef _Date As Date, ByVal Format As String) As Boolean
            Return Date.TryParseExact(Trim(Text & ""), Format, CultureInfo.InvariantCulture, DateTimeStyles.None, _Date)
        End Function

        ''' <summary>
        ''' Appends the message and the exception to the day's log file in the LogFolder setting.
        ''' </summary>
        Public Sub AddToLogFile(ByVal Message As String, ByVal ex As Exception, Optional ByVal ModuleName As String = "", Optional ByVal UserName As String = "")
            Dim folder As String = ConfigurationManager.AppSettings("LogFolder")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "Log_" & Date.Now.ToString("yyyyMMdd") & ".txt"),
                Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & ModuleName & " " & UserName & " " & Message & vbCrLf & If(ex Is Nothing, "", ex.ToString() & vbCrLf))
        End Sub

    End Class

End Namespace
