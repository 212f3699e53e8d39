''' <summary>
''' Helpers shared by the pages: the signed-in check and the site's log file.
''' </summary>
Public Class GenFunction

    ''' <summary>Where a browser without a signed-in user is sent.</summary>
    Private Const SignInUrl As String = "~/Login.aspx"

    ''' <summary>
    ''' Sends a browser whose session holds no signed-in user (Session("UserCode")) to the sign-in
    ''' page, which brings it back to this URL; a signed-in one goes on.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If Convert.ToString(context.Session("UserCode")) = "" Then
            context.Response.Redirect(SignInUrl & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
        End If
    End Sub

    ''' <summary>
    ''' Appends a dated entry with the message, the exception and the two strings to the site's
    ''' log file (setting "LogFile").
    ''' </summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal detail As String)
        Dim path As String = Hosting.HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & source & " " & detail & vbCrLf & Convert.ToString(ex) & vbCrLf)
    End Sub
End Class
