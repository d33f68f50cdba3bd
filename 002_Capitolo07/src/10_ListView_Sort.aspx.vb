Imports System.Collections.Generic
Imports System.Linq
Imports System.Web.ModelBinding
Imports Capitolo07.Model

Partial Public Class _10_ListView_Sort
    Inherits System.Web.UI.Page

    '' The return type can be changed to IEnumerable, however to support
    '' paging and sorting, the following parameters must be added:
    ''     ByVal maximumRows as Integer
    ''     ByVal startRowIndex as Integer
    ''     byRef totalRowCount as Integer
    ''     ByVal sortByExpression as String
    Private db As New NorthwindEntities()

    Protected Overrides Sub OnUnload(e As EventArgs)
        db.Dispose()
        MyBase.OnUnload(e)
    End Sub

    Public Function GetCustomers() As IQueryable(Of Customer)
        Return db.Customers
    End Function

    Public Function GetCountries() As List(Of String)
        Dim q = From c In db.Customers
                Select c.Country
                Distinct
                Order By Country

        Return q.ToList()
    End Function

End Class
