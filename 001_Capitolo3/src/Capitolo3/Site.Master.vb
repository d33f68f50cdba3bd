Namespace Capitolo3
Public Class SiteMasterPage
    Inherits System.Web.UI.MasterPage

    ''' <summary>
    ''' Set by the content page before rendering; the master shows it.
    ''' </summary>
    Public Property IsOnline As Boolean

End Class
End Namespace
