<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="Capitolo3.ContentPage" %>
<asp:Content ContentPlaceHolderID="Header" runat="server"><h1>Pagina di contenuto</h1></asp:Content>
<asp:Content ContentPlaceHolderID="Body" runat="server"><p>Il contenuto di questa pagina riempie la master page.</p></asp:Content>
