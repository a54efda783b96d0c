' A master form that, on load, sets up its lookup editors and toolbar, fills dtbh with code-master
' rows, shows the first row, and then locks the form for changes. Option Compare Text makes every
' string comparison here case-insensitive, including the toolbar caption check and the error-code
' test. Closing the form is cancelled unless blnClose is True, and Escape raises AllotSelectedRow
' instead of closing.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports CCMService.Entity
Imports CCMService.Common
Imports TORVEDOR

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private ldToolBar1 As LDToolBar

    ''' <summary>
    ''' Filled by fillbiteamleadagent and bound to DNFillDisplay. On load, the first column of its
    ''' first row picks the record that is displayed.
    ''' </summary>
    Private dtbh As DataTable

    Private tb As LDcommonFunctions

    ''' <summary>
    ''' Set to a message constant when Escape is pressed, before AllotSelectedRow is raised.
    ''' </summary>
    Private mState As String

    Private Event AddClicked As AddClickedEventHandler

    Private Event EditRow As EditRowEventHandler

    ''' <summary>
    ''' Defaults to False, so every close attempt is cancelled until some code sets it to True.
    ''' </summary>
    Dim blnClose As Boolean

    Private Sub frmidbiteamleaderagentmast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If blnClose = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Escape does not close the form. It records a state and raises AllotSelectedRow for whatever
    ''' handles that event.
    ''' </summary>
    Private Sub frmidbiteamleaderagentmast_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            mState = CC.LANG.LD_MessageNo.ID_68896
            RaiseEvent AllotSelectedRow()
        End If
    End Sub

    Private Sub frmidbiteamleaderagentmast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tb.LD_DisableCloseButton(Me.Handle)
        ' Pressing Space closes the dropdown of each lookup editor.
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leAgentCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        'Set the start location of form on top left
        Me.Top = 0
        Me.Left = 0
        Try

            ' Captions for the toolbar, passed to LD_ToolBar in this order.
            Dim obj_ArrayList As ArrayList = New ArrayList()
            With obj_ArrayList
                .Add(CC.LANG.LD_MessageNo.ID_1331368)
                .Add(CC.LANG.LD_MessageNo.ID_1331381)
                .Add(CC.LANG.LD_MessageNo.ID_1331417)
                .Add(CC.LANG.LD_MessageNo.ID_1331436)
                .Add(CC.LANG.LD_MessageNo.ID_1897656)
                .Add(CC.LANG.LD_MessageNo.ID_3656276)
                .Add(CC.LANG.LD_MessageNo.ID_1897688)
                .Add(CC.LANG.LD_MessageNo.ID_1897707)
            End With
            ' The toolbar must be built before the loop below, which enables or disables its
            ' items.
            ldToolBar1.LD_ToolBar(Me, brMainMenu, Bar1, obj_ArrayList)
            fillbiteamleadagent()
            fillbiteamleadtrail()


            ' On an empty table nothing is shown, which avoids indexing a missing first row.
            If dtbh.Rows.Count > 0 Then
                fillDisplay(dtbh.Rows(0).Item(0).ToString())
            End If
            tb.LD_EnableChange(Me, False)

            ' One caption stays disabled and every other item is enabled, whatever its earlier
            ' state.
            For Each item In brMainMenu.Items
                If item.Caption = CC.LANG.LD_MessageNo.ID_71280 Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next

            WaitForm.Instance.ShowWaitForm(CC.LANG.LD_MessageNo.ID_1213146, False)

        Catch objException As Exception
            Dim ErrorLineNumber = 0

            If Regex.IsMatch(objException.StackTrace, CC.LANG.LD_MessageNo.ID_68461) Then
                ' The line number stays 0 when the pattern is missing or matches at the very start
                ' of the trace. Otherwise, the first number in the trace text from six characters
                ' past the match is taken.
                If Val(Regex.Match(objException.StackTrace, CC.LANG.LD_MessageNo.ID_68461).Index) > 0 Then
                    ErrorLineNumber = CInt(Val(Regex.Match(objException.StackTrace.Substring(Regex.Match(objException.StackTrace, CC.LANG.LD_MessageNo.ID_68461).Index + 6), "\d+").Value))
                End If
            End If
            Dim result As DialogResult = XtraMessageBox.Show(Me, CC.LANG.LD_MessageNo.ID_67298 & objException.Message & CC.LANG.LD_MessageNo.ID_1099061 & MethodBase.GetCurrentMethod().Name & CC.LANG.LD_MessageNo.ID_67344 & ErrorLineNumber, CC.LANG.LD_MessageNo.ID_3656295)
        Finally
        End Try
    End Sub

    Private Sub fillbiteamleadagent()
        Dim pmode As String
        Dim dtgetorg As DataTable
        Dim errCode As String
        Try
            errCode = ""
            pmode = ""
            ' Reads the distinct code-master entries for name 'BKAR', sorted by their order
            ' column. The first selected column is CODM_CODE, which is the key the load routine
            ' passes to fillDisplay.
            pmode = pmode + "SELECT distinct CODM_CODE, CODM_DESC, CODM_ORDER FROM COD_MAST WHERE Cod_NAME = 'BKAR'"
            pmode = pmode + " ORDER BY CODM_ORDER"
            ' For one user type only, a random value in [0,1) is stored in the shared
            ' CommonDLL.mAse and appended to the query. The query is logged before and after
            ' EncryptSql, and the encrypted text is what gets sent.
            If CommonDLL.mUserType = CC.LANG.LD_MessageNo.ID_38015 Then

                CommonDLL.mAse = Rnd().ToString()
                pmode = pmode & CC.LANG.LD_MessageNo.ID_38018 & CommonDLL.mAse
                Logger.WriteLog(LogCategory.Normal, CC.LANG.LD_MessageNo.ID_38023 & pmode)
                pmode = CommonCryptoEngine.EncryptSql(pmode, CC.LANG.LD_MessageNo.ID_38056)
                Logger.WriteLog(LogCategory.Normal, CC.LANG.LD_MessageNo.ID_38089 & pmode)
            End If
            dtbh = CommonDLL.GetTableData(pmode, CommonDLL.mUserType)
            ' A message appears only when errCode has at least two characters and its first two
            ' differ from the given code. The text after those two characters is shown.
            If errCode.Trim().Length >= 2 AndAlso errCode.Trim().Substring(0, 2) <> CC.LANG.LD_MessageNo.ID_2104 Then
                Dim result As DialogResult = XtraMessageBox.Show(errCode.Substring(2).Trim(), CC.LANG.LD_MessageNo.ID_1127371 & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' When no rows come back, DNFillDisplay keeps whatever data source it already had.
            If dtbh.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dtbh.DefaultView
            End If

        Catch objException As Exception
            ' The line number is extracted the same way as in the load handler.
            Dim ErrorLineNumber = 0

            If Regex.IsMatch(objException.StackTrace, CC.LANG.LD_MessageNo.ID_68461) Then
                If Val(Regex.Match(objException.StackTrace, CC.LANG.LD_MessageNo.ID_68461).Index) > 0 Then
                    ErrorLineNumber = CInt(Val(Regex.Match(objException.StackTrace.Substring(Regex.Match(objException.StackTrace, CC.LANG.LD_MessageNo.ID_68461).Index + 6), "\d+").Value))
                End If
            End If
            XtraMessageBox.Show(Me, CC.LANG.LD_MessageNo.ID_67298 & objException.Message & CC.LANG.LD_MessageNo.ID_1099061 & MethodBase.GetCurrentMethod().Name & CC.LANG.LD_MessageNo.ID_67344 & ErrorLineNumber, CC.LANG.LD_MessageNo.ID_3656295)
        End Try
    End Sub
End Class
