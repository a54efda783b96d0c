' Declares the public class RptNORBENOWelComeI, whose body defines no members.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports LdSchil
Imports System.Drawing.Printing


Public Class RptNORBENOWelComeI


End Class
