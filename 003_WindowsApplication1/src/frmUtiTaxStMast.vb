' Maintains the rows of the CISS_UTITAX_MASTER table (numeric tax status code, status name,
' personal status code) through a toolbar-driven form with a grid, a navigator and three editors.
' Toolbar clicks reach the ItemClick handler, which raises one private event per button, and each
' event is handled by one routine (Add, Modify, Save, Cancel, Quit, Delete, Browse, Search, Help).
' Load_grdDetails refills the shared dtUTITaxMaster table, MoveCorResponds re-queries one code
' into the editors, and fillUTITaxMaster binds the table to the grid; most actions call them in
' that order. The mcoption field holds the current mode and gates the Leave validators and
' grid-driven navigation, while OverAllCloseFlag stays False until Quit is confirmed, so every
' other close attempt is cancelled. Option Compare Text makes the string comparisons with =, <>
' and Select Case in this class, such as toolbar names and mode checks, case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class frmUtiTaxStMast
    Implements IMenuDetails

    Dim LDToolBar As New LDToolBar
    ''' <summary>
    ''' The whole table behind the grid and navigator; a row index here is used directly as the
    ''' navigator position and as the grid row handle, and Load_grdDetails replaces the instance.
    ''' </summary>
    Dim dtUTITaxMaster As New DataTable
    Dim CommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Current mode, compared against mclsAdd, mclsModify, mclsDelete, mclsCancel and mclsView;
    ''' while it is Add or Modify, the Leave validators run and the grid, keyboard and navigator no
    ''' longer move the editors.
    ''' </summary>
    Dim mcoption As String
    ''' <summary>
    ''' Set only by a confirmed Quit; FormClosing cancels every close while it is False, and the
    ''' Leave validators skip their checks once it is True so closing does not trigger messages.
    ''' </summary>
    Dim OverAllCloseFlag As Boolean

    ''' <summary>
    ''' Raised only from this class (toolbar dispatcher and Escape key); each is handled by exactly
    ''' one routine below.
    ''' </summary>
    Private Event AddClicked()
    Private Event ModifyClicked()
    Private Event SaveClicked()
    Private Event CancelClicked()
    Private Event QuitClicked()
    Private Event DeleteClicked()
    Private Event BrowseClicked()
    Private Event SearchClicked()
    Private Event HelpClicked()

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Quit re-enables this same main menu item when the form closes.
            Return frmMenu.mnuutitaxsubstatus
        End Get
    End Property

    Private Sub frmUtiTaxStMast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Blocks every close that did not come through a confirmed Quit.
        If OverAllCloseFlag = False Then e.Cancel = True
    End Sub
    Public Sub New()
        ' The wait form opened here is hidden at the end of the Load handler's Try block.
        WaitForm.Instance.ShowWaitForm(, Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmUtiTaxStMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape; it goes to the same confirmation path as the toolbar Cancel button.
        If e.KeyChar = Chr(27) Then
            RaiseEvent CancelClicked()
        End If
    End Sub

    Private Sub frmUtiTaxStMast_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' With the close button disabled, the toolbar Quit is the path that sets OverAllCloseFlag
        ' and closes.
        CommonFunctions.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ' These names tell LD_ToolBar which buttons to build on Bar1.
            Dim arlToolbar As New ArrayList
            With arlToolbar
                .Add("ADD")
                .Add("SAVE")
                .Add("CANCEL")
                .Add("QUIT")
                .Add("DELETE")
                .Add("MODIFY")
                .Add("EDIT_OK")
                .Add("HELP")
            End With
            LDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, arlToolbar)
            ' The first row is shown in the editors and the grid is bound only when the load
            ' returned rows; an empty table leaves both untouched.
            Load_grdDetails()

            If dtUTITaxMaster.Rows.Count > 0 Then
                MoveCorResponds(dtUTITaxMaster.Rows(0).Item(0).ToString)
                fillUTITaxMaster()
            End If
            ' Editors start read-only; only Add and Modify enable them.
            CommonFunctions.LD_EnableChange(Me, False)
            ' Browsing state: every toolbar item is enabled except Save, which only makes sense
            ' while editing.
            For Each ctrl In brMainMenu.Items
                If ctrl.Name = mclsToolBarSave Then
                    ctrl.Enabled = False
                Else
                    ctrl.Enabled = True
                End If
            Next
            WaitForm.Instance.ShowWaitForm(, Nothing) = False

        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads all rows into dtUTITaxMaster and rebinds the navigator; called again after every
    ''' save, delete, cancel and F2 bulk entry.
    ''' </summary>
    Private Sub Load_grdDetails()
        Try
            Dim lcstrsql As String = ""
            lcstrsql = lcstrsql & vbCrLf & " Select NTAXSTATUSCODE, "
            lcstrsql = lcstrsql & vbCrLf & " CTAXSTATUSNAME, "
            lcstrsql = lcstrsql & vbCrLf & " CPERSONALSTATUSCODE "
            lcstrsql = lcstrsql & vbCrLf & " from CISS_UTITAX_MASTER "

            ' With SQL encryption on, "~~" and a Rnd value are appended, the plain and encrypted
            ' texts are logged, and the encrypted text replaces the query; Search shows the suffix
            ' being split off at "~~" after decryption. The same block appears before every query
            ' in this class.
            If gscSqlEncrypt = "1" Then
                gscRandomNo = CStr(Rnd())
                lcstrsql &= "~~" & gscRandomNo
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SQL : " & lcstrsql)
                lcstrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstrsql, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Encrypted SQL : " & lcstrsql)
            End If

            Dim lcerrmsg As String = String.Empty
            ' The field is replaced before the status is checked, so after a failure it holds
            ' whatever fnGet_Data returned.
            dtUTITaxMaster = M_CommonFunctions.fnGet_Data(lcstrsql, M_Consig_WWConnStr, M_Connection_Type, gblnEncrypt(0), lcerrmsg, gscSqlEncrypt)
            ' The first two characters of lcerrmsg are a status compared with msSUCCESS and the
            ' rest is the message text; a status shorter than two characters makes Substring
            ' throw, which the Catch passes to CCM_ERROR.
            If lcerrmsg.Trim.Substring(0, 2) <> msSUCCESS Then
                Dim lcmsgButton As DialogResult
                lcmsgButton = XtraMessageBox.Show(lcerrmsg.Substring(2).Trim(), gmsgCaption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' An empty result leaves the navigator bound to its previous source.
            If dtUTITaxMaster.Rows.Count > 0 Then DNFillDisplay.DataSource = dtUTITaxMaster.DefaultView

        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Re-queries one row by code and copies its three fields, trimmed, into the editors; the grid
    ''' and navigator are not moved here.
    ''' </summary>
    Private Sub MoveCorResponds(ByVal nCode As String)
        Try
            Dim dsSubCodemaster As DataTable
            ' For a String, = Nothing is also True for "", so an empty code (such as a cancelled
            ' search) exits without querying.
            If nCode = Nothing Then
                Exit Sub
            End If
            Dim lcstrsql As String

            lcstrsql = ""
            lcstrsql = lcstrsql & vbCrLf & " Select NTAXSTATUSCODE, "
            lcstrsql = lcstrsql & vbCrLf & " CTAXSTATUSNAME, "
            lcstrsql = lcstrsql & vbCrLf & " CPERSONALSTATUSCODE "
            lcstrsql = lcstrsql & vbCrLf & " from CISS_UTITAX_MASTER "
            ' Val keeps only the leading number, so "12|ABC" becomes 12 and text with no leading
            ' digits becomes 0, which keeps the WHERE clause numeric.
            lcstrsql = lcstrsql & vbCrLf & " where NTAXSTATUSCODE = " & Val(nCode)

            If gscSqlEncrypt = "1" Then
                gscRandomNo = CStr(Rnd())
                lcstrsql &= "~~" & gscRandomNo
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SQL : " & lcstrsql)
                lcstrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstrsql, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Encrypted SQL : " & lcstrsql)
            End If

            Dim lcerrmsg As String = String.Empty
            dsSubCodemaster = M_CommonFunctions.fnGet_Data(lcstrsql, M_Consig_WWConnStr, M_Connection_Type, gblnEncrypt(0), lcerrmsg, gscSqlEncrypt)

            ' Unlike Load_grdDetails, this continues to the row check after showing the message
            ' instead of returning.
            If lcerrmsg.Trim.Substring(0, 2) <> msSUCCESS Then
                Dim lcmsgButton As DialogResult
                lcmsgButton = XtraMessageBox.Show(lcerrmsg.Substring(2).Trim(), gmsgCaption & Me.Text, MessageBoxButtons.OK)
            End If

            ' No matching row leaves the editors as they were.
            If dsSubCodemaster.Rows.Count = 0 Then Exit Sub

            ntxtStatusCode.Text = Trim(dsSubCodemaster(0)("NTAXSTATUSCODE").ToString)
            ctxtStatusName.Text = Trim(dsSubCodemaster(0)("CTAXSTATUSNAME").ToString)
            ctxtPersonalCode.Text = Trim(dsSubCodemaster(0)("CPERSONALSTATUSCODE").ToString)

        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the clicked item's Name against the toolbar constants in order and raises the first
    ''' matching event; an unmatched item does nothing.
    ''' </summary>
    Private Sub frmUtiTaxStMast_MenuButtonClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = mclsToolBarAdd Then
                RaiseEvent AddClicked()
            ElseIf e.Item.Name = mclsToolBarModify Then
                RaiseEvent ModifyClicked()
            ElseIf e.Item.Name = mclsToolBarSave Then
                RaiseEvent SaveClicked()
            ElseIf e.Item.Name = mclsToolBarCancel Then
                RaiseEvent CancelClicked()
            ElseIf e.Item.Name = mclsToolBarQuit Then
                RaiseEvent QuitClicked()
            ElseIf e.Item.Name = mclsToolBarDelete Then
                RaiseEvent DeleteClicked()
            ElseIf e.Item.Name = mclsToolBarBrowse Then
                RaiseEvent BrowseClicked()
            ElseIf e.Item.Name = mclsToolBarSearch Then
                RaiseEvent SearchClicked()
            ElseIf e.Item.Name = mclsToolBarHelp Then
                RaiseEvent HelpClicked()
            End If
        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to add mode: FormActivity must allow "ADD", then the editors are cleared and
    ''' enabled and the mode is set before the toolbar changes.
    ''' </summary>
    Private Sub Add() Handles Me.AddClicked
        Dim lcstrform As String = "ADD"
        Dim lcTag As String = " "
        If Not FormActivity(lcstrform, lcTag) Then Exit Sub
        CommonFunctions.LD_ClearControls(Me)
        mcoption = mclsAdd
        CommonFunctions.LD_EnableChange(Me, True)

        LDToolBar.LD_EnableDisableToolBar(brMainMenu, mclsToolBarExit)

        For Each ctrl In brMainMenu.Items
            ' Toolbar Cancel and Quit are disabled, so the toolbar way out of add mode is Save,
            ' whose No and Cancel answers keep or discard the entry.
            If ctrl.Name = mclsToolBarCancel Or ctrl.Name = mclsToolBarQuit Then ctrl.Enabled = False
        Next

        ' The navigator is disabled so it cannot load another row over the new entry.
        DNFillDisplay.Enabled = False
        ntxtStatusCode.Text = ""
        ntxtStatusCode.Focus()
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog on the full query; a non-empty return string is the chosen
    ''' code, and pnNetPosition is applied to both the navigator and the grid.
    ''' </summary>
    Private Sub FillMasterBrowse() Handles Me.BrowseClicked
        Dim frmBrowse As New FrmCommonBrowse
        Dim lcstrsql As String = ""
        lcstrsql = lcstrsql & vbCrLf & " Select NTAXSTATUSCODE, "
        lcstrsql = lcstrsql & vbCrLf & " CTAXSTATUSNAME, "
        lcstrsql = lcstrsql & vbCrLf & " CPERSONALSTATUSCODE "
        lcstrsql = lcstrsql & vbCrLf & " from CISS_UTITAX_MASTER "

        If gscSqlEncrypt = "1" Then
            gscRandomNo = CStr(Rnd())
            lcstrsql &= "~~" & gscRandomNo
            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SQL : " & lcstrsql)
            lcstrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstrsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Encrypted SQL : " & lcstrsql)
        End If

        With frmBrowse
            .pcBrowFormCap = "TAX STATUS MASTER BROWSE"
            .pcColWidth = "520"
            .pcBrowQuery = lcstrsql
            .pcBrowseInputString = ""
            Dim dRes As DialogResult = .ShowDialog(Me)
            ' An empty return string means nothing was chosen, so the current record stays.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            Else
                Me.MoveCorResponds(frmBrowse.pcBrowRetString)
                Me.DNFillDisplay.Position = .pnNetPosition
                grVwUTITaxMaster.FocusedRowHandle = .pnNetPosition
            End If
        End With

    End Sub
    ''' <summary>
    ''' FormActivity must allow "DELETE", the table must have rows, and the user must confirm before
    ''' the record in the editors is sent to the stored procedure.
    ''' </summary>
    Private Sub Delete() Handles Me.DeleteClicked
        Dim lcstrform As String = "DELETE"
        Dim lcTag As String = " "
        If Not FormActivity(lcstrform, lcTag) Then Exit Sub

        If dtUTITaxMaster.Rows.Count = 0 Then
            Dim lcmsg As DialogResult
            lcmsg = XtraMessageBox.Show(ClsMessages.CommonMessages.NoRecordsToModify, gmsgCaption & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show(ClsMessages.CommonMessages.ConfirmModify, gmsgCaption & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

            WaitForm.Instance.ShowWaitForm("Deleting...", Me) = True
            ' The mode is set before the parameter list is built because the mode is the second
            ' parameter.
            mcoption = mclsDelete

            Dim arlparam As New ArrayList
            With arlparam
                ' Save sends this same five-item list; between the two calls only the mode value
                ' differs.
                .Add("3")
                .Add("" & mcoption)
                .Add("" & ntxtStatusCode.Text)
                .Add("" & ctxtStatusName.Text.Trim)
                .Add("" & ctxtPersonalCode.Text.Trim)
            End With

            Dim lscerrmsg As String = fnExecSp_Retparam("CIM_UTITAX_MASTER_UPD", arlparam, M_Consig_WWConnStr, M_Connection_Type, gblnEncrypt(0), 1)
            WaitForm.Instance.ShowWaitForm(, Nothing) = False
            ' The returned text is split on fnSplitchar; on failure the first piece, without its
            ' two-character status, is shown.
            Dim strval() As String = Split(lscerrmsg, fnSplitchar)
            If lscerrmsg.Substring(0, 2) <> msSUCCESS Then
                Dim lcmsgButton As DialogResult

                lcmsgButton = XtraMessageBox.Show(strval(0).Substring(2), gmsgCaption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Reloading first lets the row count below reflect the deletion.
            Load_grdDetails()
            If mcoption = mclsDelete Then XtraMessageBox.Show(ClsMessages.CommonMessages.RecordDeleted, gmsgCaption & Me.Text, MessageBoxButtons.OK)
            arlparam.Clear()
            LDToolBar.LD_EnableDisableToolBar(brMainMenu, mclsToolBarSave)
            CommonFunctions.LD_ClearControls(Me)
            CommonFunctions.LD_EnableChange(Me, False)
            ' Shows the new first row when rows remain.
            If dtUTITaxMaster.Rows.Count <> 0 Then
                MoveCorResponds(dtUTITaxMaster.Rows(0).Item(0).ToString())
                fillUTITaxMaster()
                DNFillDisplay.Enabled = True
            Else
                ' fillUTITaxMaster only binds a non-empty table, so the grid is cleared here or it
                ' would keep showing the old table with the deleted row.
                grConUTITaxMaster.DataSource = Nothing
            End If

        End If
    End Sub
    ''' <summary>
    ''' Modify needs FormActivity to allow "MODIFY" and at least one row; the code editor stays
    ''' disabled because the code identifies the row being updated.
    ''' </summary>
    Private Sub Modify() Handles Me.ModifyClicked
        Dim lcstrform As String = "MODIFY"
        Dim lcTag As String = " "
        If Not FormActivity(lcstrform, lcTag) Then Exit Sub
        If dtUTITaxMaster.Rows.Count > 0 Then
            mcoption = mclsModify
            CommonFunctions.LD_EnableChange(Me, True)
            LDToolBar.LD_EnableDisableToolBar(brMainMenu, mclsToolBarModify)

            For Each ctrl In brMainMenu.Items
                If ctrl.Name = mclsToolBarCancel Or ctrl.Name = mclsToolBarQuit Then ctrl.Enabled = False
            Next
            ntxtStatusCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtStatusName.Focus()
        Else
            Dim lcmsgButton As DialogResult
            lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.NoRecordsToModify, gmsgCaption & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, OverAllCloseFlag is set before Close so FormClosing lets it through, and
    ''' five main menu items are re-enabled.
    ''' </summary>
    Private Sub Quit() Handles Me.QuitClicked
        Dim dlgRes As DialogResult = XtraMessageBox.Show(ClsMessages.CommonMessages.ConfirmClose, gmsgCaption & Me.Text, MessageBoxButtons.YesNo)
        If dlgRes = Windows.Forms.DialogResult.Yes Then
            OverAllCloseFlag = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutitaxsubstatus.Enabled = True
            End With
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' After confirmation, discards any edit: mode becomes mclsCancel, editors are cleared and
    ''' locked, the toolbar returns to the browsing state, and the table is reloaded with its first
    ''' row shown.
    ''' </summary>
    Private Sub Cancel() Handles Me.CancelClicked
        Dim dlgRes As DialogResult
        dlgRes = XtraMessageBox.Show(ClsMessages.CommonMessages.ConfirmModifyCancel, gmsgCaption & Me.Text, MessageBoxButtons.YesNo)
        If dlgRes = DialogResult.Yes Then
            mcoption = mclsCancel
            CommonFunctions.LD_ClearControls(Me)
            CommonFunctions.LD_EnableChange(Me, False)
            For Each ctrl In brMainMenu.Items
                If ctrl.Name = mclsToolBarSave Then
                    ctrl.Enabled = False
                Else
                    ctrl.Enabled = True
                End If
            Next
            Load_grdDetails()
            If dtUTITaxMaster.Rows.Count <> 0 Then
                DNFillDisplay.Enabled = True
                MoveCorResponds(dtUTITaxMaster.Rows(0).Item(0).ToString)
                fillUTITaxMaster()
            Else
                ' Clearing the binding keeps the grid from showing a table that no longer matches
                ' the reload.
                grConUTITaxMaster.DataSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Yes validates and saves, No returns to editing, Cancel discards the edit and restores the
    ''' focused or first row.
    ''' </summary>
    Private Sub Save() Handles Me.SaveClicked
        Dim lcRes As String = XtraMessageBox.Show(ClsMessages.CommonMessages.ConfirmSave, gmsgCaption & Me.Text, MessageBoxButtons.YesNoCancel)
        If lcRes = vbYes Then
            ' Validation runs in this order and each failure shows its message, refocuses the
            ' editor and stops: personal code special characters, status name starting with a
            ' digit, status name special characters, personal code, then status name again.
            If fnCheck_Spl_CharSet(ctxtPersonalCode.Text) Then
                Dim lcmsgButton As DialogResult
                lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.PSCSpclAlert, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPersonalCode.Focus()
            Else
                ' For a String, <> Nothing means non-empty, which keeps Substring(0, 1) from
                ' throwing on an empty name.
                If ctxtStatusName.Text.Trim <> Nothing Then
                    ' Both tests must hold, so "5 STAR" is rejected while "STAR 5" passes this
                    ' check.
                    If IsNumeric(ctxtStatusName.Text.Trim.Substring(0, 1)) Then
                        If Char.IsDigit(ctxtStatusName.Text.Trim.Chars(0)) Then
                            Dim lcmsgButton As DialogResult
                            lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.ValidatorMsg, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtStatusName.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                If fnCheck_Spl_CharSet(ctxtStatusName.Text) Then
                    Dim lcmsgButton As DialogResult
                    lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.SpclAlert, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStatusName.Focus()
                Else
                    If fnCheck_Spl_CharSet(ctxtPersonalCode.Text) Then
                        Dim lcmsgButton As DialogResult
                        lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.PSC, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtPersonalCode.Focus()
                    Else
                        If fnCheck_Spl_CharSet(ctxtStatusName.Text) Then
                            Dim lcmsgButton As DialogResult
                            lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.SpclAlert, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtStatusName.Focus()
                        Else
                            Dim objValidate As New clsValidate
                            Dim lcRecord As String = ""
                            Dim lcstrsql As String = " "
                            lcstrsql &= "  Select NTAXSTATUSCODE"
                            lcstrsql &= " from CISS_UTITAX_MASTER"
                            ' Name match is case-insensitive through UPPER on both sides, and
                            ' single quotes are doubled, so "o'neil" becomes 'O''NEIL'.
                            lcstrsql = lcstrsql & " WHERE UPPER(CTAXSTATUSNAME)='" & UCase(ctxtStatusName.Text.Trim).Replace("'", "''") & "'"

                            If gscSqlEncrypt = "1" Then
                                gscRandomNo = CStr(Rnd())
                                lcstrsql &= "~~" & gscRandomNo
                                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SQL : " & lcstrsql)
                                lcstrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstrsql, "<SQL_ENCRYPTION_KEY>")
                                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Encrypted SQL : " & lcstrsql)
                            End If
                            lcRecord = objValidate.GetRecord(lcstrsql, gscSqlEncrypt)

                            ' The save goes ahead only when GetRecord returns a non-empty value
                            ' for this name query; an empty result shows NoRecord and stops.
                            If lcRecord = "" Then
                                XtraMessageBox.Show(ClsMessages.CommonMessages.NoRecord, Me.Text)
                                ctxtStatusName.Focus()
                            Else
                                WaitForm.Instance.ShowWaitForm("Saving...", Me) = True
                                Dim arlparam As New ArrayList
                                With arlparam
                                    .Add("3")
                                    .Add("" & mcoption)
                                    .Add("" & ntxtStatusCode.Text)
                                    .Add("" & ctxtStatusName.Text.Trim)
                                    .Add("" & ctxtPersonalCode.Text.Trim)
                                End With

                                ' Same procedure and parameter layout as Delete, with the current
                                ' mode (add or modify) as the second value.
                                Dim lscerrmsg As String = fnExecSp_Retparam("CIM_UTITAX_MASTER_UPD", arlparam, M_Consig_WWConnStr, M_Connection_Type, gblnEncrypt(0), 1)
                                WaitForm.Instance.ShowWaitForm(, Nothing) = False
                                Dim strval() As String = Split(lscerrmsg, fnSplitchar)
                                If lscerrmsg.Substring(0, 2) <> msSUCCESS Then
                                    Dim lcmsgButton As DialogResult
                                    lcmsgButton = XtraMessageBox.Show(strval(0).Substring(2), gmsgCaption & Me.Text, MessageBoxButtons.OK)
                                Else
                                    Dim lcmsgButton1 As DialogResult
                                    ' On success the text after the two-character status is shown
                                    ' as the confirmation.
                                    lcmsgButton1 = XtraMessageBox.Show(lscerrmsg.Substring(2), gmsgCaption & Me.Text, MessageBoxButtons.OK)
                                    arlparam.Clear()
                                    Load_grdDetails()
                                    ' Reloads the saved code from the editor, so after an add the
                                    ' new row is shown.
                                    MoveCorResponds(ntxtStatusCode.Text)
                                    fillUTITaxMaster()
                                    LDToolBar.LD_EnableDisableToolBar(brMainMenu, mclsToolBarSave)
                                    CommonFunctions.LD_EnableChange(Me, False)
                                    DNFillDisplay.Enabled = True
                                    ' Back to view mode, which re-enables grid and keyboard
                                    ' navigation.
                                    mcoption = mclsView
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        ElseIf lcRes = vbNo Then
            CommonFunctions.LD_EnableChange(Me, True)
            ' The code editor is re-enabled only when the edit was an add, matching Modify's
            ' locked code.
            ntxtStatusCode.Enabled = IIf(mcoption = mclsAdd, True, False)
        ElseIf lcRes = vbCancel Then
            mcoption = mclsView
            CommonFunctions.LD_ClearControls(Me)
            CommonFunctions.LD_EnableChange(Me, False)
            For Each ctrl In brMainMenu.Items
                If ctrl.Name = mclsToolBarSave Then
                    ctrl.Enabled = False
                Else
                    ctrl.Enabled = True
                End If
            Next
            Load_grdDetails()
            If dtUTITaxMaster.Rows.Count > 0 Then
                ' GetFocusedDataSourceRowIndex is negative when no data row is focused, in which
                ' case the first row is shown instead.
                Dim nRowIndex As Integer = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
                If nRowIndex >= 0 Then
                    DNFillDisplay.Position = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
                    MoveCorResponds(dtUTITaxMaster.Rows(nRowIndex).Item(0).ToString())
                Else
                    DNFillDisplay.Position = 0
                    MoveCorResponds(dtUTITaxMaster.Rows(0).Item(0).ToString())
                End If
                fillUTITaxMaster()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the common search dialog; its return string is split on "|" and its first field is the
    ''' code to show.
    ''' </summary>
    Private Sub Search() Handles Me.SearchClicked
        Dim frmSearch As New frmCommonSearch
        Dim lcstrsql As String
        Dim nCode As Integer = 0
        frmSearch.pcSearchFormCap = "TAX STATUS MASTER SEARCH"
        lcstrsql = " "
        lcstrsql = lcstrsql & vbCrLf & " Select NTAXSTATUSCODE, "
        lcstrsql = lcstrsql & vbCrLf & " CTAXSTATUSNAME, "
        lcstrsql = lcstrsql & vbCrLf & " CPERSONALSTATUSCODE "
        lcstrsql = lcstrsql & vbCrLf & " from CISS_UTITAX_MASTER "

        If gscSqlEncrypt = "1" Then
            gscRandomNo = CStr(Rnd())
            lcstrsql &= "~~" & gscRandomNo
            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SQL : " & lcstrsql)
            lcstrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstrsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Encrypted SQL : " & lcstrsql)
        End If

        Dim lcSearchRet() As String
        Dim lcDecrypted() As String
        ' With encryption on, the query just encrypted is decrypted again and the "~~" suffix
        ' dropped, so the search form receives plain SQL plus separate ORDER BY and field lists.
        If gscSqlEncrypt = "1" Then
            lcstrsql = CCMService.Common.CommonCryptoEngine.DecryptSql(lcstrsql, "<SQL_DECRYPTION_KEY>")
            lcDecrypted = Split(lcstrsql, "~~")
            lcstrsql = lcDecrypted(0)
        End If

        gscSearchString = ""
        With frmSearch
            .pcColWidth = "83,280,116"
            .Height = 348
            .SearchSQL = lcstrsql
            .OrderBy = "ORDER BY NTAXSTATUSCODE"
            .SearchFiledsList = "NTAXSTATUSCODE,CTAXSTATUSNAME,CPERSONALSTATUSCODE"
            Dim dlgRes As DialogResult = .ShowDialog(Me)
        End With
        lcSearchRet = Split(frmSearch.pcSearchRetString, "|")
        ' An empty return string gives one empty element: MoveCorResponds exits on it and Val
        ' gives nCode 0. A return of "12|NAME|P1" gives "12" and nCode 12.
        MoveCorResponds(lcSearchRet(0))
        nCode = CInt(Val(lcSearchRet(0).ToString()))
        ' A position of 0 is treated as "locate by code": fnGetRowHandle searches NTAXSTATUSCODE
        ' and Integer.MinValue means not found, leaving focus where it was; any other position is
        ' applied directly.
        If frmSearch.pnNetPosition = 0 Then
            Dim nRowHandle As Integer = fnGetRowHandle(grVwUTITaxMaster, "NTAXSTATUSCODE", nCode)
            If nRowHandle <> Integer.MinValue Then grVwUTITaxMaster.FocusedRowHandle = nRowHandle
        Else
            DNFillDisplay.Position = frmSearch.pnNetPosition
            grVwUTITaxMaster.FocusedRowHandle = frmSearch.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' Binds the grid to the table's default view, makes it read-only and resizes its columns; an
    ''' empty or missing table leaves the grid as it is.
    ''' </summary>
    Private Sub fillUTITaxMaster()
        grVwUTITaxMaster.ColumnPanelRowHeight = 30
        If Not dtUTITaxMaster Is Nothing Then
            If dtUTITaxMaster.Rows.Count > 0 Then
                grConUTITaxMaster.DataSource = dtUTITaxMaster.DefaultView
                grVwUTITaxMaster.OptionsBehavior.Editable = False
                m_CommonApp.ResizeGridView(grVwUTITaxMaster)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps navigator buttons onto table row indexes in reverse: Last goes to 0, First to the final
    ''' row, Prev adds one, Next subtracts one. With 5 rows at position 2, Prev gives 3, Next 1,
    ''' First 4, Last 0.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim ngrdPosition As Integer = Me.DNFillDisplay.Position()
            Dim lcButtonType As String = e.Button.ButtonType.ToString
            Select Case lcButtonType
                Case "Last"
                    ngrdPosition = 0
                Case "First"
                    ngrdPosition = dtUTITaxMaster.Rows.Count - 1
                Case "Prev"
                    ngrdPosition = ngrdPosition + 1
                Case "Next"
                    ngrdPosition = ngrdPosition - 1
            End Select
            ' An index outside 0 to Rows.Count - 1 (Prev at 4 of 5 gives 5) changes nothing, but
            ' the navigation audit below is still recorded.
            If (ngrdPosition >= 0) And (ngrdPosition < dtUTITaxMaster.Rows.Count) Then
                MoveCorResponds(dtUTITaxMaster.Rows(ngrdPosition)(0).ToString)
                grVwUTITaxMaster.FocusedRowHandle = ngrdPosition
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutitaxsubstatus)

        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the bulk master form in "CALL_USING_F2" mode; a non-empty name it returns is
    ''' written into the editor through late binding on sender, and the table and grid are reloaded
    ''' either way.
    ''' </summary>
    Private Sub ctxtStatusName_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtStatusName.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim objAddTaxMaster As New frmAddBulkMasters

                objAddTaxMaster.mcoption = "CALL_USING_F2"
                Dim dlgRes As DialogResult = objAddTaxMaster.ShowDialog(Me)
                If objAddTaxMaster.pcutimastername <> "" Then
                    sender.Text = objAddTaxMaster.pcutimastername
                End If
                Load_grdDetails()
                fillUTITaxMaster()
            End If
        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while adding or modifying and not closing; an empty name or one starting with a
    ''' digit is refused, and the special-character check runs only when the first character is not
    ''' numeric.
    ''' </summary>
    Private Sub ctxtStatusName_Leave(sender As Object, e As EventArgs) Handles ctxtStatusName.Leave
        If OverAllCloseFlag <> True Then
            If mcoption = mclsAdd Or mcoption = mclsModify Then
                If ctxtStatusName.Text.Trim = "" Then
                    Dim lcmsgButton As DialogResult
                    lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.TaxStsNmvaildator, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStatusName.Focus()
                Else
                    If IsNumeric(ctxtStatusName.Text.Trim.Substring(0, 1)) Then
                        If Char.IsDigit(ctxtStatusName.Text.Trim.Chars(0)) Then
                            Dim lcmsgButton As DialogResult
                            lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.ValidatorMsg, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtStatusName.Focus()
                            Exit Sub
                        End If
                    Else
                        If fnCheck_Spl_CharSet(ctxtStatusName.Text) Then
                            Dim lcmsgButton As DialogResult
                            lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.SpclAlert, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtStatusName.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only in add mode, since Modify locks the code: empty code, then special characters (two
    ''' messages), then an existing code each refocus the editor.
    ''' </summary>
    Private Sub ntxtStatusCode_Leave(sender As Object, e As EventArgs) Handles ntxtStatusCode.Leave
        If OverAllCloseFlag <> True Then
            If mcoption = mclsAdd Then
                If ntxtStatusCode.Text.Trim = "" Then
                    Dim lcmsgButton As DialogResult = XtraMessageBox.Show(ClsMessages.CommonMessages.TaxStsCodevaildator, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtStatusCode.Focus()
                Else
                    If fnCheck_Spl_CharSet(ntxtStatusCode.Text) Then
                        Dim lcmsgButton As DialogResult
                        lcmsgButton = XtraMessageBox.Show(ClsMessages.CommonMessages.SpclAlert, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        XtraMessageBox.Show(ClsMessages.CommonMessages.SpclCharactervalidator, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ntxtStatusCode.Focus()
                        Exit Sub
                    Else
                        ' The text is passed to an Integer parameter, so "12" arrives as 12.
                        If Not TaxStatusCodeExist(ntxtStatusCode.Text) Then
                            ntxtStatusCode.Focus()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the help topic matching the editor that had F1; ctxtStatusName.KeyDown also has the F2
    ''' handler above, and both run on each key.
    ''' </summary>
    Private Sub ctxtPersonalCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtPersonalCode.KeyDown, ntxtStatusCode.KeyDown, ctxtStatusName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ntxtStatusCode"
                        Help.ShowHelp(Me, Application.StartupPath & fnShowHelp, HelpNavigator.TopicId, ClsmanualTopicID.UTItaxmaster)
                    Case "ctxtStatusName"
                        Help.ShowHelp(Me, Application.StartupPath & fnShowHelp, HelpNavigator.TopicId, ClsmanualTopicID.UTItaxmastername)
                    Case "ctxtPersonalCode"
                        Help.ShowHelp(Me, Application.StartupPath & fnShowHelp, HelpNavigator.TopicId, ClsmanualTopicID.UTItaxmasterpcd)
                End Select
            End If

        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same add/modify and closing guard as the name validator; an empty personal code or one with
    ''' special characters refocuses the editor.
    ''' </summary>
    Private Sub ctxtPersonalCode_Leave(sender As Object, e As EventArgs) Handles ctxtPersonalCode.Leave
        If OverAllCloseFlag <> True Then
            If mcoption = mclsAdd Or mcoption = mclsModify Then
                If ctxtPersonalCode.Text.Trim = "" Then
                    Dim lcmsgButton As DialogResult = XtraMessageBox.Show(ClsMessages.CommonMessages.PSCvaildator, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtPersonalCode.Focus()

                Else
                    If fnCheck_Spl_CharSet(ctxtPersonalCode.Text) Then
                        XtraMessageBox.Show(ClsMessages.CommonMessages.PSC, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtPersonalCode.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no row has this code. When a row does have it, or the lookup fails, it
    ''' shows the message, refocuses the code editor and returns False.
    ''' </summary>
    Public Function TaxStatusCodeExist(ByVal nTaxStatusCode As Integer) As Boolean
        Dim dtTaxStatusCode As DataTable
        Dim lcquery
        Dim lcerrmsg As String = String.Empty

        lcquery = ""
        ' The select list comes from ClsCIM_SQL.TaxMaster; the table and WHERE clause are appended
        ' here.
        lcquery = lcquery & ClsCIM_SQL.TaxMaster
        lcquery &= vbCrLf & " from CISS_UTITAX_MASTER "
        lcquery &= " Where NTAXSTATUSCODE = " & nTaxStatusCode

        If gscSqlEncrypt = "1" Then
            gscRandomNo = CStr(Rnd())
            lcquery &= "~~" & gscRandomNo
            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SQL : " & lcquery)
            lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Encrypted SQL : " & lcquery)
        End If

        dtTaxStatusCode = M_CommonFunctions.fnGet_Data(lcquery, M_Consig_WWConnStr, M_Connection_Type, gblnEncrypt(0), lcerrmsg, gscSqlEncrypt)
        ' Same two-character status convention as Load_grdDetails.
        If lcerrmsg.Trim.Substring(0, 2) <> msSUCCESS Then
            Dim lcmsgButton As DialogResult = XtraMessageBox.Show(lcerrmsg.Substring(2).Trim(), gmsgCaption & Me.Text, MessageBoxButtons.OK)
            ntxtStatusCode.Focus()
            Return False
        End If
        If dtTaxStatusCode.Rows.Count > 0 Then
            Dim lcmsgButton As DialogResult = XtraMessageBox.Show(ClsMessages.CommonMessages.Sameextcode, gmsgCaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtStatusCode.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Help button: loads all rows through m_CommonApp.fnGet_Data, which takes no status string,
    ''' and shows them in the grid tool tip; a missing or empty result shows nothing.
    ''' </summary>
    Private Sub DisplayUTITaxMasterInfo() Handles Me.HelpClicked
        Try
            Dim dtDisplayUTITaxMaster As DataTable
            Dim lcstrsql As String = ""
            Dim lcerrmsg As String = ""

            lcstrsql = ""
            lcstrsql = lcstrsql & vbCrLf & " Select NTAXSTATUSCODE, "
            lcstrsql = lcstrsql & vbCrLf & " CTAXSTATUSNAME, "
            lcstrsql = lcstrsql & vbCrLf & " CPERSONALSTATUSCODE "
            lcstrsql = lcstrsql & vbCrLf & " from CISS_UTITAX_MASTER "

            If gscSqlEncrypt = "1" Then
                gscRandomNo = CStr(Rnd())
                lcstrsql &= "~~" & gscRandomNo
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SQL : " & lcstrsql)
                lcstrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstrsql, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Encrypted SQL : " & lcstrsql)
            End If

            dtDisplayUTITaxMaster = m_CommonApp.fnGet_Data(lcstrsql, gscSqlEncrypt)

            If Not dtDisplayUTITaxMaster Is Nothing Then
                If dtDisplayUTITaxMaster.Rows.Count > 0 Then
                    Show_Tool_TIp_ForGridView(dtDisplayUTITaxMaster, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            CCM_ERROR(ex, Me)
        End Try
    End Sub

    Private Sub frmUtiTaxStMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Only the maximized state does anything: four logo controls on the main menu are sent
        ' behind this form.
        If (Me.WindowState = FormWindowState.Maximized) Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf (Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal) Then
            With frmMenu
            End With
        End If
    End Sub

    Private Sub frmUtiTaxStMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' While browsing, P and N press the navigator's Prev and Next buttons and F1 opens the
        ' form-level help topic; KeyCode ignores modifiers, so Shift+P also counts.
        If mcoption <> mclsAdd And mcoption <> mclsModify Then
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & fnShowHelp, HelpNavigator.TopicId, ClsmanualTopicID.UTItaxmasterform)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the grid while browsing syncs the navigator and editors with the focused row.
    ''' </summary>
    Private Sub grConUTITaxMaster_Click(sender As Object, e As EventArgs) Handles grConUTITaxMaster.Click
        If mcoption <> mclsAdd And mcoption <> mclsModify Then
            ' GetFocusedDataSourceRowIndex gives the row's index in the bound table, not its
            ' on-screen position, so it still indexes dtUTITaxMaster correctly after the grid is
            ' sorted.
            Dim nRowIndex As Integer = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
            If nRowIndex >= 0 Then
                DNFillDisplay.Position = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
                MoveCorResponds(dtUTITaxMaster.Rows(nRowIndex).Item(0).ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sync as the click handler, for keyboard use inside the grid.
    ''' </summary>
    Private Sub grConUTITaxMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConUTITaxMaster.KeyDown
        If mcoption <> mclsAdd And mcoption <> mclsModify Then
            Dim nRowIndex As Integer = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
            If nRowIndex >= 0 Then
                DNFillDisplay.Position = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
                MoveCorResponds(dtUTITaxMaster.Rows(nRowIndex).Item(0).ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every focus change, including the FocusedRowHandle assignments made by Browse,
    ''' Search and the navigator, so the editors follow whichever row becomes focused while
    ''' browsing.
    ''' </summary>
    Private Sub grVwUTITaxMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTITaxMaster.FocusedRowChanged
        If mcoption <> mclsAdd And mcoption <> mclsModify Then
            Dim nRowIndex As Integer = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
            If nRowIndex >= 0 Then
                DNFillDisplay.Position = nRowIndex
                MoveCorResponds(dtUTITaxMaster.Rows(nRowIndex).Item(0).ToString())
            End If
        End If
    End Sub

End Class
