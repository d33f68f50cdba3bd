<%@ Page Language="VB" AutoEventWireup="false" Inherits="_04_FormView" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>FormView</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:FormView ID="DetailsView1" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers"
            DataKeyNames="CustomerID" AllowPaging="true">
            <ItemTemplate>
                <h2><%# Eval("CompanyName") %></h2>
                <p><%# Eval("ContactName") %>, <%# Eval("ContactTitle") %></p>
                <p><%# Eval("Address") %>, <%# Eval("PostalCode") %> <%# Eval("City") %>, <%# Eval("Country") %></p>
            </ItemTemplate>
        </asp:FormView>
    </form>
</body>
</html>
