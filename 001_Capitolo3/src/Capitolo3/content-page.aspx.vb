Namespace Capitolo3
Public Class ContentPage
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' MasterPageFile can only change in PreInit; setting it later throws.
    ''' </summary>
    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        ' Check if the user is accessing from a mobile device.
        If Request.Browser.IsMobileDevice Then
            ' Change the master page for mobile devices.
            Me.MasterPageFile = "~/Site.Mobile.Master"
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Throws unless the active master, mobile one included, is a SiteMasterPage.
        Dim siteMasterPageObj = CType(Page.Master, SiteMasterPage)

        ' Set a custom declarative property value.
        siteMasterPageObj.IsOnline = True
    End Sub

End Class
End Namespace
