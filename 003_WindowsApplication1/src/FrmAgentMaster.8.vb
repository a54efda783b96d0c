' Builds and submits a new agent record for the agent master form, and exports its data to Excel.
' SaveData checks rights and inputs, then packs each control's trimmed text into "key=value"
' entries and sends them to the CCMS_AGENT_UPSERT web procedure. It reads the reply's status
' prefix and Chr(15)-separated fields. On success it resets the toolbar, clears and locks the
' controls, and shows the first row of mdtRecordList again. Option Compare Text makes the string
' comparisons below case-insensitive.
Option Compare Text
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Toolbar helper that is reset to write access after a successful save; it must be assigned
    ''' before SaveData reaches that point, or the exception is shown through LD_MsgBox.
    ''' </summary>
    Private moLdFormToolBar As LDToolBar
    ''' <summary>
    ''' Agent rows for the form; Nothing blocks saving, and after a save the first column of its
    ''' first row picks the record to display.
    ''' </summary>
    Private mdtRecordList As DataTable
    Private moLdCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' SaveData sets this to "NEW" just before the branch that tests it, so every successful save
    ''' shows the creation message.
    ''' </summary>
    Private mcSaveMode As String

    ''' <summary>
    ''' Ties the form to the main window's agent menu item through the IMenuDetails contract.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return FrmMain.mnuagent
        End Get
    End Property

    ''' <summary>
    ''' Runs when the form raises the c6ed30d9fec5dca5b24b4ad16fcded7f1 event; every failure inside
    ''' is caught and reported instead of being rethrown.
    ''' </summary>
    Private Sub SaveData() Handles Me.c6ed30d9fec5dca5b24b4ad16fcded7f1
        Try
            ' The checks run in order: write rights, then mandatory fields, then a loaded agent
            ' table. Any failure returns before the confirmation prompt, so nothing reaches the
            ' web service.
            If Not Validate_UserRights(Authenticate.AccessType.WriteAccess, Me, True) Then
                Return
            End If

            If Not LD_ValidateControls(Me) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Select value for mandatory fields...", Me.Text, MessageBoxButtons.OK)

                Return

            End If
            ' The save is refused only while the agent table is not loaded; an empty table is
            ' allowed because the new agent's values come from the controls.
            If mdtRecordList Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No data found...", Me.Text, MessageBoxButtons.OK)
                Return
            End If
            ' Answering No leaves the controls and toolbar unchanged.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to save ?", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                WaitForm.Instance.Visible = True
                mcSaveMode = "NEW"
                ' The literal "7" is the first entry, followed by one "key=value" string per field
                ' built from trimmed control text.
                Dim HashData As New ArrayList
                HashData.Add("7")
                HashData.Add("AA0055=" + mcSaveMode)
                HashData.Add("AA0056=" + Me.ctxtAgentcode.Text.Trim)
                HashData.Add("AA0002=" + Me.ctxtAgentFirstName.Text.Trim)
                HashData.Add("AA0071=" + Me.ctxtAgentMiddleName.Text.Trim)
                HashData.Add("AA0003=" + Me.ctxtAgentLastName.Text.Trim)
                HashData.Add("AA0011=" + Me.ctxtAgentAddress1.Text.Trim)
                HashData.Add("AA0012=" + Me.ctxtAgentAddress2.Text.Trim)
                HashData.Add("AA0013=" + Me.ctxtAgentAddress3.Text.Trim)
                HashData.Add("AA0040=" + Me.leCityMast.Text.Trim)
                HashData.Add("AA0041=" + Me.leStateMast.Text.Trim)
                HashData.Add("AA0006=" + Me.ctxtAgentPinCode.Text.Trim)
                HashData.Add("AA0110=" + Me.ctxtPermanentEmailid.Text.Trim)
                HashData.Add("AA0005=" + Me.ctxtCorrespondenceAddress1.Text.Trim)
                HashData.Add("AA1680=" + Me.ctxtCorrespondenceAddress2.Text.Trim)
                HashData.Add("AA1681=" + Me.ctxtCorrespondenceAddress3.Text.Trim)
                HashData.Add("AA0042=" + Me.leCorrCity.Text.Trim)
                HashData.Add("AA0043=" + Me.leCorrState.Text.Trim)
                HashData.Add("AA0000=" + Me.ctxtCorrespondencePinCode.Text.Trim)
                HashData.Add("AA1682=" + Me.ctxtCorrespondenceEmailId.Text.Trim)
                HashData.Add("AA0042=" + Me.ctxtPANNumber.Text.Trim)
                HashData.Add("AA1658=" + Me.ctxtEmployeeAddressProof.Text.Trim)
                HashData.Add("AA1695=" + Me.leSmCode.Text.Trim)
                HashData.Add("IA1020=" + Me.ctxtQualification.Text.Trim)
                HashData.Add("AA1649=" + Me.dtxtIsueDate.Text.Trim)
                HashData.Add("AA1673=" + Me.ctxtBankName.Text.Trim)
                HashData.Add("AA1674=" + Me.ctxtBankBranch.Text.Trim)
                HashData.Add("AA1675=" + Me.ctxtBankAccount.Text.Trim)
                HashData.Add("AA1679=" + Me.ctxtAccountType.Text.Trim)
                HashData.Add("AA1661=" + Me.ctxtAgentTeleNo.Text.Trim)
                HashData.Add("AA1662=" + Me.ctxtAgentMobile.Text.Trim)
                HashData.Add("AA1609=" + Me.lblDateofBirth.Text.Trim)
                HashData.Add("AA1651=" + Me.leRSMCode.Text.Trim)
                Dim Responce As String = CStr(LDWebApiCon.LD_WebApiCon("CCMS_AGENT_UPSERT", HashData, LDWebApiCon.SettingFileName, LDWebApiCon.SectionName, 1, Nothing))
                ' Hidden before any message box so the prompt is not left behind the wait form.
                WaitForm.Instance.Visible = False
                ' For a reply "1~ok" + Chr(15) + "A12", Finalresult is {"1~ok", "A12"}, and "A12"
                ' is appended to the success message.
                Dim Finalresult() As String = Split(Responce, Chr(15), -1, CompareMethod.Text)

                ' A reply shorter than two characters makes Substring throw, and the Catch below
                ' reports it; for "0~Code exists" the box shows "Code exists".
                If Not Responce.Substring(0, 2) = "1~" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Finalresult(0).Substring(2), Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Authenticate.UserActivityMark()
                If mcSaveMode = "NEW" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("New Agent Created  Successfully ! " + Finalresult(1), Me.Text, MessageBoxButtons.OK)

                End If
                ' The toolbar is reset, then the controls are cleared and made read-only,
                ' returning the form to browse mode.
                moLdFormToolBar.LD_EnableDisableToolBar(brMainmenu, Authenticate.AccessType.WriteAccess)
                moLdCommonFunc.LD_ClearControls(Me)
                moLdCommonFunc.LD_EnableChange(Me, False)
                ' An empty table skips redisplay, so the navigator stays as it was.
                If mdtRecordList.Rows.Count > 0 Then
                    Call DNFillDisplay_PositionChanged(mdtRecordList.Rows(0)(0).ToString)
                    Me.DNFillDisplay.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Also hidden here so a failed web call does not leave the wait form on screen.
            WaitForm.Instance.Visible = False
            LD_MsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Handler for the ccba037e9dbc9c6663ba76c3da3835d59 event; the export itself is done by
    ''' Create_Excelfile.
    ''' </summary>
    Private Sub ExportToExcel() Handles Me.ccba037e9dbc9c6663ba76c3da3835d59
        Create_Excelfile()
    End Sub

    ''' <summary>
    ''' Each of these private delegate types takes no arguments and returns nothing, so any
    ''' parameterless Sub of the class can be bound to them.
    ''' </summary>
    Private Delegate Sub cda4870a030bfd40f6528a901298ef487()


    Private Delegate Sub cd5ccc63ce65c5ac7dcd70d8dc594fad8()



    Private Delegate Sub c360dfd1718a9bbd2f12c7c4bd9c69929()




    Private Delegate Sub c1d32122c12ce9d64e451c38757f24580()



    Private Delegate Sub cf3a0bb31c3096d98384089d88b3800c9()

    Private Delegate Sub c918b1fc84fd59b42b43f433f673df5eb()


    Private Delegate Sub cf511d00c57feeaad44cd826379051402()

    Private Delegate Sub c1ea56955def71b3df27b6d21d4ef3123()

    Private Delegate Sub ce4d636231297f1fa3cbc773d0ef95078()

End Class
