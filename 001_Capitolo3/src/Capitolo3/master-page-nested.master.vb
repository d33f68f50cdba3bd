' Nested master page code-behind whose Load handler runs no code.
Namespace Capitolo3
Public Partial Class NestedMasterPage
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
End Namespace
