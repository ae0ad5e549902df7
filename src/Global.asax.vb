Namespace ASP

    ''' <summary>
    ''' The site's application class. Global.asax inherits it, so Context.ApplicationInstance casts
    ''' to it (the page's ApplicationInstance property).
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class

End Namespace
