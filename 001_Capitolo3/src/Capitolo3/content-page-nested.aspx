<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/master-page-nested.master" Inherits="Capitolo3.ContentPage_Nested" %>
<asp:Content ContentPlaceHolderID="Header" runat="server"><h1>Pagina nidificata</h1></asp:Content>
<asp:Content ContentPlaceHolderID="Body" runat="server"><p>Contenuto dentro la master page nidificata.</p></asp:Content>
