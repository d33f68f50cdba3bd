' Enables friendly URLs on the given route collection, called once from Application_Start.
Imports System.Web.Routing
Imports Microsoft.AspNet.FriendlyUrls

Namespace Capitolo3
Public NotInheritable Class RouteConfig
    Private Sub New()
    End Sub
    Public Shared Sub RegisterRoutes(routes As RouteCollection)
        routes.EnableFriendlyUrls()
    End Sub
End Class
End Namespace
