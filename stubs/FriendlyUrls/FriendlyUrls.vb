' Stand-in for the Microsoft.AspNet.FriendlyUrls package, which no registry here serves. It holds
' only what Capitolo3 calls: EnableFriendlyUrls serves /name from ~/name.aspx when that file
' exists, and the visitor's mobile or desktop view, which the ViewSwitcher sets, picks the master.
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Web.Compilation
Imports System.Web.Routing
Imports System.Web.UI

Namespace Microsoft.AspNet.FriendlyUrls
    Public Module RouteCollectionExtensions
        <Extension()>
        Public Sub EnableFriendlyUrls(routes As RouteCollection)
            routes.Add(New FriendlyUrlRoute())
        End Sub
    End Module

    Public Module FriendlyUrlViews
        Private Const ViewCookie As String = "FriendlyUrls.View"

        ''' <summary>
        ''' The visitor's own choice wins; without one, a mobile browser gets the mobile view.
        ''' </summary>
        Public Function IsMobileView(context As HttpContextBase) As Boolean
            Dim choice = context.Request.Cookies(ViewCookie)
            If choice Is Nothing Then Return context.Request.Browser.IsMobileDevice
            Return choice.Value = "Mobile"
        End Function

        Public Sub SetMobileView(context As HttpContextBase, mobile As Boolean)
            context.Response.Cookies.Add(New HttpCookie(ViewCookie, If(mobile, "Mobile", "Desktop")))
        End Sub
    End Module

    Friend Class FriendlyUrlRoute
        Inherits RouteBase

        Public Overrides Function GetRouteData(httpContext As HttpContextBase) As RouteData
            Dim page = httpContext.Request.AppRelativeCurrentExecutionFilePath & ".aspx"
            If Path.HasExtension(httpContext.Request.Path) OrElse Not File.Exists(httpContext.Server.MapPath(page)) Then
                Return Nothing
            End If
            Return New RouteData(Me, New FriendlyUrlHandler(page))
        End Function

        Public Overrides Function GetVirtualPath(requestContext As RequestContext, values As RouteValueDictionary) As VirtualPathData
            Return Nothing
        End Function
    End Class

    Friend Class FriendlyUrlHandler
        Implements IRouteHandler

        Private ReadOnly virtualPath As String

        Public Sub New(virtualPath As String)
            Me.virtualPath = virtualPath
        End Sub

        Public Function GetHttpHandler(requestContext As RequestContext) As IHttpHandler Implements IRouteHandler.GetHttpHandler
            Dim page = CType(BuildManager.CreateInstanceFromVirtualPath(virtualPath, GetType(Page)), Page)
            If IsMobileView(requestContext.HttpContext) Then
                ' Runs after the page's own PreInit handlers: X.Master becomes X.Mobile.Master where there is one.
                AddHandler page.PreInit, Sub() UseMobileMaster(page)
            End If
            Return page
        End Function

        Private Shared Sub UseMobileMaster(page As Page)
            If String.IsNullOrEmpty(page.MasterPageFile) Then Return
            Dim mobileMaster = Path.ChangeExtension(page.MasterPageFile, ".Mobile.Master")
            If File.Exists(page.Server.MapPath(mobileMaster)) Then page.MasterPageFile = mobileMaster
        End Sub
    End Class
End Namespace
