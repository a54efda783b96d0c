<%@ Page Language="C#" AutoEventWireup="false" Inherits="CCMService.emailsms" %>
<html><body><form id="form1" runat="server"></form></body></html>
