<%@ Page Language="VB" AutoEventWireup="false" Inherits="_01_DataSource" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>EntityDataSource</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:EntityDataSource ID="NorthwindSource" runat="server" ConnectionString="name=NorthwindEntities"
            DefaultContainerName="NorthwindEntities" EntitySetName="Customers" />
        <asp:GridView ID="Customers" runat="server" DataSourceID="NorthwindSource" />
    </form>
</body>
</html>
