<%@ Application Language="VB" Inherits="Capitolo3.Global_asax" %>
