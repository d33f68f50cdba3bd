<%@ Page Language="VB" AutoEventWireup="false" Inherits="_08_ListView_Gruppi" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>ListView con gruppi</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ListView ID="ListView" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers" GroupItemCount="3">
            <LayoutTemplate>
                <table>
                    <tr id="groupPlaceholder" runat="server" />
                </table>
            </LayoutTemplate>
            <GroupTemplate>
                <tr><td id="itemPlaceholder" runat="server" /></tr>
            </GroupTemplate>
            <ItemTemplate>
                <td><%# Eval("CompanyName") %><br /><%# Eval("Country") %></td>
            </ItemTemplate>
        </asp:ListView>
    </form>
</body>
</html>
