' Handles the delete, edit, close and cancel toolbar events for a form that edits one master
' record at a time through text and lookup controls. The shared DataTable oDt is reloaded by
' FillData. Its row count decides whether delete or edit can act, and after a delete or cancel the
' first row's key is passed to DisplayRecord. sAction holds the current mode and is sent to the
' stored procedure. oCommon clears and locks the controls, while oToolbar and CallByName calls set
' which toolbar items are enabled.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim oToolbar As LDToolBar
    ''' <summary>
    ''' Current record list; delete, edit, cancel and the first-row redisplay all check its row
    ''' count.
    ''' </summary>
    Dim oDt As DataTable
    Dim oCommon As LDcommonFunctions
    Dim sAction As String
    Dim bFormClose As Boolean

    ''' <summary>
    ''' After confirmation, sends every field with the mode to the procedure, then reloads the data,
    ''' clears and locks the controls and shows the first remaining record.
    ''' </summary>
    Private Sub DeleteRecord() Handles Me.DeleteClick
        If oDt.Rows.Count = 0 Then
            XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                sAction = ""
                WaitForm.Instance("", Me) = True
                Dim aParams As New ArrayList
                Dim sResult As String
                Dim sResultArr() As String
                With aParams
                    ' The procedure reads these values by position, so the order of the Add calls
                    ' must match its parameter list.
                    .Add("")
                    .Add("" & sAction)
                    .Add("" & ctxtFranchiseeCode.Text.Trim())
                    .Add("" & ctxtFranchiseeName.Text.Trim())
                    .Add("" & leBranchCode.Text.Trim())
                    .Add("" & leRegionCode.Text.Trim())
                    .Add("" & ctxtAddress1.Text.Trim())
                    .Add("" & ctxtAddress2.Text.Trim())
                    .Add("" & ctxtAddress3.Text.Trim())
                    .Add("" & leCityMast.Text.Trim())
                    .Add("" & leStateMast.Text.Trim())
                    .Add("" & ctxtPinCode.Text.Trim())
                    .Add("" & ctxtCountry.Text.Trim())
                    .Add("" & ctxtPhonenumber.Text.Trim())
                    .Add("" & ctxtFaxnumber.Text.Trim())
                    .Add("" & ctxtMobileNumber.Text.Trim())
                    .Add("" & IIf(chkSendSMS.Text.ToString() = "", "", ""))
                    .Add("" & ctxtEmailID.Text.Trim())
                    .Add("" & ctxtContactPerson.Text.Trim())
                End With
                WaitForm.Instance("", Nothing) = False
                sResult = CStr(ExecuteProcedure("", aParams, sConnectionString, sUserName, sCompanyDetails(0), 1L))
                ' The first two characters of the result are a status code. On failure, the text
                ' after them in the first split segment is shown and nothing is reloaded.
                sResultArr = Split(sResult, "", -1, CompareMethod.Text)
                If sResult.Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(sResultArr(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                FillData()
                If sAction = "" Then XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                oToolbar.LD_EnableDisableToolBar(brMainMenu, "")
                oCommon.LD_ClearControls(Me)
                oCommon.LD_EnableChange(Me, False)
                ' The navigator is re-enabled only when rows remain, so an empty table leaves a
                ' cleared form with no record to move to.
                If oDt.Rows.Count > 0 Then
                    DisplayRecord(oDt.Rows(0)(0).ToString())
                    DNFillDisplay.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlocks the controls for the displayed record. The key code and navigator stay disabled so
    ''' the edited record cannot change under the user.
    ''' </summary>
    Private Sub EditRecord() Handles Me.EditClick
        If oDt.Rows.Count > 0 Then
            sAction = ""
            oCommon.LD_EnableChange(Me, True)
            oToolbar.LD_EnableDisableToolBar(brMainMenu, "")
            ' Items matched through a late-bound property read are also disabled, beyond what
            ' LD_EnableDisableToolBar sets.
            For Each oItem As Object In brMainMenu.Items
                If CallByName(oItem, "", CallType.Get) = "" Or CallByName(oItem, "", CallType.Get) = "" Then CallByName(oItem, "", CallType.Let, False)
            Next
            ctxtRegionName.Enabled = False
            ctxtRegionName.Enabled = False
            ctxtBranchName.Enabled = False
            ctxtFranchiseeCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtFranchiseeName.Focus()
        Else
            XtraMessageBox.Show("", "" + Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the listed frmMenu entries, releases the helpers and disposes the form. No
    ''' handler here can run afterward, because oDt and oCommon are Nothing.
    ''' </summary>
    Private Sub CloseForm() Handles Me.CloseClick
        If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            bFormClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoFranchisee.Enabled = True
            End With
            oCommon = Nothing
            oToolbar = Nothing
            oDt = Nothing
            Dispose(True)
            MyBase.Close()
        End If
    End Sub

    ''' <summary>
    ''' Discards unsaved input by clearing the controls and reloading from FillData. Each toolbar
    ''' item is then turned off if its late-bound property matches and on otherwise.
    ''' </summary>
    Private Sub CancelRecord() Handles Me.CancelClick
        If XtraMessageBox.Show("", "" + Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            sAction = ""
            oCommon.LD_ClearControls(Me)
            oCommon.LD_EnableChange(Me, False)
            For Each oItem As Object In brMainMenu.Items
                If CallByName(oItem, "", CallType.Get) = "" Then
                    CallByName(oItem, "", CallType.Let, False)
                Else
                    CallByName(oItem, "", CallType.Let, True)
                End If
            Next
            FillData()
            If oDt.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecord(oDt.Rows(0)(0).ToString())
            End If
        End If
    End Sub
End Class
