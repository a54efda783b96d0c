' Runs the master-record form: on load it sets up lookups and the toolbar, fills gMasterTable and
' the grid through FillDefault, calls FillDetails, then shows the first row's record. gMasterTable
' is shared state: FillDefault writes it and Load reads it afterward. Closing is blocked unless
' mbAllowClose is True. Option Compare Text makes string comparisons such as the status check
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text.Json
Imports ProLib
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports CCMService.Common


Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event FormEvent1 As FormEvent1EventHandler
    Private Event FormEvent2 As FormEvent2EventHandler
    Private Event FormEvent3 As FormEvent3EventHandler
    Private Event cancel As cancelEventHandler
    Private Event FormEvent4 As FormEvent4EventHandler
    Private Event FormEvent5 As FormEvent5EventHandler
    Private Event FormEvent6 As FormEvent6EventHandler
    Private Event FormEvent7 As FormEvent7EventHandler
    Private Event FormEvent8 As FormEvent8EventHandler

    ''' <summary>
    ''' Any close is cancelled while mbAllowClose is False, so the form closes only after other code
    ''' sets that flag.
    ''' </summary>
    Private Sub frmidbidsamast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbAllowClose = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmidbidsamast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' msReturnValue is set before cancel is raised, so handlers of cancel can read it.
        If e.KeyChar = Chr(Keys.Escape) Then
            msReturnValue = LD_Messages(68896)
            RaiseEvent cancel()
        End If
    End Sub
    Private Sub frmidbidsamast_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Space is set as the key that closes each of the four lookup dropdowns.
        leRegionCode.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leBranchCode.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        cm_NoCloseButton.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0 : Me.Left = 0
        Try
            Dim raa As New ArrayList
            ' The order of the Add calls sets the order of the captions passed to LD_ToolBar.
            With raa
                Dim rbSave As Integer = .Add(LD_Messages(1331368))
                Dim rbDelete As Integer = .Add(LD_Messages(1331381))
                Dim rbAdd As Integer = .Add(LD_Messages(1331417))
                Dim rbCoverPages As Integer = .Add(LD_Messages(1331436))
                Dim rbPrint As Integer = .Add(LD_Messages(1897656))
                Dim rbPDF As Integer = .Add(LD_Messages(3656276))
                Dim rbExit As Integer = .Add(LD_Messages(1897688))
                Dim rbHelp As Integer = .Add(LD_Messages(1897707))
            End With
            LD_ToolBar(Me, brMainMenu, Bar1, raa)
            ' FillDefault must run before the row check below, because it fills gMasterTable.
            FillDefault()
            FillDetails()
            If gMasterTable.Rows.Count > 0 Then
                ' The first column of the first row is passed as the key of the record to show.
                ShowAllDatas(gMasterTable.Rows(0)(0).ToString)
            End If
            cm_NoCloseButton.LD_EnableChange(Me, False)
            ' Each toolbar item whose Tag matches that message is disabled, and every other item
            ' is enabled.
            For Each item In brMainMenu.Items
                If item.Tag = LD_Messages(71280) Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            WaitForm.Instance(LD_Messages(1213146), Nothing) = False
        Catch ex As Exception
            LD_ExceptionHndlr(ex, Me)
        End Try
    End Sub

    Private Sub FillDefault()
        Try
            Dim ls_Sql As String
            Dim ls_Act As String = ""
            ls_Sql = ""
            ls_Sql = ls_Sql & LD_Messages(5005445)
            ls_Sql = ls_Sql & LD_Messages(5005526)
            ls_Sql = ls_Sql & LD_Messages(5005583)
            ' Only for this database value is a random key appended, and the query is logged both
            ' before and after it is encrypted.
            If gsProductivityDB = LD_Messages(38015) Then
                gsRandKey = Rnd()
                ls_Sql = ls_Sql & LD_Messages(38018) & gsRandKey
                Logger.WriteLog(LogCategory.Info, LD_Messages(38023) & ls_Sql)
                ls_Sql = CommonCryptoEngine.EncryptSql(ls_Sql, LD_Messages(38056))
                Logger.WriteLog(LogCategory.Info, LD_Messages(38089) & ls_Sql)
            End If
            gMasterTable = gDire_Svce.LD_GET(ls_Sql, giImage_UserID, gsImage_Session, giImage_Version(0), ls_Act, gsProductivityDB)
            ' The first two characters of the trimmed status must match the success code.
            ' Otherwise the text from the third character on is shown.
            If ls_Act.Trim().Substring(0, 2) <> LD_Messages(2104) Then
                XtraMessageBox.Show(ls_Act.Substring(2).Trim(), LD_Messages(1127371) & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The grid is bound only when rows came back. With no rows, it keeps whatever source
            ' it had.
            If gMasterTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = gMasterTable.DefaultView
            End If
        Catch ex As Exception
            LD_ExceptionHndlr(ex, Me)
        End Try
    End Sub
End Class
