<%@ Page Language="VB" AutoEventWireup="false" Inherits="_09_ListView_Edit" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>ListView in modifica</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ListView ID="ListView" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers" DataKeyNames="CustomerID">
            <LayoutTemplate>
                <table>
                    <tr id="itemPlaceholder" runat="server" />
                </table>
            </LayoutTemplate>
            <ItemTemplate>
                <tr>
                    <td><%# Eval("CompanyName") %></td><td><%# Eval("Country") %></td>
                    <td><asp:LinkButton runat="server" CommandName="Edit" Text="Modifica" /></td>
                </tr>
            </ItemTemplate>
            <EditItemTemplate>
                <tr>
                    <td><%# Eval("CompanyName") %></td>
                    <td><asp:DropDownList ID="Country" runat="server" SelectMethod="GetCountries" SelectedValue='<%# Bind("Country") %>' /></td>
                    <td><asp:LinkButton runat="server" CommandName="Cancel" Text="Annulla" /></td>
                </tr>
            </EditItemTemplate>
        </asp:ListView>
    </form>
</body>
</html>
