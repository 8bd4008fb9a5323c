Namespace ASP

    ' The application class, as the page compiler generates it from an empty global.asax.
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class

End Namespace
