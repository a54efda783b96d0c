<%@ Page Language="C#" AutoEventWireup="false" Inherits="CCMService.Frontendfiles" %>
<html><body><form id="form1" runat="server"></form></body></html>
