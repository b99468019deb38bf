Namespace ASP

    ''' <summary>
    ''' The site's application class, as the page's designer file names it.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication

    End Class

End Namespace
