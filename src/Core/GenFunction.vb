Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    Public Class GenFunction

        ' A request with no signed-in user goes to the sign-in page.
        Public Sub CheckSession()
            ' HttpContext.Current exists only while a request is being served, so this must be
            ' called from within one.
            Dim ctx As HttpContext = HttpContext.Current
            ' A missing session and an empty UserCode both count as not signed in;
            ' Convert.ToString turns a missing key into an empty string.
            If ctx.Session Is Nothing OrElse Convert.ToString(ctx.Session("UserCode")) = "" Then
                ' The one-argument Redirect ends the response, so nothing after CheckSession runs
                ' for such a request.
                ctx.Response.Redirect("~/Login.aspx")
            End If
        End Sub

        Public Function GetDateString(ByVal dt As Date, ByVal format As String) As String
            Return dt.ToString(format, System.Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTag As Boolean)
            If addScriptTag Then
                ' The jQuery ready handler holds the script until the DOM is built, so the page
                ' must load jQuery.
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ' A fresh Guid key keeps every block distinct, so several scripts registered in one
            ' postback all run instead of the later ones being skipped.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal moduleName As String, ByVal userName As String)
            Dim path As String = HttpRuntime.AppDomainAppPath & "App_Data/error.log"
            ' Each entry is a timestamp and the message, with the exception's ToString on the next
            ' line; a Nothing exception gives an empty line.
            IO.File.AppendAllText(path, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbLf & Convert.ToString(ex) & vbLf)
        End Sub

        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            ' The text is trimmed, then must match the format exactly under InvariantCulture; with
            ' "dd/MM/yyyy", "31/13/2026" fails and the function returns False.
            Return Date.TryParseExact(Trim(text), format, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, result)
        End Function

    End Class

End Namespace
