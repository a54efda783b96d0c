' Lazily fills lookup editors with query results the first time each editor's window handle is
' created. Two handlers each cover a group of five editors, and both follow the same steps. They
' build a query, and when the IsDebug check matches they tag it with a random token, log it,
' encrypt it and log it again. They then run it through clsService against the first configured
' data source, bind the resulting view and set up the columns. Option Compare Text makes string
' comparisons in this file, such as the IsDebug check, case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports CCMService.Common
Imports System.Windows
Imports ChilkatDotNet4
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils.MVVM
Imports DevExpress.Pdf.Native.BouncyCastle.Utilities
Imports DevExpress.XtraRichEdit.Commands.Internal
Imports DevExpress.XtraSpreadsheet.TileViews
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSpreadsheet
Imports CCMService.Entity
Imports System.Text.Json



Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared by five account-holder-type editors; sender is whichever editor raised the event.
    ''' </summary>
    Private Sub leAcHolderType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcHolderType.HandleCreated, leshAcHolderType.HandleCreated, lethAcHolderType.HandleCreated, leckpoaAcHolderType.HandleCreated, leckgurAcHolderType.HandleCreated
        Dim sSQLQuery As String = ""
        Dim sErrMsg As String = ""
        Try
            ' sender is typed Object, so every member access inside this block is late-bound and
            ' resolved at run time against the actual editor.
            With sender
                ' HandleCreated can fire again if a handle is recreated; this check means an
                ' editor is populated only while it has no data source bound.
                If .Properties.DataSource Is Nothing Then
                    sSQLQuery = sSQLQuery & ""
                    If appSession.IsDebug = "" Then
                        ' The token is appended before encryption, so the plaintext log entry and
                        ' the encrypted log entry for one request carry the same token.
                        appSession.DebugToken = CStr(Rnd())
                        sSQLQuery = sSQLQuery & "" & appSession.DebugToken
                        Logger.WriteLog(LogCategory.DEBUG, "" & sSQLQuery)
                        sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "")
                        Logger.WriteLog(LogCategory.DEBUG, "" & sSQLQuery)
                    End If
                    ' appSession.DataSources(0) must exist; an empty collection throws here, and
                    ' the Catch block reports it.
                    .Properties.DataSource = clsService.ExecuteQueryAsDataTable(sSQLQuery, appSession.ServiceUrl, appSession.UserName, appSession.DataSources(0), sErrMsg, appSession.IsDebug).DefaultView
                    ' Two columns are added so that Columns(0) exists when it is hidden below,
                    ' leaving only the second visible in the dropdown.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 10, ""))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 10, ""))
                    .Properties.ValueMember = ""
                    .Properties.DisplayMember = ""
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            ' A failure before the DataSource assignment leaves it Nothing, so the editor's next
            ' HandleCreated retries; a failure after it does not.
            appSession.ShowException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the handler above, for the five flag editors; the two differ only in how the
    ''' query text is assembled.
    ''' </summary>
    Private Sub lekraAcHolderTypeFlag_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lekraAcHolderTypeFlag.HandleCreated, leshkraAcHolderTypeFlag.HandleCreated, lethkraAcHolderTypeFlag.HandleCreated, leckpoakraAcHolderTypeFlag.HandleCreated, leckgurkraAcHolderTypeFlag.HandleCreated
        Dim sSQLQuery As String = ""
        Dim sErrMsg As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    sSQLQuery = ""
                    sSQLQuery = sSQLQuery & ""
                    sSQLQuery = sSQLQuery & ""
                    If appSession.IsDebug = "" Then
                        appSession.DebugToken = CStr(Rnd())
                        sSQLQuery = sSQLQuery & "" & appSession.DebugToken
                        Logger.WriteLog(LogCategory.DEBUG, "" & sSQLQuery)
                        sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "")
                        Logger.WriteLog(LogCategory.DEBUG, "" & sSQLQuery)
                    End If
                    .Properties.DataSource = clsService.ExecuteQueryAsDataTable(sSQLQuery, appSession.ServiceUrl, appSession.UserName, appSession.DataSources(0), sErrMsg, appSession.IsDebug).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 10, ""))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 10, ""))
                    .Properties.ValueMember = ""
                    .Properties.DisplayMember = ""
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            appSession.ShowException(ex, Nothing)
        End Try
    End Sub


End Class
