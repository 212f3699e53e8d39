Namespace ASP

    ''' <summary>
    ''' The site's application class, named in Global.asax.
    ''' </summary>
    Public Class global_asax
        Inherits HttpApplication
    End Class
End Namespace
