Imports System.Web

Namespace ASP

    ''' <summary>
    ''' The application class of the site, named by the page's ApplicationInstance property.
    ''' </summary>
    Public Class global_asax
        Inherits HttpApplication
    End Class

End Namespace
