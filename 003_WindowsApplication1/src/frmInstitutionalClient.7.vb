' Counts the rows behind a grid view on the institutional client form by reading the data source
' bound to it.
Imports System.Data.SqlClient
Imports System.Math
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR.Auth
Imports CCMService.Entity
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports System.Text.Json
Imports ChilkatDotNet4
Imports DevExpress.XtraSpreadsheet.Tabs
Imports DevExpress.Emf
Imports System.Net.Http
Imports System.Security
Imports LdSchil.MyEnc
Imports System.Security.Cryptography
Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function GetRowCount(ByRef uGrid As DevExpress.XtraGrid.Views.Grid.GridView) As Integer

        ' A grid with nothing bound reports zero rows instead of failing.
        If uGrid.DataSource Is Nothing Then
            Return 0
        Else
            Dim dv As DataView = TryCast(uGrid.DataSource, DataView)
            ' ToTable builds a new table from only the rows the DataView exposes, so the count
            ' follows the view's row and state filters rather than the full underlying table.
            Return dv.ToTable.Rows.Count
        End If


    End Function

End Class
