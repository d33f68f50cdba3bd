' Defines plain Northwind entity classes and a database-first context that exposes customers and
' products as sets. Country is not part of the context and serves only as a projection shape for
' the country list.
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure

Namespace Capitolo07.Model
Public Class Country
    Public Property CountryName As String
End Class

Public Class Customer
    Public Property CustomerID As String
    Public Property CompanyName As String
    Public Property ContactName As String
    Public Property ContactTitle As String
    Public Property Address As String
    Public Property City As String
    Public Property Region As String
    Public Property PostalCode As String
    Public Property Country As String
    Public Property Phone As String
    Public Property Fax As String
End Class

Public Class Product
    Public Property ProductID As Integer
    Public Property ProductName As String
    ''' <summary>
    ''' Nullable types match columns that may hold no value. Discontinued and ProductID always carry
    ''' one.
    ''' </summary>
    Public Property SupplierID As Integer?
    Public Property CategoryID As Integer?
    Public Property QuantityPerUnit As String
    Public Property UnitPrice As Decimal?
    Public Property UnitsInStock As Int16?
    Public Property UnitsOnOrder As Int16?
    Public Property ReorderLevel As Int16?
    Public Property Discontinued As Boolean
End Class

Public Class NorthwindEntities
    Inherits DbContext
    Public Sub New()
        ' Resolves the connection string named NorthwindEntities from configuration.
        MyBase.New("name=NorthwindEntities")
    End Sub

    Protected Overrides Sub OnModelCreating(modelBuilder As DbModelBuilder)
        ' Throwing keeps code-first model building from running, so the mapping has to come from
        ' the metadata supplied by the named connection string.
        Throw New UnintentionalCodeFirstException()
    End Sub
    Public Property Customers As DbSet(Of Customer)
    Public Property Products As DbSet(Of Product)
End Class
End Namespace
