Namespace ASP
    ''' <summary>
    ''' The site's application class, which the precompiled global.asax maps to.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
