Imports System.Linq
Imports System.Web.ModelBinding
Imports Capitolo07.Model

Public Class _05_DetailsView_Template
    Inherits System.Web.UI.Page

    Private db As New NorthwindEntities()

    Protected Overrides Sub OnUnload(e As EventArgs)
        ' Disposing here ends the context after rendering, so queries from GetCustomers must be
        ' enumerated before unload.
        db.Dispose()
        MyBase.OnUnload(e)
    End Sub

    Public Function GetCustomers() As IQueryable(Of Customer)
        Return db.Customers
    End Function

    Public Function GetCountries() As List(Of String)
        ' Duplicates are removed before sorting: Germany, Germany, Brazil gives Brazil, Germany.
        Dim q = From c In db.Customers
                Select c.Country
                Distinct
                Order By Country

        Return q.ToList()
    End Function

End Class
