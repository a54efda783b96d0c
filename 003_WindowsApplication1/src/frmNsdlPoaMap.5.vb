' Toolbar event handlers for a form that maps NSDL POA records. Edit unlocks the form and the
' authorised-signatory grid. New picks an untransmitted record through a browse dialog and loads
' it. Save and Cancel build a field list, write it to Client_Nsdl_Poa through oDBEngine.SaveFields
' and reload the grid, while Delete and Exit reset or close the form. The handlers share strOption
' as the current mode, and dtbDetl, whose row count gates Edit and Save and whose first row's
' first column is the key used to redisplay a record. Option Compare Text makes name checks such
' as objControl.Name = "Save" case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.WCFInterface
Imports CCMService.Authentication.Session
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Switches toolbar buttons on and off by a mode name such as "Edit" or "Save".
    ''' </summary>
    Private objToolbar As LDToolBar
    ''' <summary>
    ''' dtbDetl must hold at least one row before Edit or Save proceed; dtbPoaDetl is filled by
    ''' FillPoaDetails only while it is empty.
    ''' </summary>
    Private dtbDetl, dtbPoaDetl As DataTable
    Private objcommon As LDcommonFunctions
    ''' <summary>
    ''' Mode string set by the handlers; it is also concatenated into the NsdlPoaIsFromType_Pk entry
    ''' when a record is written.
    ''' </summary>
    Private strOption As String
    ''' <summary>
    ''' Set to True only after the user confirms closing the window.
    ''' </summary>
    Private blnCloseFlag As Boolean
    ''' <summary>
    ''' Not assigned in these handlers; they are read after Saving() runs and written into the
    ''' client id fields.
    ''' </summary>
    Private strNewHolder, strExistingHolder As String

    Private Sub mnuEditClick_Ev() Handles Me.mnuEditClick
        Try
            Dim msgStr As String = ""
            Dim msgCap As String = ""
            ' When LD_AccessRights returns False, the handler ends here without changing the form.
            If LD_AccessRights(msgStr, msgCap) = False Then Exit Sub
            If dtbDetl.Rows.Count > 0 Then
                strOption = "Edit"
                objcommon.LD_EnableChange(Me, True)
                objToolbar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                Dim objControl
                ' Items are late-bound, so Name and Enabled are resolved at run time; only First
                ' and Previous are disabled after the toolbar switches to Edit.
                For Each objControl In brMainMenu.Items
                    If objControl.Name = "mnuFirst" Or objControl.Name = "mnuPrevious" Then
                        objControl.Enabled = False
                    End If
                Next
                With grVwAuthSign
                    .OptionsBehavior.Editable = True
                    .OptionsCustomization.AllowSort = False
                    .OptionsCustomization.AllowFilter = False
                    .OptionsCustomization.AllowGroup = False
                End With
                ' An already loaded detail table is kept rather than fetched again.
                If dtbPoaDetl.Rows.Count = 0 Then
                    FillPoaDetails()
                End If
                ' Clearing the filter and sort while edits are allowed keeps the grid rows in
                ' their underlying order.
                With grVwAuthSign
                    .ActiveFilter.Clear()
                    .ClearSorting()
                    .OptionsView.ShowAutoFilterRow = False
                    .OptionsCustomization.AllowSort = False
                    .OptionsCustomization.AllowFilter = False
                    .OptionsCustomization.AllowGroup = False
                End With
                ' These stay locked even though LD_EnableChange has just enabled the form's
                ' controls.
                ctxtClientCode.Enabled = False
                ctxtClientName.Enabled = False
                ctxtThirdHolderName.Enabled = False
                ctxtSecondHolderName.Enabled = False
            Else
                Dim msgResult As DialogResult = XtraMessageBox.Show("No record to Edit", "Client Master - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub mnuNewClick_Ev() Handles Me.mnuNewClick
        Try
            Dim browobj As New FrmCommonBrowse
            Dim strBrowString As String = ""
            ' Lists rows that are not deleted, of type 't6', not yet transmitted and not of status
            ' '166', with the status name joined in as the Status column.
            strBrowString = strBrowString & "Select NsdlPoa_pk, NsdlPoaSubmission_Date, NsdlPoaIstypePoa_PK, NsdlPoaIsClientFrom_PK, nsdlpoa_istransmitted,NsdlPoaTotalDemat_No  "
            strBrowString = strBrowString & ", Status_Name[Status], NsdlPoaNri_DpId, NsdlPoaNri_ClientId from Client_Nsdl_Poa  "
            strBrowString = strBrowString & "  INNER JOIN Maste_Status ON Maste_Status.Status_PK = Client_Nsdl_Poa.NsdlPoaIsClientFrom_PK"
            strBrowString = strBrowString & "   WHERE NsdlPoa_Isdeleted = 0  and nsdlpoaIstypepoa_pk = 't6'"
            strBrowString = strBrowString & " and nsdlpoa_istransmitted is null"
            strBrowString = strBrowString & " And NsdlPoaIsClientFrom_PK <> '166'"
            With browobj
                .pcBrowFormCap = "Select " & Me.Text
                .Width = Me.Width
                .pcBrowQuery = strBrowString
                .pcBrowseInputString = "NsdlPoa_IsDeleted = 0"
                Dim dlgResult As DialogResult = .ShowDialog(Me)
                ' An empty return string means the dialog closed without a selection.
                If .pcBrowRetString = String.Empty Then Exit Sub
            End With

            Dd_GetDisplay(browobj.pcBrowRetString)
            ' CInt throws on a non-numeric key, and the Catch below then shows the error.
            Dd_GetDetails(CInt(browobj.pcBrowRetString))
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub mnuSaveClick_Ev() Handles Me.mnuSaveClick
        Try
            Dim msgStr As String = ""
            Dim msgCap As String = ""
            If LD_AccessRights(msgStr, msgCap) = False Then Exit Sub
            If dtbDetl.Rows.Count > 0 Then
                If XtraMessageBox.Show("Do you want to Save the Record ?", "Client Master - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The wait form is shown before Saving(), so every exit path must hide it,
                    ' including the Catch.
                    WaitForm.Instance("Saving Record...", Me) = True
                    Saving()
                    strOption = "Save"
                    ' Each entry is a "Column =value" string. With strOption just set, the second
                    ' entry reads "NsdlPoaIsFromType_Pk =Save".
                    Dim argArrFields As New ArrayList
                    With argArrFields
                        Dim x11 As Integer
                        x11 = .Add("NsdlPoaIsClientFrom_PK =")
                        Dim x12 As Integer
                        x12 = .Add("NsdlPoaIsFromType_Pk =" & strOption)
                        Dim x13 As Integer
                        x13 = .Add("NsdlPoaNri_DpId =" & CStr(pStrPoaKEY))
                        .Add("NsdlPoaNri_ClientId =" & strNewHolder)
                        .Add("NsdlPoaOldNri_DpId =" & strExistingHolder)
                        Dim x16 As Integer
                        x16 = .Add("NsdlPoaOldNri_ClientId =" & pStrCAFrom)
                    End With
                    Dim strresult As String = CStr(oDBEngine.SaveFields("Client_Nsdl_Poa", argArrFields, strLoginUser, strSystemName, arrCompany(0), 1))
                    WaitForm.Instance("Done", Nothing) = False
                    ' A result beginning with "OK" means success; otherwise the text after the
                    ' first two characters is shown, e.g. "ERDuplicate" displays "Duplicate".
                    If strresult.Substring(0, 2) <> "OK" Then
                        Dim msgResult As DialogResult = XtraMessageBox.Show(strresult.Substring(2).Trim(), "Client Master - " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Fillgriddetl()
                    If strOption = "Save" Then
                        Dim msgResult As DialogResult = XtraMessageBox.Show("Record Saved Successfully", "Client Master - " & Text, MessageBoxButtons.OK)
                    End If
                    objToolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    ' After a successful write the form is cleared, made read-only and moved to
                    ' the first reloaded row.
                    objcommon.LD_ClearControls(Me)
                    objcommon.LD_EnableChange(Me, False)
                    If dtbDetl.Rows.Count > 0 Then
                        Dd_GetDisplay(dtbDetl.Rows(0)(0))
                        Dd_GetDetails(dtbDetl.Rows(0)(0))
                    End If
                End If
            Else
                Dim msgResult As DialogResult = XtraMessageBox.Show("No record to Save", "Client Master - " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            WaitForm.Instance("Done", Nothing) = False
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub mnuExitClick_Ev() Handles Me.mnuExitClick
        Try
            If XtraMessageBox.Show("Do you want to Close the Window", "Client Master - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                blnCloseFlag = True 'condition to check wheather window closed
                ' Re-enables these main menu items before the form closes.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .nsdlpoa.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub mnuCancelClick_Ev() Handles Me.mnuCancelClick
        Try
            Dim msgResult As String
            ' The result is compared by number: 6 is Yes, 7 is No and 2 is Cancel in DialogResult.
            msgResult = XtraMessageBox.Show("Do you want to Cancel the Current Action", "Client Master - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If msgResult = 6 Then
                WaitForm.Instance("Cancelling...", Me) = True
                Saving()
                ' When this check returns False, the wait form is hidden and the form stays in its
                ' current mode.
                If Not CheckDuplicateInsert(pStrCAFrom, strExistingHolder) Then
                    WaitForm.Instance("Done", Nothing) = False
                    Exit Sub
                End If
                Dim argArrFields As New ArrayList
                With argArrFields
                    .Add("NsdlPoaIsClientFrom_PK =")
                    Dim x12 As Integer
                    x12 = .Add("NsdlPoaIsFromType_Pk =" & strOption)
                    Dim x13 As Integer
                    x13 = .Add("NsdlPoaNri_DpId =" & CStr(pStrPoaKEY))
                    .Add("NsdlPoaNri_ClientId =" & strNewHolder)
                    Dim x15 As Integer
                    x15 = .Add("NsdlPoaOldNri_DpId =" & strExistingHolder)
                    .Add("NsdlPoaOldNri_ClientId =" & dClientFrom)
                End With
                ' 9-jul-2015
                Dim strresult As String = CStr(oDBEngine.SaveFields("Client_Nsdl_Poa", argArrFields, strLoginUser, strSystemName, arrCompany(0), 1))
                WaitForm.Instance("Done", Nothing) = False
                If strresult.Substring(0, 2) <> "OK" Then
                    Dim msgResult1 As DialogResult = XtraMessageBox.Show(strresult.Substring(2), "Client Master - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' On success the server text after "OK" is shown, and then the form falls through
                ' to the reset below.
                Dim msgResult2 As DialogResult = XtraMessageBox.Show(strresult.Substring(2), "Client Master - " & Text, MessageBoxButtons.OK)
            ElseIf msgResult = 7 Then
                strOption = "Edit"
                Exit Sub
            ElseIf msgResult = 2 Then
                strOption = "Cancel"
            End If
            ' Reset shared by Yes and Cancel: editing off, and every toolbar item enabled except
            ' one named Save.
            objcommon.LD_EnableChange(Me, False)
            Dim objControl1
            For Each objControl1 In brMainMenu.Items
                If objControl1.Name = "Save" Then
                    objControl1.Enabled = False
                Else
                    objControl1.Enabled = True
                End If
            Next
            Fillgriddetl()
            ' Set regardless of which button was chosen.
            strOption = "Cancel"
            If dtbDetl.Rows.Count > 0 Then
                ' When a POA key is held, only the display for that key is refreshed; otherwise
                ' both display and details come from the first grid row.
                If pStrPoaKEY.ToString() <> "" Then
                    Dd_GetDisplay(CStr(pStrPoaKEY))
                Else
                    Dd_GetDisplay(dtbDetl.Rows(0)(0))
                    Dd_GetDetails(dtbDetl.Rows(0)(0))
                End If
            End If
            ' Reverses Edit: navigation is back on, and the grid is read-only with sorting,
            ' filtering and grouping allowed.
            DNFillDisplay.Enabled = True
            With grVwAuthSign
                .OptionsBehavior.Editable = False
                .OptionsCustomization.AllowSort = True
                .OptionsCustomization.AllowFilter = True
                .OptionsCustomization.AllowGroup = True
            End With
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub mnuDeleteClick_Ev() Handles Me.mnuDeleteClick
        Try
            ' After confirmation the form returns to the same browsing state as Cancel: cleared,
            ' read-only, with every toolbar item but Save enabled.
            If XtraMessageBox.Show("Do You Want to Delete ?", "Client Master - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                strOption = "Cancel"
                objcommon.LD_ClearControls(Me)
                objcommon.LD_EnableChange(Me, False)
                grVwAuthSign.OptionsBehavior.Editable = False
                Dim objControl
                For Each objControl In brMainMenu.Items
                    If objControl.Name = "Save" Then
                        objControl.Enabled = False
                    Else
                        objControl.Enabled = True
                    End If
                Next
                Fillgriddetl()
                ' The first row is redisplayed only when the grid reload returned rows.
                If dtbDetl.Rows.Count > 0 Then
                    DNFillDisplay.Enabled = True
                    Dd_GetDisplay(dtbDetl.Rows(0)(0))
                    Dd_GetDetails(dtbDetl.Rows(0)(0))
                End If
            End If

        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

End Class
