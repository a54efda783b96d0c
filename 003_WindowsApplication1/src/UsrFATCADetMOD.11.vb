' Fills a lookup editor's list the first time its window handle is created, then routes validation
' of two lookups to fill routines. The query text comes from gDB.GetUserSQL; for one user group it
' is extended with a random application code, encrypted, and logged before and after encryption.
' Each Validating handler compares the editor's text with a GetUserSQL value to pick what runs
' next.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSpreadsheet.Commands
Imports WindowsApplication1.clsUIHelper
Imports DevExpress.XtraEditors.Popup.Helpers
Imports CCMService.Common
Imports System.ComponentModel

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The DataSource check below keeps the query and column setup from running again once a source
    ''' is bound.
    ''' </summary>
    Private Sub lenonacholdertype_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lenonacholdertype.HandleCreated
        If lenonacholdertype Is Nothing Then Exit Sub
        Dim sWhere As String = "", sAppCode As String = ""
        Try
            With lenonacholdertype
                If .Properties.DataSource Is Nothing Then
                    sWhere &= gDB.GetUserSQL(1371608)
                    ' Only for the user group equal to GetUserSQL(38015): a Rnd() value is stored
                    ' in gAppCode and appended to the query.
                    If GlobalVariable.gKodeUserGroup = gDB.GetUserSQL(38015) Then
                        GlobalVariable.gAppCode = CStr(Rnd())
                        sWhere = sWhere & gDB.GetUserSQL(38018) & GlobalVariable.gAppCode
                        Logger.WriteLog(LogCategory.Normal, gDB.GetUserSQL(38023) & sWhere)
                        sWhere = CCMService.Common.CommonCryptoEngine.EncryptSql(sWhere, gDB.GetUserSQL(38056))
                        Logger.WriteLog(LogCategory.Normal, gDB.GetUserSQL(38089) & sWhere)
                    End If
                    ' sAppCode is still empty here; the result table's DefaultView becomes the
                    ' list source.
                    .Properties.DataSource = clsDatabase.QueryToDataTable(sWhere, GlobalVariable.gDataSource, GlobalVariable.gUserID, GlobalVariable.gConnParams(0), sAppCode, GlobalVariable.gKodeUserGroup).DefaultView
                    Dim sNoCoulKodeFFi As Integer = .Properties.Columns.Add(New LookUpColumnInfo(gDB.GetUserSQL(1368229), 20, gDB.GetUserSQL(1369035)))
                    Dim sNoCoulNamaLengkap As Integer = .Properties.Columns.Add(New LookUpColumnInfo(gDB.GetUserSQL(1368229), 20, gDB.GetUserSQL(1369035)))
                    .Properties.ValueMember = gDB.GetUserSQL(1368229)
                    .Properties.DisplayMember = gDB.GetUserSQL(1368229)
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Hides the first added column, so the popup shows only the second one.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            ' Failures are logged and swallowed, which can leave the editor without the remaining
            ' setup.
            GlobalVariable.LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Text equal to GetUserSQL(1371842) takes the category fill routine; any other text takes the
    ''' plain one.
    ''' </summary>
    Private Sub lenonacholdertype_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles lenonacholdertype.Validating
        If lenonacholdertype.Text = gDB.GetUserSQL(1371842) Then
            isidatanasabahfatca1kategori()
        Else
            isidatanasabahfatca1()
        End If
    End Sub

    Private Sub leFatcaFFiCategory_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles leFatcaFFiCategory.Validating
        ' Any other text triggers nothing.
        If leFatcaFFiCategory.Text = gDB.GetUserSQL(1371883) Then isipasangide_FATCA_Category1()
    End Sub

End Class
