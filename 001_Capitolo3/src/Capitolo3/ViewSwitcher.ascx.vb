Imports Microsoft.AspNet.FriendlyUrls

Namespace Capitolo3
Public Class ViewSwitcher
    Inherits System.Web.UI.UserControl

    Protected Property CurrentView As String
    Protected Property AlternateView As String

    ''' <summary>
    ''' A "view" value in the query records the visitor's choice; the page is then asked for again
    ''' without it, so that its master is picked for the chosen view.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim visitor = New HttpContextWrapper(Context)
        Dim chosen = Request.QueryString("view")
        If chosen IsNot Nothing Then
            SetMobileView(visitor, chosen = "Mobile")
            Response.Redirect(Request.Path)
        End If

        Dim mobile = IsMobileView(visitor)
        CurrentView = If(mobile, "Mobile", "Desktop")
        AlternateView = If(mobile, "Desktop", "Mobile")
    End Sub

End Class
End Namespace
