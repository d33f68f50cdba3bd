' Backs a grid page through ASP.NET model binding. GetCustomers lists customers, filtered by the
' value of the Countries control when it has one, and GetCountries fills that control. The update,
' insert and delete methods rebuild a customer from posted values and save it. All of them share
' one context that lives as long as the page.
Imports System.Web.ModelBinding
Imports System.Data.Entity
Imports System.Web.UI.WebControls
Imports Capitolo07

Public Class _12_GridView_Edit
    Inherits System.Web.UI.Page
    Private db As New Model.NorthwindEntities()

    ''' <summary>
    ''' Disposing only at unload keeps the context open until the bound controls have enumerated the
    ''' deferred queries.
    ''' </summary>
    Protected Overrides Sub OnUnload(e As EventArgs)
        db.Dispose()
        MyBase.OnUnload(e)
    End Sub

    Public Function GetCustomers(<Control("Countries")> ByVal country As String) _
                As IQueryable(Of Model.Customer)
        Dim query = db.Customers.AsQueryable()

        ' An empty or missing selection leaves the query unfiltered, so every customer is
        ' returned.
        If Not String.IsNullOrEmpty(country) Then
            query = query.Where(Function(f) f.Country = country)
        End If

        Return query
    End Function

    Public Function GetCountries() As IQueryable(Of Model.Country)
        ' Customers in Germany, Germany and France yield two rows, France then Germany.
        Return (
            From x In db.Customers Select x.Country Distinct
            Order By Country
            Select New Model.Country With {.CountryName = Country}
        )
    End Function

    Public Sub UpdateCustomer()
        Dim item As New Model.Customer
        TryUpdateModel(item)

        If ModelState.IsValid Then
            ' The entity is attached without being loaded first. Marking it Modified writes every
            ' mapped column from the posted values.
            db.Entry(item).State = EntityState.Modified
            db.SaveChanges()
        End If
    End Sub

    Public Sub InsertCustomer()
        Dim item As New Model.Customer
        TryUpdateModel(item)

        If ModelState.IsValid Then
            db.Entry(item).State = EntityState.Added
            db.SaveChanges()
        End If
    End Sub

    Public Sub DeleteCustomer()
        Dim item As New Model.Customer
        TryUpdateModel(item)

        If ModelState.IsValid Then
            db.Entry(item).State = EntityState.Deleted
            db.SaveChanges()
        End If
    End Sub
End Class
