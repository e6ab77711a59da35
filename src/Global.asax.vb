Namespace ASP
    ''' <summary>The application class of the site; Global.asax names it.</summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
