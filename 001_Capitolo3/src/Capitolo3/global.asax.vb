' Registers routes into the global RouteTable via RouteConfig once, when the application starts.
Imports System.Web.Routing

Namespace Capitolo3
Public Class Global_asax
    Inherits System.Web.HttpApplication

    Public Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        RouteConfig.RegisterRoutes(RouteTable.Routes)
    End Sub

End Class
End Namespace
