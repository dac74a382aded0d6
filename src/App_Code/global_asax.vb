Imports System.Web

Namespace ASP
    ''' <summary>The application class that the page's ApplicationInstance property is typed with.</summary>
    Public Class global_asax
        Inherits HttpApplication
    End Class
End Namespace
