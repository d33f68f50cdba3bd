<%@ Page Language="VB" AutoEventWireup="false" Inherits="_11_DataPager" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>DataPager</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ListView ID="Customers" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers" DataKeyNames="CustomerID">
            <LayoutTemplate>
                <ul>
                    <li id="itemPlaceholder" runat="server" />
                </ul>
            </LayoutTemplate>
            <ItemTemplate>
                <li><%# Eval("CompanyName") %> (<%# Eval("Country") %>)</li>
            </ItemTemplate>
        </asp:ListView>
        <asp:DataPager ID="Pager" runat="server" PagedControlID="Customers" PageSize="2">
            <Fields>
                <asp:NumericPagerField />
            </Fields>
        </asp:DataPager>
    </form>
</body>
</html>
