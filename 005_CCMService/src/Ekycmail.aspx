<%@ Page Language="C#" AutoEventWireup="false" Inherits="CCMService.Ekycmail" %>
