' STAND-IN for the hospital system's sign-in, which is not part of this project and is not rebuilt.
' A plain form at ~/Login.aspx: it stores the user code and hospital code that are typed in as
' Session("UserCode") and Session("HoCode") and sends the browser back to ReturnUrl. No password.
Public Class SignInStandIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request.QueryString("ReturnUrl"), "/OP/VisitReOpen.aspx")
        If context.Request.HttpMethod = "POST" AndAlso context.Request.Form("UserCode") <> "" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect(returnUrl)
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                               "<label>User code <input name=""UserCode"" autofocus /></label> " &
                               "<label>Hospital code <input name=""HoCode"" /></label> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
