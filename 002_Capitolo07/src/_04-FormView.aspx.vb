''' <summary>
''' Returns the whole Customers set unfiltered as a deferred IQueryable over the page's own context,
''' which OnUnload disposes, so results must be read before unload.
''' </summary>
Public Class _04_FormView
    Inherits System.Web.UI.Page

    Private db As New Capitolo07.Model.NorthwindEntities()

    Protected Overrides Sub OnUnload(e As EventArgs)
        db.Dispose()
        MyBase.OnUnload(e)
    End Sub

    Public Function GetCustomers() As IQueryable(Of Capitolo07.Model.Customer)
        Return db.Customers
    End Function

End Class
