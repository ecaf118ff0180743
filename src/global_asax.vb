Namespace ASP
    ''' <summary>
    ''' Adds nothing to HttpApplication, so every application event keeps its base behaviour.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
