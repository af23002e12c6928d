' STAND-IN: the hospital system's sign-in is not part of this code. This plain stand-in, served by the
' same application at ~/Login.aspx so that it shares the session, asks for a user code, puts it in
' Session("UserCode") and returns to the page that sent the user here. It checks no password.
Public Class SignInStub
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim sReturnUrl As String = context.Request.QueryString("ReturnUrl")
        If sReturnUrl = "" Then sReturnUrl = "~/Insurance/ExtendPreApproval.aspx"
        Dim sUserCode As String = context.Request.Form("UserCode")
        If context.Request.HttpMethod = "POST" AndAlso sUserCode <> "" Then
            context.Session("UserCode") = sUserCode.Trim
            context.Response.Redirect(sReturnUrl)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
            "<h3>Sign in</h3><form method=""post"">User code <input type=""text"" name=""UserCode"" autofocus /> " &
            "<input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub

End Class
