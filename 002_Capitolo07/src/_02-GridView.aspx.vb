Imports System.Data.Entity
Imports System.Web.ModelBinding

Public Class _02_GridView
    Inherits System.Web.UI.Page

    Private db As New Capitolo07.Model.NorthwindEntities()

    ''' <summary>
    ''' The context lives until unload because the returned queries only run during data binding.
    ''' </summary>
    Protected Overrides Sub OnUnload(e As EventArgs)
        db.Dispose()
        MyBase.OnUnload(e)
    End Sub

    ' The GridView's model binding will automatically pass the selected
    ' value in the DropDownList to this parameter
    '
    ' A ModelBinding attribute can specify other control properties 
    ' using the PropertyName property
    Function GetCustomers(<Control("Countries")> ByVal country As String) _
             As IQueryable(Of Capitolo07.Model.Customer)

        Dim customersQuery As IQueryable(Of Capitolo07.Model.Customer) = db.Customers

        ' A null or empty country returns every customer, unfiltered.
        If Not String.IsNullOrEmpty(country) Then
            customersQuery = customersQuery.Where(Function(f) f.Country = country)
        End If

        Return customersQuery
    End Function

    Public Function GetCountries() As IQueryable(Of Capitolo07.Model.Country)
        ' Order after Distinct, because Distinct does not keep an earlier ordering.
        Return (From c In db.Customers
                Select c.Country).
               Distinct.
               OrderBy(Function(x) x).
               Select(Function(y) New Capitolo07.Model.Country With {.CountryName = y})
    End Function

End Class
