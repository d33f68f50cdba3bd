<%@ Page Language="VB" AutoEventWireup="false" Inherits="_03_DetailsView" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>DetailsView</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:DetailsView ID="DetailsView1" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers"
            DataKeyNames="CustomerID" AllowPaging="true" />
    </form>
</body>
</html>
