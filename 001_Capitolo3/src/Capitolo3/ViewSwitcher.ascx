<%@ Control Language="VB" AutoEventWireup="false" Inherits="Capitolo3.ViewSwitcher" %>
<div id="viewSwitcher">
    Vista <%= CurrentView %> | <a href="?view=<%= AlternateView %>">Passa a <%= AlternateView %></a>
</div>
