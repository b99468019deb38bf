Namespace ASP

    ''' <summary>
    ''' The site's application class, as the page's designer file names it. It has no Global.asax
    ''' markup file, since Mono would then generate a class of this name of its own.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication

    End Class

End Namespace
