' Holds three strings, each stored by XPO in the named column, which adds a leading C to the field
' name.
Imports System.Data.SqlClient

Public Structure TBLCLIENTEMAILFAXMASTER_Key
    <DevExpress.Xpo.PersistentAttribute("CFIRMNUMBER")> Public FIRMNUMBER As String
    <DevExpress.Xpo.PersistentAttribute("CCLIENTCODE")> Public CLIENTCODE As String
    <DevExpress.Xpo.PersistentAttribute("CREPORTCODE")> Public REPORTCODE As String
End Structure
