Namespace ASP
    ''' <summary>
    ''' The site's application class: bin/global.asax.compiled names it for ~/global.asax.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
