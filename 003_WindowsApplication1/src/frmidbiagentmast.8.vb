' Loads one agent record from clmagent_master into this form, and handles window resizing and
' shortcut keys. FillData runs when the form raises its fill-data request. It queries the row by
' ROWID and hands the table to the shared display filler, stopping with an error box if the data
' layer returns a message. Key presses step the record navigator or open help, except in find or
' view mode. Option Compare Text makes the string comparisons on the operation mode
' case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Current operation mode, compared with DataAction constants in the key handler, where find
    ''' and view modes switch shortcuts off.
    ''' </summary>
    Dim _form_OPeration As String

    ''' <summary>
    ''' Each delegate is a parameterless signature for one request; FillData below is wired to the
    ''' fill-data request through Handles.
    ''' </summary>
    Private Delegate Sub FillDataRequestedEventHandler()
    Private Delegate Sub AddRequestedEventHandler()
    Private Delegate Sub EditRequestedEventHandler()
    Private Delegate Sub DeleteRequestedEventHandler()
    Private Delegate Sub SaveRequestedEventHandler()
    Private Delegate Sub CancelRequestedEventHandler()
    Private Delegate Sub FindRequestedEventHandler()
    Private Delegate Sub ViewRequestedEventHandler()
    Private Delegate Sub CloseRequestedEventHandler()

    Private Sub FillData() Handles Me.FillDataRequested
        Dim strSql As String = ""
        Dim strMessage As String = ""
        Dim dt As New DataTable

        strSql &= "SELECT ROWID ,user_id ,created_dt ,created_by ,modified_dt ,modified_by ,ca_license_id ,agent_code "
        strSql &= ", agent_name ,performance_flag ,appointment_date ,communication_add_l1 ,communication_add_l2 , communication_phone ,communication_fax ,communication_mobile ,communication_email ,insurer_id "
        ' appointment_as is aliased to branch_code, so the display filler sees it under that
        ' column name.
        strSql &= ", validity_period_from ,validity_period_to ,relationship_id_ao ,name_insurance_coordinator , resident_territory_code ,agent_photo ,appointment_as AS branch_code "
        strSql &= "FROM clmagent_master WHERE ROWID= :ID "

        If init.CCMDBMS = DBMS_ORACLE Then
            ' For Oracle, a random number is appended as a trailing SQL comment, so the statement
            ' text differs on each call without changing what it selects; the text is then logged
            ' and encrypted before it is sent.
            init.SqlRandomValue = CStr(Rnd())
            strSql = strSql & " --" & init.SqlRandomValue
            CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Plain SQL query: " & strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "ENCRYPTION_KEY_PLACEHOLDER")
            CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Encrypted SQL query: " & strSql)
        End If

        dt = CommonDAL.GetDataTable(strSql, init.CCMServer, init.CCMDatabase, init.CCMConnection(0), strMessage, init.CCMDBMS)
        ' Any non-empty message from the data layer counts as failure, and the form is left
        ' unfilled.
        If Not String.IsNullOrEmpty(strMessage) Then
            MessageBox.Show(strMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        CommonFormDisplayFunctions.FillFormDisplay(dt, Me, True, Nothing, Nothing, False, True, False)
    End Sub

    Private Sub frmidbiagentmast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When maximized, the menu form's logo and motto controls are sent to the back of their
        ' z-order.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If

    End Sub

    Private Sub frmidbiagentmast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' P and N press the navigator's previous and next buttons, so the same handlers run as for
        ' a mouse click.
        If _form_OPeration <> DataAction.Form_Find And _form_OPeration <> DataAction.Form_View Then
            If (e.KeyCode = Keys.P) Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf (e.KeyCode = Keys.N) Then

                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.[Next])
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the help file under the application folder at the topic id named after
                ' this form.
                Help.ShowHelp(Me, Application.StartupPath + DataAction.Help_PATH_NAME, HelpNavigator.TopicId, "frmidbiagentmast")
            End If
        End If
    End Sub

End Class
