' Handles this agent master form's Delete and Excel toolbar events, exposes its menu button and
' declares parameterless delegate types for the form's actions. Delete checks the user's role and
' confirms with the user. It then packs every on-screen field into a delimited parameter list,
' runs one stored-procedure call and reads the returned status text. On success it refreshes,
' clears and locks the form, then shows the first remaining row. Text comparison makes the "99"
' status test and the mCucat check below case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Each failure path (no permission, empty table, user declining) exits silently apart from its
    ''' message, and any exception is routed to CatchOperations.
    ''' </summary>
    Private Sub frmAgentmaster_frmDelete() Handles Me.frmDelete
        Dim larrResult() As String
        Dim lcErrStr As String
        Dim larrQuery As ArrayList
        Try
            'validation
            If generalmodule.Checkrole("AGENTMASTERDEL", "Agent Master Delete") = False Then Exit Sub
            ' moDataTable holds the loaded agent rows, so an empty table means there is nothing to
            ' delete.
            If moDataTable.Rows.Count = 0 Then
                XtraMessageBox.Show("No Agent Master Details Exist", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            Else
                If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    WaitForm.Instance("Deleting...", Me) = True


                    ' mCucat is a form-level field set to "D" for this call; the same value goes
                    ' into the iUact parameter and is tested again after the call.
                    mCucat = "D"
                    larrQuery = New ArrayList

                    With larrQuery
                        .Add("Oresult¥O¥C¥")
                        .Add("iUact¥I¥C¥" + mCucat)
                        .Add("Icagentcode¥I¥C¥" + Me.ctxtAgentcode.Text.Trim())
                        .Add("Icagentfirstname¥I¥C¥" + Me.ctxtAgentFirstName.Text.Trim())
                        .Add("Icagentmiddlename¥I¥C¥" + Me.ctxtAgentMiddleName.Text.Trim())
                        .Add("Icagentlastname¥I¥C¥" + Me.ctxtAgentLastName.Text.Trim())
                        .Add("Icpermanentaddress1¥I¥C¥" + Me.ctxtAgentAddress1.Text.Trim())
                        .Add("Icpermanentaddress2¥I¥C¥" + Me.ctxtAgentAddress2.Text.Trim())
                        .Add("Icpermanentaddress3¥I¥C¥" + Me.ctxtAgentAddress3.Text.Trim())
                        .Add("Icpermanentcity¥I¥C¥" + Me.leCityMast.Text.Trim())
                        .Add("Icpermanentstate¥I¥C¥" + Me.leStateMast.Text.Trim())
                        .Add("Icpermanentpincode¥I¥C¥" + Me.ctxtAgentPinCode.Text.Trim())
                        .Add("Icpermanentemailaddress¥I¥C¥" + Me.ctxtPermanentEmailid.Text.Trim())
                        .Add("Iccorrespondenceaddress1¥I¥C¥" + Me.ctxtCorrespondenceAddress1.Text.Trim())
                        .Add("Iccorrespondenceaddress2¥I¥C¥" + Me.ctxtCorrespondenceAddress2.Text.Trim())
                        .Add("Iccorrespondenceaddress3¥I¥C¥" + Me.ctxtCorrespondenceAddress3.Text.Trim())
                        .Add("Iccorrespondencecity¥I¥C¥" + Me.leCorrCity.Text.Trim())
                        .Add("Iccorrespondencestate¥I¥C¥" + Me.leCorrState.Text.Trim())
                        .Add("Iccorrespondencepincode¥I¥C¥" + Me.ctxtCorrespondencePinCode.Text.Trim())
                        .Add("Iccorrespondenceemail¥I¥C¥" + Me.ctxtCorrespondenceEmailId.Text.Trim())
                        .Add("Icpannumber¥I¥C¥" + Me.ctxtPANNumber.Text.Trim())
                        .Add("Icaddressproof¥I¥C¥" + Me.ctxtEmployeeAddressProof.Text.Trim())
                        .Add("Icmappedtosmcode¥I¥C¥" + Me.leSmCode.Text.Trim())
                        .Add("Icqualification¥I¥C¥" + Me.ctxtQualification.Text.Trim())
                        .Add("Idissuedate¥I¥C¥" + Me.dtxtIsueDate.Text.Trim())
                        .Add("Icbankname¥I¥C¥" + Me.ctxtBankName.Text.Trim())
                        .Add("Icbankbranch¥I¥C¥" + Me.ctxtBankBranch.Text.Trim())
                        .Add("Icbankaccountno¥I¥C¥" + Me.ctxtBankAccount.Text.Trim())
                        .Add("Icaccounttype¥I¥C¥" + Me.ctxtAccountType.Text.Trim())
                        .Add("Ictelnumber¥I¥C¥" + Me.ctxtAgentTeleNo.Text.Trim())
                        .Add("Icmobilenumber¥I¥C¥" + Me.ctxtAgentMobile.Text.Trim())
                        .Add("Iddateofbirth¥I¥C¥" + Me.lblDateofBirth.Text.Trim())
                        .Add("Icrsmcode¥I¥C¥" + Me.leRSMCode.Text.Trim())

                    End With
                    ' The call returns one status string whose first two characters are a code,
                    ' with parts separated by "~".
                    lcErrStr = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_AGENT", larrQuery, gcUserId, gcUserPass, gcDataString(0), 1)

                    WaitForm.Instance("Loading...", Nothing) = False
                    larrResult = Split(lcErrStr, "~")

                    ' Anything other than "99" is shown as the message. For example, "01Record in
                    ' use~x" splits so larrResult(0) is "01Record in use", and Substring(2)
                    ' displays "Record in use".
                    If lcErrStr.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(larrResult(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    FillDNFillDisplay()
                    If mCucat = "D" Then
                        XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    End If

                    moLDToolBar.LD_EnableDisableToolBar(brMainmenu, "Save")
                    ' Clearing and disabling change after the delete leaves the form in a
                    ' non-editing state until a row is reloaded.
                    moLdcommFunc.LD_ClearControls(Me)
                    moLdcommFunc.LD_EnableChange(Me, False)

                    If moDataTable.Rows.Count > 0 Then
                        ' The first column of the first remaining row is passed as the key to
                        ' redisplay.
                        DisplayRecords(moDataTable.Rows(0)(0).ToString)
                        DNFillDisplay.Enabled = True

                    End If
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmAgentMaster_frmExcel() Handles Me.frmExcel
        Create_Excelfile()
    End Sub
    ''' <summary>
    ''' Reads the mnuagent button from the default frmMenu instance that My.Forms provides.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMenu.mnuagent
        End Get
    End Property

    ''' <summary>
    ''' These delegates all share the empty signature used by the frmDelete and frmExcel handlers
    ''' above.
    ''' </summary>
    Public Delegate Sub frmAddEventHandler()
    Public Delegate Sub frmBrowseEventHandler()
    Public Delegate Sub frmDeleteEventHandler()
    Public Delegate Sub frmEditEventHandler()
    Public Delegate Sub frmExcelEventHandler()
    Public Delegate Sub frmExitEventHandler()
    Public Delegate Sub frmFindEventHandler()
    Public Delegate Sub frmRefreshEventHandler()
    Public Delegate Sub frmSaveEventHandler()
End Class
