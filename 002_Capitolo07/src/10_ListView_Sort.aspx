<%@ Page Language="VB" AutoEventWireup="false" Inherits="_10_ListView_Sort" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>ListView con ordinamento</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ListView ID="ListView" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers">
            <LayoutTemplate>
                <table>
                    <tr>
                        <th><asp:LinkButton runat="server" CommandName="Sort" CommandArgument="CompanyName" Text="Società" /></th>
                        <th><asp:LinkButton runat="server" CommandName="Sort" CommandArgument="City" Text="Città" /></th>
                        <th><asp:LinkButton runat="server" CommandName="Sort" CommandArgument="Country" Text="Paese" /></th>
                    </tr>
                    <tr id="itemPlaceholder" runat="server" />
                </table>
            </LayoutTemplate>
            <ItemTemplate>
                <tr><td><%# Eval("CompanyName") %></td><td><%# Eval("City") %></td><td><%# Eval("Country") %></td></tr>
            </ItemTemplate>
        </asp:ListView>
    </form>
</body>
</html>
