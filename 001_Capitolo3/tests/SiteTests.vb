Imports System.Net
Imports System.Net.Http
Imports Xunit

''' <summary>
''' The Capitolo3 pages, over HTTP against the site that "./run.sh test" starts.
''' </summary>
Public Class SiteTests
    ''' <summary>
    ''' Drives the running Capitolo3 site over HTTP and checks the returned HTML: which master wraps
    ''' a page (told apart by the two titles), the online/offline status text, the nested master's
    ''' content, the site-map navigation controls and the mobile/desktop view switch. Visitor builds
    ''' each client with its own cookie container, so a view chosen through "?view=" carries over to
    ''' later requests on that client only. GetPage fails the test on any status other than 200. The
    ''' site must already be listening on the port before these tests run.
    ''' </summary>
    Private Const IPhoneAgent As String = "Mozilla/5.0 (iPhone; U; CPU iPhone OS 2_2_1 like Mac OS X; en-us) AppleWebKit/525.18.1 (KHTML, like Gecko) Version/3.1.1 Mobile/5H11 Safari/525.20"
    Private Const DesktopTitle As String = "<title>Capitolo 3</title>"
    Private Const MobileTitle As String = "<title>Capitolo 3 - versione mobile</title>"

    ''' <summary>
    ''' Falls back to port 8080 when CAPITOLO3_PORT is unset; every call makes a fresh cookie jar,
    ''' so no test inherits another test's view choice.
    ''' </summary>
    Private Shared Function Visitor(Optional agent As String = Nothing) As HttpClient
        Dim port = If(Environment.GetEnvironmentVariable("CAPITOLO3_PORT"), "8080")
        Dim client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
        client.BaseAddress = New Uri("http://127.0.0.1:" & port & "/")
        ' With no agent, no User-Agent header is added, and the tests expect the desktop master
        ' for such a client.
        If agent IsNot Nothing Then client.DefaultRequestHeaders.TryAddWithoutValidation("User-Agent", agent)
        Return client
    End Function

    Private Shared Function GetPage(client As HttpClient, path As String) As String
        Dim response = client.GetAsync(path).Result
        Dim html = response.Content.ReadAsStringAsync().Result
        ' The page body goes into the failure message, so a server error page shows up in the test
        ' output.
        Assert.True(response.StatusCode = HttpStatusCode.OK, path & ": " & html)
        Return html
    End Function

    <Fact>
    Public Sub ContentPageOnDesktopUsesSiteMasterSetOnline()
        Dim html = GetPage(Visitor(), "content-page")
        Assert.Contains(DesktopTitle, html)
        Assert.Contains("Stato: online", html)
        Assert.Contains("<h1>Pagina di contenuto</h1>", html)
    End Sub

    <Fact>
    Public Sub ContentPageOnMobileBrowserUsesMobileMasterSetOnline()
        Dim html = GetPage(Visitor(IPhoneAgent), "content-page")
        Assert.Contains(MobileTitle, html)
        Assert.Contains("Stato: online", html)
    End Sub

    <Fact>
    Public Sub NestedContentPageFillsNestedMasterInsideSiteMaster()
        Dim html = GetPage(Visitor(), "content-page-nested")
        Assert.Contains(DesktopTitle, html)
        ' The nested page reports offline where the plain content page reports online, and \s*
        ' tolerates whatever whitespace the markup leaves between the heading and the status.
        Assert.Matches("<h1>Pagina nidificata</h1>\s*<p>Stato: offline</p>", html)
        Assert.Matches("class=""nested"">\s*<p>Contenuto dentro", html)
    End Sub

    <Fact>
    Public Sub NavigationPageShowsBreadcrumbsTreeAndMenuFromSiteMap()
        Dim html = GetPage(Visitor(), "articoli/aspnet_mvc")
        ' (?s) lets each .* cross line breaks, so this also checks that the breadcrumb trail comes
        ' before the tree view in the page.
        Assert.Matches("(?s)id=""Breadcrumbs"">.*>Home</a>.*>Articoli<.*>ASP.NET MVC</span>.*id=""SiteTreeView""", html)
        Assert.Matches("(?s)id=""SiteTreeView"">.*href=""/prodotto"">Prodotto</a>.*id=""SiteMenu"">.*href=""/prodotto"">Prodotto</a>", html)
    End Sub

    <Fact>
    Public Sub ProdottoSwitchesToMobileViewAndBack()
        Dim client = Visitor()
        Assert.Contains("Vista Desktop", GetPage(client, "prodotto"))

        ' The "?view=" request is answered with a redirect to the bare path; the client follows it
        ' and keeps the view cookie set on the redirect, so the page it returns already uses the
        ' mobile master.
        Dim mobile = GetPage(client, "prodotto?view=Mobile")
        Assert.Contains(MobileTitle, mobile)
        Assert.Contains("Vista Mobile", mobile)
        ' A plain request still gets the mobile master because the cookie stays on this client.
        Assert.Contains(MobileTitle, GetPage(client, "prodotto"))

        Dim desktop = GetPage(client, "prodotto?view=Desktop")
        Assert.Contains(DesktopTitle, desktop)
        Assert.Contains("Vista Desktop", desktop)
    End Sub

    <Fact>
    Public Sub ProdottoStartsInMobileViewOnMobileBrowserUntilDesktopIsChosen()
        Dim client = Visitor(IPhoneAgent)
        Assert.Contains(MobileTitle, GetPage(client, "prodotto"))
        ' The stored choice outranks browser detection, so the iPhone agent keeps the desktop
        ' master from here on.
        Assert.Contains(DesktopTitle, GetPage(client, "prodotto?view=Desktop"))
        Assert.Contains(DesktopTitle, GetPage(client, "prodotto"))
    End Sub

    <Fact>
    Public Sub UnknownPathIsNotFound()
        ' No .aspx file matches this path, so the friendly-URL route declines it and the request
        ' is answered with 404.
        Assert.Equal(HttpStatusCode.NotFound, Visitor().GetAsync("no-such-page").Result.StatusCode)
    End Sub
End Class
