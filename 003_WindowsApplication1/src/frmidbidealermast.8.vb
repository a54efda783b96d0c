' Restores a saved grid layout and handles window-size and keyboard events for this form. When a
' layout is requested, a query is assembled from string-table entries, optionally passed through
' EncryptSql depending on the client authorisation level, and the fetched rows go to
' LoadSavedLayOut. Maximizing the form sends the menu form's logo controls to the back. Key
' presses drive the record navigator or open help, unless strTrans holds one of two blocking
' values. Option Compare Text makes every string comparison here, including those against strTrans
' and gstrClntAuthLvl, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports Oracle.ManagedDataAccess.Client
Imports System.Windows.Forms
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Read only by KeyDown, where it gates the navigation and help keys.
    ''' </summary>
    Dim strTrans As String

    Private Delegate Sub DLoadGridViewLayout()
    Private Delegate Sub DLoadControls()
    Private Delegate Sub DFillCombos()
    Private Delegate Sub DBindData()
    Private Delegate Sub DRefreshGrid()
    Private Delegate Sub DClearControls()
    Private Delegate Sub DEnableControls()
    Private Delegate Sub DDisableControls()
    Private Delegate Sub DShowData()

    ''' <summary>
    ''' Runs whenever LoadLayoutRequested is raised; any exception goes to ExceptionHandler instead
    ''' of reaching the code that raised the event.
    ''' </summary>
    Private Sub LoadGridViewLayout() Handles Me.LoadLayoutRequested
        Try
            Dim strsql As String = ""
            Dim strFilters As String = ""

            strsql = ""
            ' The query is made only of string-table pieces appended in a fixed order with no
            ' separators, so reordering or dropping a piece changes the SQL text.
            strsql = strsql & StringTable.GetString(5000338)
            strsql = strsql & StringTable.GetString(5000532)
            strsql = strsql & StringTable.GetString(5000710)
            strsql = strsql & StringTable.GetString(5000886)
            strsql = strsql & StringTable.GetString(5001138)
            strsql = strsql & StringTable.GetString(5001348)
            strsql = strsql & StringTable.GetString(5001568)
            strsql = strsql & StringTable.GetString(5001708)
            strsql = strsql & StringTable.GetString(5001870)
            strsql = strsql & StringTable.GetString(5002074)
            strsql = strsql & StringTable.GetString(5002220)
            strsql = strsql & StringTable.GetString(5002390)
            strsql = strsql & StringTable.GetString(5002578)
            strsql = strsql & StringTable.GetString(5002736)
            strsql = strsql & StringTable.GetString(5002940)
            strsql = strsql & StringTable.GetString(5003106)
            strsql = strsql & StringTable.GetString(4999179)
            strsql = strsql & StringTable.GetString(4999341)
            strsql = strsql & StringTable.GetString(4999487)
            strsql = strsql & StringTable.GetString(4999733)
            strsql = strsql & StringTable.GetString(4999891)
            strsql = strsql & StringTable.GetString(5000033)

            ' Rnd returns a value in [0, 1), which is stored in GClntVarRefID and appended to the
            ' query. The text is logged before and after EncryptSql, and the transformed text is
            ' what GetTableValues receives.
            If gstrClntAuthLvl = StringTable.GetString(38015) Then
                GClntVarRefID = Rnd()
                strsql = strsql & StringTable.GetString(38018) & GClntVarRefID
                Logger.WriteLog(LogCategory.Warning, StringTable.GetString(38023) & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, StringTable.GetString(38056))
                Logger.WriteLog(LogCategory.Warning, StringTable.GetString(38089) & strsql)
            End If
            Dim dtView As DataTable = GetTableValues(strsql, gstrClntAuthLvl)

            ' A Nothing result or zero rows leaves the current layout untouched.
            If Not dtView Is Nothing Then
                If dtView.Rows.Count > 0 Then
                    LoadSavedLayOut(dtView, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub frmidbidealermast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Only maximizing changes anything; the Minimized and Normal branch makes no change.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With

        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

    Private Sub frmidbidealermast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If strTrans <> StringTable.GetString(135876) And strTrans <> StringTable.GetString(149407) Then
            ' KeyCode ignores modifiers, so Shift+P or Ctrl+N also move the navigator.
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                ' The help file path is the application startup folder joined to a string-table
                ' entry, opened at a topic ID.
                Help.ShowHelp(Me, Application.StartupPath & StringTable.GetString(809727), HelpNavigator.TopicId, StringTable.GetString(5005155))
            End If
        End If
    End Sub
End Class
