<%@ Page Language="VB" AutoEventWireup="false" Inherits="Capitolo3.articoli_aspnet_mvc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Articoli - ASP.NET MVC</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:SiteMapPath ID="Breadcrumbs" runat="server" />
        <asp:TreeView ID="SiteTreeView" runat="server" DataSourceID="MapData" />
        <asp:Menu ID="SiteMenu" runat="server" DataSourceID="MapData" Orientation="Horizontal" />
        <asp:SiteMapDataSource ID="MapData" runat="server" />
    </form>
</body>
</html>
