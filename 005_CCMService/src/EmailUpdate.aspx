<%@ Page Language="C#" AutoEventWireup="false" Inherits="CCMService.EmailUpdate" %>
<html><body><form id="form1" runat="server"><h4 id="h4" runat="server"></h4></form></body></html>
