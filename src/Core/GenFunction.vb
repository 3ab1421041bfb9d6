Imports System.Globalization
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction

        ' A request with no hospital code in the session goes to the sign-in, and ends here.
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Convert.ToString(context.Session("HOCODE")) = "" Then
                context.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        ' ScriptManager runs the script on every load and after each partial postback; the script
        ' is its own key, so each script is registered once.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal hasScriptTags As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, Not hasScriptTags)
        End Sub

        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

    End Class
End Namespace
