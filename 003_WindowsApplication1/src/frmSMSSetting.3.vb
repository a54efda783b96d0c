' Lets the user view the SMS provider settings stored in the datamainp table and save them back.
' On load it builds the toolbar, reads datamainp into dt, binds dt to the navigator, locks
' editing, fills the provider grid and shows the first row. Menu clicks are turned into the form's
' own events, and UpdateClick leads to BtnExit_Click. That handler writes the text boxes back as
' "column = value" strings through LDOraDB.fnExecUpdateQuery. SMSMode, StrWorkstation and LastID
' decide which workstation value is saved and which keys the form reacts to. Option Compare Text
' makes every string comparison here case-insensitive, including SMSMode checks and menu item
' names.
Option Compare Text

Imports DevExpress.XtraEditors
Imports ccm_plugins.Language.frmSMSSetting
Imports CCMService.Common

Partial Public Class frmSMSSetting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Raised by BrMainMenu_ItemClick according to the clicked item's name, and handled inside the
    ''' form through Handles Me clauses.
    ''' </summary>
    Public Event FillClick As FillClickEventHandler
    Public Event UpdateClick As UpdateClickEventHandler
    Public Event HelpClick As HelpClickEventHandler
    Public Event ExitClick As ExitClickEventHandler
    Public Event PrevClick As PrevClickEventHandler
    Public Event NextClick As NextClickEventHandler

    Private ToolBar As LDToolBar
    ''' <summary>
    ''' Holds the datamainp rows read by DisplayFields and serves as the navigator's data source;
    ''' Load reads its first row's first column.
    ''' </summary>
    Private dt As DataTable
    Private LDComFun As LDcommonFunctions
    ''' <summary>
    ''' "1" or "2" selects what is written to smsworkst and enables the Escape and F1 keys; any
    ''' other value makes P and N page the navigator instead.
    ''' </summary>
    Private SMSMode As String
    ''' <summary>
    ''' Written as smsworkst in mode "2"; after a successful save in mode "1" it takes the numeric
    ''' workstation value.
    ''' </summary>
    Private LastID As Integer
    Private StrWorkstation As String

    ''' <summary>
    ''' Handles UpdateClick. Yes saves and exits, No returns with nothing changed, and Cancel exits
    ''' through ToolBarExits without saving.
    ''' </summary>
    Private Sub BtnExit_Click() Handles Me.UpdateClick
        Try
            Dim DB_ans As String
            DB_ans = XtraMessageBox.Show(Save_Chg, XtraGeneralText.updtMsgCaptn & Me.Text, MessageBoxButtons.YesNoCancel)
            If DB_ans = MsgBoxResult.Yes Then
                WaitForm.Instance("visible", Me) = True
                Dim i As String
                Dim lcollist As New ArrayList
                ' The first entry names the target table; every later entry is a "column = value"
                ' string passed to fnExecUpdateQuery in the "U" mode.
                With lcollist
                    .Add("datamainp")
                    .Add("ssmode = " & SMSMode)

                    ' Mode "1" stores Val of the workstation text, so "12A" becomes 12 and
                    ' non-numeric text becomes 0; mode "2" stores LastID; any other mode leaves
                    ' smsworkst out.
                    If SMSMode = "1" Then
                        .Add("smsworkst =" & Val(StrWorkstation))
                    ElseIf SMSMode = "2" Then
                        .Add("smsworkst =" & LastID)
                    End If

                    ' Values are trimmed and appended unquoted, exactly as typed.
                    .Add("sslink = " & ctxtProviderLink.Text.ToString.Trim)
                    .Add("ssuserlbl = " & ctxtUserCaption.Text.ToString.Trim)
                    .Add("ssusercon = " & ctxtUserID.Text.ToString.Trim)
                    .Add("sspasslbl = " & ctxtPasswdCaption.Text.ToString.Trim)
                    .Add("sspasscon = " & ctxtPassword.Text.ToString.Trim)
                    .Add("ssphonelbl = " & ctxtPhoneCaption.Text.ToString.Trim)
                    .Add("ssmsglbl = " & ctxtMsgCaption.Text.ToString.Trim)
                    .Add("ssflashlbl = " & ctxtFlashCaption.Text.ToString.Trim)
                    .Add("ssflashmsg = " & ctxtFlashMsg.Text.ToString.Trim)
                    .Add("ssmsgsender = " & ctxtMsgSender.Text.ToString.Trim)
                End With
                i = LDOraDB.fnExecUpdateQuery("U", lcollist, clientlevel.StrEncString, clientlevel.StrEncString2, clientlevel.IntEncCount(0), 1)

                ' The wait form is hidden before either result message box appears.
                WaitForm.Instance("visible", Nothing) = False

                ' The first two characters are a status code and the rest is a message. For
                ' example, "00Saved" counts as success and shows "Saved". Any other code shows its
                ' message and leaves the form open.
                If i.Substring(0, 2) <> "00" Then
                    Dim DB_ans1 As DialogResult
                    DB_ans1 = XtraMessageBox.Show(i.Substring(2), XtraGeneralText.updtMsgCaptn & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(i.Substring(2), XtraGeneralText.updtMsgCaptn & Me.Text, MessageBoxButtons.OK)
                    If SMSMode = "1" Then
                        ' Keeps LastID equal to the workstation just saved; CInt throws on
                        ' non-numeric text, and the Catch below reports it.
                        LastID = CInt(StrWorkstation)
                    End If
                End If
                lcollist.Clear()
                ToolBarExits()
            ElseIf DB_ans = MsgBoxResult.No Then
                Exit Sub
            ElseIf DB_ans = MsgBoxResult.Cancel Then
                ToolBarExits()
            End If
        Catch exp As Exception
            Dim ExceptionErr As Exception = exp
            clientlevel.ShowErrorMessage(ExceptionErr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Because Load sets KeyPreview, these keys reach the form even while a text box has focus.
    ''' </summary>
    Private Sub frmSMSSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If SMSMode = "1" Or SMSMode = "2" Then
                If e.KeyCode = Keys.Escape Then
                    Dim DB_ans As DialogResult
                    DB_ans = XtraMessageBox.Show(Exit_Yn, XtraGeneralText.updtMsgCaptn & Me.Text, MessageBoxButtons.YesNo)
                    If DB_ans = DialogResult.Yes Then
                        If e.KeyCode = Keys.Escape Then
                            ToolBarExits()
                        End If
                    Else
                        Exit Sub
                    End If
                ElseIf e.KeyCode = Keys.F1 Then
                    ' Opens topic 3111 in ccm.chm from the application's startup folder.
                    Help.ShowHelp(Me, Application.StartupPath & "/ccm.chm", HelpNavigator.TopicId, "3111")
                End If
            Else
                If e.KeyCode = Keys.P Then
                    ' Clicking the navigator's own buttons moves dt's current row, just as a mouse
                    ' click would.
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.[Next])
                End If
            End If
        Catch exp As Exception
            Dim ExceptionErr As Exception = exp
            clientlevel.ShowErrorMessage(ExceptionErr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters here: DisplayFields must fill dt before the first row is read. If
    ''' DisplayFields fails, dt stays Nothing and dt.Rows throws into this Catch.
    ''' </summary>
    Private Sub frmSMSSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LDComFun.LD_DisableCloseButton(Handle)
        Top = 0
        Left = 0
        Try
            Me.KeyPreview = True
            Dim lcollist As New ArrayList
            Dim GetRestPri As String = ""

            With lcollist
                .Add("mnuFill")
                .Add("mnuUpdt")
                .Add("mnuNext")
                .Add("mnuPrev")
                .Add("mnuHelp")
                .Add("mnuExit")
            End With
            ToolBar.LD_ToolBar(Me, BrMainMenu, brToolBar, lcollist)
            DisplayFields()
            ' Input controls start read-only.
            LDComFun.LD_EnableChange(Me, False)
            ' Only mnuFill is disabled; each item's caption is replaced by its name.
            For Each brItm As Object In BrMainMenu.Items
                If brItm.Name = "mnuFill" Then
                    brItm.Enabled = False
                Else
                    brItm.Enabled = True
                End If
                brItm.Caption = brItm.Name
            Next
            fillDataInGrid1()
            If dt.Rows.Count > 0 Then
                FillDisplayFields(dt.Rows(0).Item(0).ToString)
            End If
            WaitForm.Instance("visible", Nothing) = False
        Catch exp As Exception
            Dim ExceptionErr As Exception = exp
            clientlevel.ShowErrorMessage(ExceptionErr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Names that match none of the items are ignored.
    ''' </summary>
    Private Sub BrMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick
        Try
            If e.Item.Name = "mnuUpdt" Then
                RaiseEvent UpdateClick()
            ElseIf e.Item.Name = "mnuHelp" Then
                RaiseEvent HelpClick()
            ElseIf e.Item.Name = "mnuExit" Then
                RaiseEvent ExitClick()
            ElseIf e.Item.Name = "mnuFill" Then
                RaiseEvent FillClick()
            ElseIf e.Item.Name = "mnuNext" Then
                RaiseEvent NextClick()
            ElseIf e.Item.Name = "mnuPrev" Then
                RaiseEvent PrevClick()
            End If
        Catch exp As Exception
            Dim ExceptionErr As Exception = exp
            clientlevel.ShowErrorMessage(ExceptionErr, Me)
        End Try
    End Sub

#Region "---------------------------------Interface Method's-------------------------------------"
    ''' <summary>
    ''' Lists the presets of form 132, each with the login name of the user who last updated it,
    ''' ordered by pvid. The grid is bound only when rows come back, so an empty result leaves the
    ''' grid as it was.
    ''' </summary>
    Private Sub fillDataInGrid1()
        Try
            Dim dtl As DataTable
            dtl = New DataTable
            dtl = Nothing
            Dim strWhat As String = ""
            Dim strCriteria As String = ""
            strCriteria += "Select MS.pvid,"
            strCriteria += "MS.smstitle,"
            strCriteria += "MS.pvisdefault,"
            strCriteria += " l.login_name"
            strCriteria += " from mnupresetsp MS,"
            strCriteria += "Login L"
            strCriteria += " where MS.psupdtuserid"
            strCriteria += " = l.Login_id"
            strCriteria += " And"
            strCriteria += " MS.formid"
            strCriteria += "=132"
            strCriteria += " Order by"
            strCriteria += " 1"

            ' Only for Oracle: a random number is appended as an SQL comment, so each query text
            ' differs, and the query is then encrypted. Both the plain and the encrypted text are
            ' logged.
            If clientlevel.MessagingSystems = "ORACLE" Then
                clientlevel.StrRndValue = CStr(Rnd())
                strCriteria = strCriteria & " --" & clientlevel.StrRndValue
                Logger.WriteLog(LogCategory.Info, "Query before Encrypt:" & strCriteria)
                strCriteria = CommonCryptoEngine.EncryptSql(strCriteria, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Info, "Query After Encrypt:" & strCriteria)
            End If
            dtl = LDOraDB.fnExecuteSqlString(strCriteria, clientlevel.StrEncString, clientlevel.StrEncString2, clientlevel.IntEncCount(0), strWhat, clientlevel.MessagingSystems)

            If dtl.Rows.Count > 0 Then
                gcSMSProvider.DataSource = dtl.DefaultView
                grvwSMSProvider.OptionsView.ColumnAutoWidth = False
                grvwSMSProvider.OptionsBehavior.Editable = False
                clientlevel.LD_DefineGrid(grvwSMSProvider)
            End If
        Catch exp As Exception
            Dim ExceptionErr As Exception = exp
            clientlevel.ShowErrorMessage(ExceptionErr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' dt is reset to Nothing first, so a failed query leaves Nothing rather than the old rows.
    ''' </summary>
    Private Sub DisplayFields()
        Try
            dt = Nothing
            ' This local variable hides the LDComFun field inside this method and is passed as an
            ' empty string argument.
            Dim LDComFun As String = ""
            Dim strCriteria As String = ""
            strCriteria += "Select * from datamainp"
            strCriteria += " Order by"
            strCriteria += " 1"

            If clientlevel.MessagingSystems = "ORACLE" Then
                clientlevel.StrRndValue = CStr(Rnd())
                strCriteria = strCriteria & " --" & clientlevel.StrRndValue
                Logger.WriteLog(LogCategory.Info, "Query before Encrypt:" & strCriteria)
                strCriteria = CommonCryptoEngine.EncryptSql(strCriteria, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Info, "Query After Encrypt:" & strCriteria)
            End If

            dt = LDOraDB.fnExecuteSqlString(strCriteria, clientlevel.StrEncString, clientlevel.StrEncString2, clientlevel.IntEncCount(0), LDComFun, clientlevel.MessagingSystems)
            ' Binding the navigator to dt lets Prev and Next, and the P and N keys, step through
            ' the datamainp rows.
            dnFillDisplay.DataSource = dt

        Catch exp As Exception
            Dim ExceptionErr As Exception = exp
            clientlevel.ShowErrorMessage(ExceptionErr, Me)
        End Try
    End Sub
#End Region
End Class
