' Supports a screen for editing brokerage rates. The rates are held in five grids: jobbing,
' delivery, turnover, carry-forward and extra. When the firm number validates, the selection
' controls are unlocked and each grid's rate column gets a lookup list of that firm's rate codes.
' Refresh checks the client, branch and family choices, loads the data through FillRateType1,
' makes the grids editable and locks itself until the firm is validated again. Exit asks for
' confirmation, re-enables menu items on frmMenu, closes the form and records an audit entry.
' Option Compare Text makes string tests such as gEncrypt = "Y" case-insensitive, so "y" also
' switches encryption on.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Authentication
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraBars.Commands
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nothing happens unless the user answers Yes. Any exception, including one from the audit
    ''' call, is handed to register with this form instead of propagating.
    ''' </summary>
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show(CCMMessages.GetMessage(1800114), "CCM - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The flag is set before Close, so anything that runs while the form is closing
                ' already sees a confirmed exit.
                formclosed = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldclbrokchange.Enabled = True
                    ' Close sits inside the With block, but only frmMenu members are used there.
                    ' The audit entry is therefore recorded after this form has closed.
                    Me.Close()
                End With

                ' Audit: Exit
                WindowsApplication1.ActionAudit.Instance.RegisterAction(WindowsApplication1.ActionAudit.UserAction.Exit, frmMenu.mnuldclbrokchange)
            End If
        Catch ex As Exception
            register(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the selection and picks a client key (sstring). It then loads rates through
    ''' FillRateType1 and switches the form into edit mode. Every failed check shows a message,
    ''' focuses the offending control and exits before the audit or the load.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click

        Try
            Dim sstring As String = "" 'SCR 48552 
            '--Start 48673
            If ccboFirmnumber.Text = "" Then
                Dim dgl As DialogResult = XtraMessageBox.Show(CCMMessages.GetMessage(5203214), "CCM - " + Me.Text) ' Please enter Firm Number...
                Dim xfocus = ccboFirmnumber.Focus
                Exit Sub
            Else
                ' Index 1 selects by client, branch and family. Each is required only when its
                ' "entire" checkbox is unchecked (CheckState 0). For example, with chkentireclient
                ' ticked and ccboclient blank, the client check passes and sstring is set to the
                ' blank combo text at the end of this branch.
                If Rdgrprecselection.SelectedIndex = 1 Then
                    If ((Me.chkentireclient.CheckState = 0)) Then
                        If (ccboclient.Text = ("")) Then
                            Dim dgl As DialogResult = XtraMessageBox.Show(CCMMessages.GetMessage(5203245), "CCM - " + Me.Text) ' Please select Client...
                            Dim xfocus = ccboclient.Focus
                            Exit Sub
                        End If
                    End If

                    If ((Me.chkEntirebranch.CheckState = 0)) Then
                        If (ccboBranch.EditValue = ("")) Then
                            XtraMessageBox.Show(CCMMessages.GetMessage(5203284), "CCM - " + Me.Text)
                            Dim xfocus = ccboBranch.Focus
                            Exit Sub
                        End If
                    End If

                    If ((Me.chkentirefamily.CheckState = 0)) Then
                        If (ccbofamily.EditValue = ("")) Then
                            Dim dgl As DialogResult = XtraMessageBox.Show(CCMMessages.GetMessage(5203319), "CCM - " + Me.Text) ' Please select family...
                            Dim xfocus = ccbofamily.Focus
                            Exit Sub
                        End If
                    End If
                    sstring = ccboclient.Text

                Else
                    ' Any other index, including -1 with nothing selected, uses the typed client
                    ' code. Trim rejects input made only of spaces, but the untrimmed text is what
                    ' gets stored in sstring.
                    If ctxtldclientcode.Text.ToString().Trim() = "" Then
                        XtraMessageBox.Show(CCMMessages.GetMessage(5203245), "CCM - " + Me.Text)
                        Dim xfocus = ctxtldclientcode.Focus()
                        Exit Sub
                    Else
                        sstring = ctxtldclientcode.Text
                    End If
                End If

                If sstring = "" Then
                    sstring = ccboclient.Text
                End If
                ' The audit entry is written only after every validation has passed.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuldclbrokchange)

            End If

            ' The firm argument comes from ctxtFirmnumber, not from the ccboFirmnumber combo
            ' checked above.
            FillRateType1(ctxtFirmnumber.Text, sstring)

            'Purpose : To enable grid to be editable
            grvwextrabrokerage.OptionsBehavior.Editable = True
            ' The grids become editable only after data has been loaded into them.
            grvwldcarryforbrokerage.OptionsBehavior.Editable = True
            grvwlddeliverybrokerage.OptionsBehavior.Editable = True
            grvwldjobbingbrokerage.OptionsBehavior.Editable = True
            grvwldturnoverbrokerage.OptionsBehavior.Editable = True

            'Purpose : To Disable toolbar once after refreshing the display
            cmdRefresh.Enabled = False
            rdgrpclienttype.Properties.ReadOnly = True
            cmdExit.Enabled = True
            cmdSave.Enabled = True
            cmdExcel.Enabled = False
            strMode = "edit"
        Catch ex As Exception
            register(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same BrokerageRate lookup query five times for the firm in ccboFirmnumber. Each
    ''' result is bound to one repository lookup, which becomes the editor of column index 2 in one
    ''' grid. If a query returns Nothing or no rows, that grid keeps whatever editor it had before.
    ''' </summary>
    Private Sub FillBrokerageLookUp()
        Dim strsql As String = ""
        Dim dtlookup As DataTable = Nothing
        Dim lerror As String = ""
        strsql = ""
        strsql = strsql & " select distinct LKP_Codevalue  , LKP_Codevalue as Description "
        ' Single quotes in the firm text are doubled so the value stays inside the SQL literal.
        ' For example, A'1 becomes A''1.
        strsql = strsql & " from CMS_CodeLookup_LKP  join CMN_Firm_FRM on FRM_Schema=LKP_Schema and  FRM_FirmNo= '" & ccboFirmnumber.Text.Replace("'", "''") & "'"
        strsql = strsql & " where  LKP_CodeType='BrokerageRate' "
        ' When encryption is on, a new Rnd value is stored in the shared gQueryNonce and appended
        ' to the query, which is then encrypted. The query text is logged both before and after
        ' encryption. Because gQueryNonce is overwritten before each of the five queries, it only
        ' ever holds the nonce of the latest one.
        If gEncrypt = "Y" Then
            gQueryNonce = CStr(Rnd())
            strsql = strsql & "<nonce-prefix>" & gQueryNonce
            Logger.WriteLog(LogCategory.Info, "Before Encryption" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "After Encryption" + strsql)
        End If
        ' The decision to bind is based on the returned table, not on the lerror text.
        dtlookup = dbSQL.ExecuteDatatable(strsql, Passphrase, _master, _server(0), lerror, gEncrypt)

        If Not dtlookup Is Nothing Then
            If dtlookup.Rows.Count > 0 Then
                With Me.rpglkpJobbingRate
                    ' Value and display use the same code column, so a cell stores exactly the
                    ' code it shows.
                    .ValueMember = Trim("LKP_CodeValue")
                    .DisplayMember = Trim("LKP_CodeValue")
                    .DataSource = dtlookup.DefaultView
                    ' Space closes the drop-down. Hiding the text editor means a rate can only be
                    ' picked from the list, not typed.
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With

                ' The column is chosen by position, so reordering the grid's columns would attach
                ' the list to a different field.
                grvwldjobbingbrokerage.Columns(2).ColumnEdit = Me.rpglkpJobbingRate
            End If
        End If
        ' The reference is cleared so the next block starts without the previous table.
        dtlookup = Nothing


        ' Second pass of the same query and binding, this time for the delivery grid.
        strsql = ""
        strsql = strsql & " select distinct LKP_Codevalue  , LKP_Codevalue as Description "
        strsql = strsql & " from CMS_CodeLookup_LKP  join CMN_Firm_FRM on FRM_Schema=LKP_Schema and  FRM_FirmNo= '" & ccboFirmnumber.Text.Replace("'", "''") & "'"
        strsql = strsql & " where  LKP_CodeType='BrokerageRate' "

        If gEncrypt = "Y" Then
            gQueryNonce = CStr(Rnd())
            strsql = strsql & "<nonce-prefix>" & gQueryNonce
            Logger.WriteLog(LogCategory.Info, "Before Encryption" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "After Encryption" + strsql)
        End If
        dtlookup = dbSQL.ExecuteDatatable(strsql, Passphrase, _master, _server(0), lerror, gEncrypt)

        If Not dtlookup Is Nothing Then
            If dtlookup.Rows.Count > 0 Then
                With Me.rpglkpDeliveryRate
                    .ValueMember = Trim("LKP_CodeValue")
                    .DisplayMember = Trim("LKP_CodeValue")
                    .DataSource = dtlookup.DefaultView
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With

                grvwlddeliverybrokerage.Columns(2).ColumnEdit = Me.rpglkpDeliveryRate
            End If
        End If
        dtlookup = Nothing

        ' Third pass, for the turnover grid.
        strsql = ""
        strsql = strsql & " select distinct LKP_Codevalue  , LKP_Codevalue as Description "
        strsql = strsql & " from CMS_CodeLookup_LKP  join CMN_Firm_FRM on FRM_Schema=LKP_Schema and  FRM_FirmNo= '" & ccboFirmnumber.Text.Replace("'", "''") & "'"
        strsql = strsql & " where  LKP_CodeType='BrokerageRate' "
        If gEncrypt = "Y" Then
            gQueryNonce = CStr(Rnd())
            strsql = strsql & "<nonce-prefix>" & gQueryNonce
            Logger.WriteLog(LogCategory.Info, "Before Encryption" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "After Encryption" + strsql)
        End If
        dtlookup = dbSQL.ExecuteDatatable(strsql, Passphrase, _master, _server(0), lerror, gEncrypt)

        If Not dtlookup Is Nothing Then
            If dtlookup.Rows.Count > 0 Then
                With Me.rpglkpTurnoverRate
                    .ValueMember = Trim("LKP_CodeValue")
                    .DisplayMember = Trim("LKP_CodeValue")
                    .DataSource = dtlookup.DefaultView
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With

                grvwldturnoverbrokerage.Columns(2).ColumnEdit = Me.rpglkpTurnoverRate
            End If
        End If
        dtlookup = Nothing

        'for extra
        strsql = ""
        ' Fourth pass, for the extra brokerage grid.
        strsql = strsql & " select distinct LKP_Codevalue  , LKP_Codevalue as Description "
        strsql = strsql & " from CMS_CodeLookup_LKP  join CMN_Firm_FRM on FRM_Schema=LKP_Schema and  FRM_FirmNo= '" & ccboFirmnumber.Text.Replace("'", "''") & "'"
        strsql = strsql & " where  LKP_CodeType='BrokerageRate' "
        If gEncrypt = "Y" Then
            gQueryNonce = CStr(Rnd())
            strsql = strsql & "<nonce-prefix>" & gQueryNonce
            Logger.WriteLog(LogCategory.Info, "Before Encryption" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "After Encryption" + strsql)
        End If
        dtlookup = dbSQL.ExecuteDatatable(strsql, Passphrase, _master, _server(0), lerror, gEncrypt)

        If Not dtlookup Is Nothing Then
            If dtlookup.Rows.Count > 0 Then
                With Me.rpglkpExtraRate
                    .ValueMember = Trim("LKP_CodeValue")
                    .DisplayMember = Trim("LKP_CodeValue")
                    .DataSource = dtlookup.DefaultView
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With

                ' The extra grid's rate column also sits at index 2.
                grvwextrabrokerage.Columns(2).ColumnEdit = Me.rpglkpExtraRate
            End If
        End If
        dtlookup = Nothing

        strsql = ""
        ' Fifth and last pass, for the carry-forward grid.
        strsql = strsql & " select distinct LKP_Codevalue  , LKP_Codevalue as Description "
        strsql = strsql & " from CMS_CodeLookup_LKP  join CMN_Firm_FRM on FRM_Schema=LKP_Schema and  FRM_FirmNo= '" & ccboFirmnumber.Text.Replace("'", "''") & "'"
        strsql = strsql & " where  LKP_CodeType='BrokerageRate' "
        If gEncrypt = "Y" Then
            gQueryNonce = CStr(Rnd())
            strsql = strsql & "<nonce-prefix>" & gQueryNonce
            Logger.WriteLog(LogCategory.Info, "Before Encryption" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "After Encryption" + strsql)
        End If
        dtlookup = dbSQL.ExecuteDatatable(strsql, Passphrase, _master, _server(0), lerror, gEncrypt)

        If Not dtlookup Is Nothing Then
            If dtlookup.Rows.Count > 0 Then

                With Me.rpglkpCarryforRate
                    .ValueMember = Trim("LKP_CodeValue")
                    .DisplayMember = Trim("LKP_CodeValue")
                    .DataSource = dtlookup.DefaultView
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With

                ' After this, each of the five grids whose query returned rows has its own lookup
                ' editor on column 2.
                grvwldcarryforbrokerage.Columns(2).ColumnEdit = Me.rpglkpCarryforRate
            End If
        End If
        dtlookup = Nothing
    End Sub

    ''' <summary>
    ''' Runs once the firm combo passes validation. It unlocks the branch, family and selection
    ''' controls and rebuilds the rate lookups for the firm just entered. It also clears the client
    ''' name and calls FillFirmnumber.
    ''' </summary>
    Private Sub ccboFirmnumber_Validated(sender As Object, e As System.EventArgs) Handles ccboFirmnumber.Validated
        ccboBranch.Enabled = True
        ccbofamily.Enabled = True
        Rdgrprecselection.Enabled = True
        chkEntirebranch.Enabled = True
        chkentirefamily.Enabled = True
        ' This reads ccboFirmnumber.Text, so the lists reflect the firm that was just validated.
        FillBrokerageLookUp()
        lblclientname.Text = ""
        FillFirmnumber("<firm-list-mode>")
        ' Refresh is re-enabled last, after the lookups and FillFirmnumber have run. This reopens
        ' the button that cmdRefresh_Click disabled after its previous load.
        cmdRefresh.Enabled = True
    End Sub
End Class
