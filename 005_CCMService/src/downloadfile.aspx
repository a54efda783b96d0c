<%@ Page Language="C#" AutoEventWireup="false" Inherits="CCMService.downloadfile" %>
<html><body><form id="form1" runat="server"></form></body></html>
