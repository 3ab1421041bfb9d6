' Stand-in for the larger program's sign-in, which is not part of this project: it signs the user in
' to the hospital named by ?hocode= (Session("HOCODE")) and sends the user on to the page.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginHandler
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim hoCode As String = context.Request("hocode")
        If String.IsNullOrEmpty(hoCode) Then
            context.Response.Write("<form>Hospital code <input name=""hocode"" /> <button>Sign in</button></form>")
            Return
        End If
        context.Session("HOCODE") = hoCode
        context.Response.Redirect("~/PP/OnlinePaymentSearch.aspx")
    End Sub
End Class
