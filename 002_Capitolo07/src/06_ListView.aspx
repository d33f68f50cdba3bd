<%@ Page Language="VB" AutoEventWireup="false" Inherits="_06_ListView" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>ListView</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ListView ID="ListView" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers">
            <LayoutTemplate>
                <table>
                    <tr><th>Codice</th><th>Società</th><th>Paese</th></tr>
                    <tr id="itemPlaceholder" runat="server" />
                </table>
            </LayoutTemplate>
            <ItemTemplate>
                <tr><td><%# Eval("CustomerID") %></td><td><%# Eval("CompanyName") %></td><td><%# Eval("Country") %></td></tr>
            </ItemTemplate>
        </asp:ListView>
    </form>
</body>
</html>
