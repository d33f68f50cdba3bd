<%@ Page Language="VB" AutoEventWireup="false" Inherits="_02_GridView" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>GridView</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:DropDownList ID="Countries" runat="server" SelectMethod="GetCountries" DataTextField="CountryName"
            DataValueField="CountryName" AppendDataBoundItems="true" AutoPostBack="true">
            <asp:ListItem Value="" Text="Tutti i paesi" />
        </asp:DropDownList>
        <asp:GridView ID="Customers" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers" />
    </form>
</body>
</html>
