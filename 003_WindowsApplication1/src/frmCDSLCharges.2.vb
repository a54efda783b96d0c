' Saves, edits and adds charge records on a DevExpress form through three toolbar event handlers
' and one loader. The save and add handlers build an ArrayList of field-prefix-plus-value strings
' from the form controls and pass it to CreateYesSqlArrayNo. They read the first two characters of
' the returned string as a status code and show the rest as a message. Afterwards they lock the
' form, show every toolbar button except Save, and call RefreshMasterdetails. The edit handler
' unlocks selected controls and sets strMenuoperation, which later saves send as the master code.
' Option Compare Text makes string comparisons here, such as button names and status codes,
' case-insensitive.
Option Compare Text

Imports CCMService
Imports TORVEDOR
Imports LDToolBar
Imports DevExpress.XtraEditors


Partial Public Class frmCDSLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim objClsDP_ChargesService As clsCDSLMasterdetails
    Dim toolbar As LDToolBar.LDToolBar
    Dim tblDetails As DataTable
    Dim objLDCommon As LDcommonFunctions
    ''' <summary>
    ''' Current operation: CCMSEDIT while editing and LDMASTERSAVE after a save or add finishes.
    ''' Save payloads send it as the master-code value.
    ''' </summary>
    Dim strMenuoperation As String
    Dim lngDPID As Integer
    ''' <summary>
    ''' Sent as FLD_CRN_RID in every payload, and checked by the add handler's AMC rule.
    ''' </summary>
    Dim lngRecordID As Integer
    Dim strAMC As String
    Dim strMode As String
    Dim strDesc As String

    ''' <summary>
    ''' Private events. LoadMasterdetails is wired to evLoadMasterDetails through its Handles
    ''' clause.
    ''' </summary>
    Private Event evLoadMasterDetails As evLoadMasterDetailsEventHandler
    Private Event evMasterDetailsChanged As evMasterDetailsChangedEventHandler

    Private Sub frmCDSLCharges_evDPCharges_DilogConfirmation_Click() Handles Me.evDPCharges_DilogConfirmation_Click

        ' CheckBeforeSave runs before anything else; a False result leaves the form untouched.
        Dim _strThisPartName As String = LDBACKUPMSG0004
        If Not CheckBeforeSave(_strThisPartName, Me.Text) Then Exit Sub
        Try


            Dim dlgRes_YesNo As String

            cmMainToolBar()

            ' CStr turns the DialogResult into its numeric text, which is compared with vbYes and
            ' vbNo. Cancel matches neither branch, so it skips the save but still runs the
            ' lock-and-refresh steps below.
            dlgRes_YesNo = CStr(XtraMessageBox.Show(LDBACKUPMSG0015, LDCOMMONAPPLICATION & Me.Text, MessageBoxButtons.YesNoCancel))
            If dlgRes_YesNo = vbYes Then
                ' The master-code entry takes the current edit mode.
                Dim t_sqlArrayList As New ArrayList

                With t_sqlArrayList
                    ' Payload entries go in a fixed order after a leading "1". Each entry is a
                    ' field prefix joined to its value, e.g. FLD_IS_AMC followed by "1" when
                    ' chkAMC is ticked.
                    .Add("1")
                    .Add(LDBACKUPMSG0007 & leDP.GetColumnValue(LDBACKUPMSG0006).ToString.Trim)
                    .Add(FLD_MASTER_CODE & strMenuoperation)
                    .Add(FLD_NAME & strDesc)
                    .Add(FLD_AMC_CODE & strAMC)
                    .Add(FLD_MAIN_CODE & ctxtMainCode.Text)
                    .Add(FLD_CRN_DESCRIPTION & ctxtDesc.Text)
                    If chkDefault.Checked Then
                        .Add(FLD_DEFAULT_STDT & "" & 1)
                    Else
                        .Add(FLD_DEFAULT_STDT & "" & 0)
                    End If
                    If chkAMC.Checked Then
                        .Add(FLD_IS_AMC & "" & 1)
                    Else
                        .Add(FLD_IS_AMC & "" & 0)
                    End If
                    .Add(FLD_CRN_OPERATOR & "" & ctxtOperator.Text)
                    .Add(FLD_CRN_RID & "" & lngRecordID)
                End With

                Dim strOperationDetails As String
                ' LDENGAGEMENTCODE is the first argument here; the add handler passes LDADDMSG0018
                ' instead.
                strOperationDetails = CStr(CreateYesSqlArrayNo(LDENGAGEMENTCODE, t_sqlArrayList, g_CCMS, DynamicCon, glbBytComputerShare(0), 1))

                ' Substring(0, 2) throws if the reply is shorter than two characters, and the
                ' Catch below reports that. On failure the method exits before the form is locked,
                ' so the user can correct the fields.
                If strOperationDetails.Substring(0, 2) <> LDSaveHasBeenSuccessFullyCompleted Then
                    XtraMessageBox.Show(strOperationDetails.Substring(2), LDCOMMONAPPLICATION & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim dlgAddTorres As DialogResult
                    dlgAddTorres = XtraMessageBox.Show(strOperationDetails.Substring(2), LDCOMMONAPPLICATION & Me.Text, MessageBoxButtons.OK)
                End If
                strMainCode = ctxtMainCode.Text.ToString.Trim
                ' CInt throws if the leDP column text is not numeric, which also lands in the
                ' Catch.
                lngDPID = CInt(leDP.GetColumnValue(LDBACKUPMSG0006).ToString.Trim)
            ElseIf dlgRes_YesNo = vbNo Then
                Exit Sub
            End If
            strMenuoperation = LDMASTERSAVE
            objLDCommon.LD_EnableChange(Me, False)
            ' Only the Save button is hidden; every other toolbar item is made visible again.
            For Each tbutton In BrMainMenu.Items
                If tbutton.Name = tbn_Save Then
                    tbutton.Visible = False
                Else
                    tbutton.Visible = True
                End If
            Next

            RefreshMasterdetails()

        Catch ex As Exception

            CLLEXCEPTIONERROR(ex, Me)
        End Try
    End Sub

    Private Sub frmCDSLCharges_evDPCharges_YesNoCancel_Click() Handles Me.evDPCharges_YesNoCancel_Click
        Dim _strThisPartName As String = LDBACKUPMSG0003
        If Not CheckBeforeSave(_strThisPartName, Me.Text) Then Exit Sub
        Try

            ' Editing starts only when the grid's first row has a non-blank main code and
            ' tblDetails has rows. Otherwise one of two messages appears and no control changes.
            If grvwCharges.GetRowCellValue(0, FLD_GRID_MAIN_CODE).ToString.Trim <> "" Then
                If tblDetails.Rows.Count > 0 Then
                    strMenuoperation = CCMSEDIT
                    ctxtDesc.Enabled = True
                    leAMC.Enabled = True
                    chkAMC.Enabled = True
                    chkDefault.Enabled = True
                    ' The DP lookup and the main-code and name columns stay locked, so the
                    ' identity of the edited rows cannot change.
                    leDP.Enabled = False
                    With grvwCharges
                        .OptionsBehavior.Editable = True
                        .Columns(COL_MAIN_CODE).OptionsColumn.AllowEdit = False
                        .Columns(COL_NAME).OptionsColumn.AllowEdit = False
                    End With
                    toolbar.LD_EnableDisableToolBar(BrMainMenu, LDCOMMONTBMADDNEWRECORDCHILDROW)
                    For Each tbutton In BrMainMenu.Items
                        ' Edit and Add are hidden while editing, so neither can start a second
                        ' operation before the save.
                        If tbutton.Name = tbn_Edit Or tbutton.Name = tbn_Add Then
                            tbutton.Visible = False
                        End If
                    Next
                Else
                    Dim dlgAddTorres As DialogResult
                    dlgAddTorres = XtraMessageBox.Show(LDBACKUPMSG0009, LDCOMMONCAPTION & Me.Text, MessageBoxButtons.OK)
                End If
            Else
                Dim dlgAddTorres1 As DialogResult
                dlgAddTorres1 = XtraMessageBox.Show(LDBACKUPMSG0010, LDCOMMONCAPTION & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

        Catch ex As Exception

            CLLEXCEPTIONERROR(ex, Me)
        End Try
    End Sub

    Private Sub LoadMasterdetails() Handles Me.evLoadMasterDetails

        Try
            Dim strxmlresponce As String = ""
            ' Requests the master list as XML from the service, converts it with the same
            ' LDSQLMASTER key, and hands the table to MasterDataNavigator for display.
            strxmlresponce = objClsDP_ChargesService.getCDSLCharges(CCMUSERADMIN, 1, "", "", "", LDSQLMASTER)
            Dim dt_Clientsdetails As DataTable = ReadXMLtoDataTable(strxmlresponce, LDSQLMASTER)
            MasterDataNavigator(dt_Clientsdetails, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception

            CLLEXCEPTIONERROR(ex, Me)
        Finally

        End Try
    End Sub


    ''TO ADD NEW RECORD  
    Private Sub BarButtonAdd_ItemClick() Handles Me.evDPCharges_AddNew_Click
        Try

            grvwCharges.CloseEditor()
            cmMainToolBar()
            Dim dlgAddTorres As String
            dlgAddTorres = CStr(XtraMessageBox.Show(LDADDMSG0004, LDCOMMONAPPLICATION & Me.Text, MessageBoxButtons.YesNoCancel))
            ' When AMC is ticked, record ids above 2 are rejected unless they fall from 6 to 12.
            ' For example, id 4 shows the message and focuses chkDefault, while 1, 2 and 7 pass.
            ' This check runs after the prompt, so a rejection overrides a Yes.
            If lngRecordID > 2 And lngRecordID <> 12 And lngRecordID <> 6 And lngRecordID <> 7 And lngRecordID <> 8 And lngRecordID <> 9 And lngRecordID <> 10 And lngRecordID <> 11 And chkAMC.Checked = True Then
                MsgBox(LDBACKUPMSG0005, MsgBoxStyle.Information, LDADDMSGCAPTION & Me.Text)
                chkDefault.Focus()
                Exit Sub
            End If
            ' lngDPID is refreshed before the answer is checked, so it updates even when the user
            ' picks No.
            lngDPID = CInt(leDP.GetColumnValue(LDBACKUPMSG0006).ToString.Trim)
            If dlgAddTorres = vbYes Then
                Dim t_sqlArrayList As New ArrayList
                With t_sqlArrayList
                    .Add("1")
                    .Add(LDBACKUPMSG0007 & leDP.GetColumnValue(LDBACKUPMSG0006).ToString.Trim)
                    .Add(FLD_MASTER_CODE & strMenuoperation)
                    .Add(FLD_NAME & strDesc)
                    .Add(FLD_AMC_CODE & strAMC)
                    ' Unlike the confirmation handler, the main code, description and operator
                    ' here are trimmed before sending.
                    .Add(FLD_MAIN_CODE & ctxtMainCode.Text.ToString.Trim)
                    .Add(FLD_CRN_DESCRIPTION & ctxtDesc.Text.ToString.Trim)
                    If chkDefault.Checked Then
                        .Add(FLD_DEFAULT_STDT & "" & 1)
                    Else
                        .Add(FLD_DEFAULT_STDT & "" & 0)
                    End If
                    If chkAMC.Checked Then
                        .Add(FLD_IS_AMC & "" & 1)
                    Else
                        .Add(FLD_IS_AMC & "" & 0)
                    End If
                    .Add(FLD_CRN_OPERATOR & "" & ctxtOperator.Text.ToString.Trim)
                    .Add(FLD_CRN_RID & "" & lngRecordID)
                End With

                Dim strOperationDetails As String
                strOperationDetails = CStr(CreateYesSqlArrayNo(LDADDMSG0018, t_sqlArrayList, g_CCMS, DynamicCon, glbBytComputerShare(0), 1))

                If strOperationDetails.Substring(0, 2) <> LDSaveHasBeenSuccessFullyCompleted Then
                    Dim dlgAddTorres1 As DialogResult
                    ' Error text is taken from position 7 onward and success text from position 4
                    ' onward. Both are different offsets from the confirmation handler, which uses
                    ' 2.
                    dlgAddTorres1 = XtraMessageBox.Show(strOperationDetails.Substring(7), LDCOMMONAPPLICATION & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim dlgAddTorres1 As DialogResult
                    dlgAddTorres1 = XtraMessageBox.Show(strOperationDetails.Substring(4), LDCOMMONAPPLICATION & Me.Text, MessageBoxButtons.OK)
                End If
                strMainCode = ctxtMainCode.Text.ToString.Trim
                lngDPID = CInt(leDP.GetColumnValue(LDBACKUPMSG0006).ToString.Trim)
            ElseIf dlgAddTorres = vbNo Then
                Exit Sub
            End If
            strMenuoperation = LDMASTERSAVE
            objLDCommon.LD_EnableChange(Me, False)
            For Each tbutton In BrMainMenu.Items
                If tbutton.Name = tbn_Save Then
                    tbutton.Visible = False
                Else
                    tbutton.Visible = True
                End If
            Next

            ' strMode becomes MODEADD only on this add path, after the form has been locked and
            ' before the refresh.
            strMode = MODEADD
            RefreshMasterdetails()

        Catch ex As Exception

            CLLEXCEPTIONERROR(ex, Me)
        End Try
    End Sub


End Class
