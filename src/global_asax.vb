Namespace ASP

    ' The application class that add.aspx's designer file types ApplicationInstance as.
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class

End Namespace
