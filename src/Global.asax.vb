Namespace ASP
    ' The site's application class (~/global.asax), registered through bin/global.asax.compiled.
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
