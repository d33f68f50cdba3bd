Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Capitolo07.Model
Imports Xunit

''' <summary>
''' The Capitolo07 pages against the Northwind data that "./run.sh test" loads into MariaDB: the
''' methods that each page's markup names, called on the page class, and the pages over HTTP.
''' </summary>
Public Class PageTests
    ''' <summary>
    ''' Tests the Capitolo07 pages in two ways: over HTTP against the running site at Site, and by
    ''' creating page classes directly and calling the data methods their markup names, then
    ''' comparing the returned customer IDs and countries with the fixed Northwind rows. Ids sorts
    ''' the IDs, so no comparison depends on the order a query returns rows in. The shared
    ''' constructor runs before any test can create a page. WebRoot is where the .aspx markup is
    ''' read from, both for requesting every page and for finding the method names the markup
    ''' declares.
    ''' </summary>
    Private Shared ReadOnly AllCustomers As String() = {"ALFKI", "ANATR", "BONAP", "FRANS", "MAGAA"}
    Private Shared ReadOnly SortedCountries As String() = {"France", "Germany", "Italy", "Mexico"}
    ''' <summary>
    ''' Four levels up from the test output folder, then into src, where the .aspx files are.
    ''' </summary>
    Private Shared ReadOnly WebRoot As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src")
    ''' <summary>
    ''' Falls back to port 8081 when CAPITOLO07_PORT is unset.
    ''' </summary>
    Private Shared ReadOnly Site As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("CAPITOLO07_PORT"), "8081") & "/"

    ''' <summary>
    ''' Once a page is made, Mono's System.Web answers ConfigurationManager from a web configuration
    ''' that lacks this project's App.config; Entity Framework keeps the first configuration it reads.
    ''' </summary>
    Shared Sub New()
        Using db As New NorthwindEntities()
            ' Reading Connection is enough to make Entity Framework load its configuration now,
            ' before any page class is created.
            Dim unused = db.Database.Connection
        End Using
    End Sub

    Private Shared Function Ids(customers As IQueryable(Of Customer)) As String()
        ' Sorting by ID lets each result be compared with a fixed, ordered array.
        Return customers.Select(Function(c) c.CustomerID).OrderBy(Function(id) id).ToArray()
    End Function

    <Fact>
    Public Sub DataSourcePageListsEveryCustomer()
        Using client As New HttpClient()
            Dim html = client.GetStringAsync(Site & "_01-DataSource.aspx").Result
            For Each id In AllCustomers
                ' Each ID has to appear as a whole table cell, not just anywhere in the text.
                Assert.Contains("<td>" & id & "</td>", html)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EveryPageOpens()
        Using client As New HttpClient()
            ' Every .aspx file in src is requested, so a newly added page is covered without
            ' changing the test.
            For Each file In Directory.GetFiles(WebRoot, "*.aspx")
                Dim response = client.GetAsync(Site & Path.GetFileName(file)).Result
                Assert.True(response.StatusCode = HttpStatusCode.OK, Path.GetFileName(file) & ": " & response.Content.ReadAsStringAsync().Result)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GridViewFiltersCustomersByTheChosenCountry()
        Dim page As New _02_GridView()
        ' "Italy" returns FRANS and MAGAA, while the empty string applies no filter and returns
        ' all five customers.
        Assert.Equal({"FRANS", "MAGAA"}, Ids(page.GetCustomers("Italy")))
        Assert.Equal(AllCustomers, Ids(page.GetCustomers("")))
        ' Five customers yield four distinct countries, returned in alphabetical order.
        Assert.Equal(SortedCountries, page.GetCountries().Select(Function(c) c.CountryName).ToArray())
    End Sub

    <Fact>
    Public Sub GridViewEditFiltersCustomersByTheChosenCountry()
        Dim page As New _12_GridView_Edit()
        Assert.Equal({"ALFKI"}, Ids(page.GetCustomers("Germany")))
        Assert.Equal(AllCustomers, Ids(page.GetCustomers("")))
        Assert.Equal(SortedCountries, page.GetCountries().Select(Function(c) c.CountryName).ToArray())
    End Sub

    <Theory>
    <InlineData(GetType(_03_DetailsView))>
    <InlineData(GetType(_04_FormView))>
    <InlineData(GetType(_05_DetailsView_Template))>
    <InlineData(GetType(_06_ListView))>
    <InlineData(GetType(_08_ListView_Gruppi))>
    <InlineData(GetType(_09_ListView_Edit))>
    <InlineData(GetType(_10_ListView_Sort))>
    <InlineData(GetType(_11_DataPager))>
    Public Sub PageListsEveryCustomer(pageType As Type)
        ' Declared as Object so GetCustomers and GetCountries are bound by name at run time; this
        ' works across page classes that share no common type.
        Dim page As Object = Activator.CreateInstance(pageType)
        Assert.Equal(AllCustomers, Ids(page.GetCustomers()))
        ' Only pages that declare GetCountries are checked for it, and here it has to return a
        ' List(Of String), unlike the grid pages, whose countries carry a CountryName.
        If pageType.GetMethod("GetCountries") IsNot Nothing Then
            Assert.Equal(SortedCountries, DirectCast(page.GetCountries(), List(Of String)).ToArray())
        End If
    End Sub

    ''' <summary>
    ''' Mono cannot run model binding, so this is what catches a markup that names a method its
    ''' page class does not offer.
    ''' </summary>
    <Fact>
    Public Sub EveryDataMethodInTheMarkupIsAPublicMethodOfThePageClass()
        Dim named = 0
        For Each file In Directory.GetFiles(WebRoot, "*.aspx")
            Dim markup = IO.File.ReadAllText(file)
            ' The page class comes from the Inherits attribute; GetType with True throws when the
            ' name cannot be found in the assembly, failing the test.
            Dim className = Regex.Match(markup, "Inherits=""([\w.]+)""").Groups(1).Value
            Dim pageType = GetType(_02_GridView).Assembly.GetType(className, True)
            For Each method As Match In Regex.Matches(markup, "(?:Select|Update|Delete|Insert)Method=""(\w+)""")
                named += 1
                Assert.True(pageType.GetMethod(method.Groups(1).Value, BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing,
                            Path.GetFileName(file) & ": " & method.Value)
            Next
        Next
        ' The total across all pages keeps the regex from passing by matching nothing, so adding
        ' or removing a data method in any markup means updating 16.
        Assert.Equal(16, named)
    End Sub
End Class
