Namespace ASP

    ''' <summary>
    ''' The application class that the precompiler makes from Global.asax. The site has no
    ''' application events, so it adds nothing to HttpApplication.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class

End Namespace
