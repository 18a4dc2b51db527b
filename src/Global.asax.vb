Namespace ASP
    ''' <summary>The site's application class, as the pages name it. The site ships no Global.asax: its events are not used.</summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
