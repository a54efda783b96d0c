Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LdSchil

Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

End Class
