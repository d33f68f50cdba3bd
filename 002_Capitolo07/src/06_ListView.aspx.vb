Imports System.Linq
Imports System.Web.ModelBinding
Imports Capitolo07.Model

Public Class _06_ListView
    Inherits System.Web.UI.Page

    Private db As New NorthwindEntities()

    Protected Overrides Sub OnUnload(e As EventArgs)
        db.Dispose()
        MyBase.OnUnload(e)
    End Sub

    ''' <summary>
    ''' Returns a deferred query that runs only when enumerated, which must happen before OnUnload
    ''' disposes the context.
    ''' </summary>
    Public Function GetCustomers() As IQueryable(Of Customer)
        Return db.Customers
    End Function


End Class
