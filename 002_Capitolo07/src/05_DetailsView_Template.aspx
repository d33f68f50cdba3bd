<%@ Page Language="VB" AutoEventWireup="false" Inherits="_05_DetailsView_Template" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>DetailsView con template</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:DetailsView ID="DetailsView1" runat="server" ItemType="Capitolo07.Model.Customer" SelectMethod="GetCustomers"
            DataKeyNames="CustomerID" AllowPaging="true" AutoGenerateRows="false">
            <Fields>
                <asp:TemplateField HeaderText="Società">
                    <ItemTemplate><%# Eval("CompanyName") %></ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Paese">
                    <ItemTemplate><%# Eval("Country") %></ItemTemplate>
                    <EditItemTemplate>
                        <asp:DropDownList ID="Country" runat="server" SelectMethod="GetCountries" SelectedValue='<%# Bind("Country") %>' />
                    </EditItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField>
                    <ItemTemplate><asp:LinkButton runat="server" CommandName="Edit" Text="Modifica" /></ItemTemplate>
                    <EditItemTemplate><asp:LinkButton runat="server" CommandName="Cancel" Text="Annulla" /></EditItemTemplate>
                </asp:TemplateField>
            </Fields>
        </asp:DetailsView>
    </form>
</body>
</html>
