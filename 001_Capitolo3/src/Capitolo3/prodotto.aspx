<%@ Page Language="C#" MasterPageFile="~/Site.Master" Inherits="Capitolo3.prodotto" %>
<%@ Register Src="~/ViewSwitcher.ascx" TagPrefix="friendlyUrls" TagName="ViewSwitcher" %>
<asp:Content ContentPlaceHolderID="Header" runat="server"><h1>Prodotto</h1></asp:Content>
<asp:Content ContentPlaceHolderID="Body" runat="server">
    <p>Scheda del prodotto.</p>
    <friendlyUrls:ViewSwitcher ID="ViewSwitcher" runat="server" />
</asp:Content>
