Namespace ASP

    ''' <summary>
    ''' The site's application class. bin/global.asax.compiled maps ~/global.asax to it, so the
    ''' host runs every request of the site in an instance of this class.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits Global.System.Web.HttpApplication
    End Class

End Namespace
