' Code-behind page class; its Load handler performs no work.
Namespace Capitolo3
Public Class ContentPage_Nested
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
End Namespace
