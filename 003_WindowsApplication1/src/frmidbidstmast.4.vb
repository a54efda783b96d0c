' Handles the add, modify, cancel and exit toolbar actions of a form that maintains IDBIDST
' records. To add, it builds an ArrayList of entries from the form's controls and sends it to
' traceExports.LD_RunOperations. A reply starting with "Su" leads to a grid refresh through
' FillGridView, locks the controls and shows the first row through fillControl. The dtFill table
' is shared by the handlers: add and cancel refill it, while modify and cancel read its row count.
' Option Compare Text makes the reply-prefix and caption comparisons ignore case.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Stays Nothing until FillGridView fills it, which is why adding first checks it for Nothing.
    ''' </summary>
    Dim dtFill As DataTable
    Dim comm As LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode constant set by each handler. Adding later reads it back to decide
    ''' whether to show the insert message.
    ''' </summary>
    Dim Action As String
    ''' <summary>
    ''' Set to True only when the user confirms exit.
    ''' </summary>
    Dim ChangeflagStatus As Boolean

    Private Sub btnAddNew_btnClick() Handles Me.btnAddNewClick
        ' Adding is refused until the grid has been filled at least once; an unfilled grid only
        ' shows the FillGridFirst message.
        If dtFill Is Nothing Then
            Dim dr As DialogResult = XtraMessageBox.Show(UserMessages.getMessage("FillGridFirst"), ProductName & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim NewRec As DialogResult = XtraMessageBox.Show(UserMessages.getMessage("Newrec"), ProductName & Me.Text, MessageBoxButtons.YesNo)
        If NewRec = Windows.Forms.DialogResult.Yes Then
            Action = Constants.Mode_Add
            WaitForm.Instance("Loading Data", Me) = True
            ' Entry order: the table name first, then the action, then one entry per field made of
            ' Constants.Param, the field name and the trimmed value joined together.
            Dim arrColParam As New ArrayList
            With arrColParam
                .Add("IDBIDST") 'table name
                .Add(Constants.Action + Action) 'modeAdd
                .Add(Constants.Param + "DSTCode" + ctxtDSTCode.Text.Trim)
                .Add(Constants.Param + "DSTName" + ctxtDSTName.Text.Trim)
                .Add(Constants.Param + "BranchCode" + leBranchCode.Text.Trim)
                .Add(Constants.Param + "RegionCode" + leRegionCode.Text.Trim)
                .Add(Constants.Param + "Address1" + ctxtAddress1.Text.Trim)
                .Add(Constants.Param + "Address2" + ctxtAddress2.Text.Trim)
                .Add(Constants.Param + "Address3" + ctxtAddress3.Text.Trim)
                .Add(Constants.Param + "CityMast" + leCityMast.Text.Trim)
                .Add(Constants.Param + "STateMast" + leStateMast.Text.Trim)
                .Add(Constants.Param + "PinCode" + ctxtPinCode.Text.Trim)
                .Add(Constants.Param + "Country" + ctxtCountry.Text.Trim)
                .Add(Constants.Param + "Phonenumber" + ctxtPhonenumber.Text.Trim)
                .Add(Constants.Param + "Faxnumber" + ctxtFaxnumber.Text.Trim)
                .Add(Constants.Param + "mobileNumber" + ctxtMobileNumber.Text.Trim)
                ' A checked box sends "Y", an unchecked one "N".
                .Add(Constants.Param + "SendSMS" & IIf(chkSendSMS.Checked, "Y", "N"))
                .Add(Constants.Param + "emailID" + ctxtEmailID.Text.Trim)
                .Add(Constants.Param + "contactPerson" + ctxtContactPerson.Text.Trim)
                .Add(Constants.Param + "CityCode" + leCityCode.Text.Trim)
            End With
            WaitForm.Instance("Loading Data", Nothing) = False
            ' Sends the entries with the connection, the ProfitCentreCode system value, LockedDate
            ' and 1, and gets back a status string.
            Dim strQueryString As String = traceExports.LD_RunOperations("IDBIDSTMast", arrColParam, getConnection, GetSystemInfo("ProfitCentreCode"), LockedDate, 1)
            Dim strArray() As String = Split(strQueryString, ":")
            ' If the reply does not start with "Su", the text before its first colon is shown
            ' without its first two characters. For example, "ErBad code:x" shows "Bad code".
            If Not strQueryString.Substring(0, 2) = "Su" Then
                Dim dr As DialogResult = XtraMessageBox.Show(strArray(0).Substring(2), ProductName & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                arrColParam.Clear()
                ' The grid is refreshed before dtFill.Rows is read below, so the new record is
                ' included.
                FillGridView()
                If Action = Constants.Mode_Add Then
                    Dim dr As DialogResult = XtraMessageBox.Show(UserMessages.getMessage("insertrec"), ProductName & Me.Text, MessageBoxButtons.OK)
                End If
                ldtoolbar.LD_EnableDisableToolBar(brMainMenu, True)
                ' After a successful save the inputs are cleared and made read-only again.
                comm.LD_ClearControls(Me)
                comm.LD_EnableChange(Me, False)
                If dtFill.Rows.Count > 0 Then
                    ' The first column of the first row is used as the key passed to fillControl.
                    fillControl(dtFill.Rows(0)(0).ToString)
                    DNFillDisplay.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub btnModify_btnClick() Handles Me.btnModifyClick
        If dtFill.Rows.Count > 0 Then
            Action = Constants.Mode_Modify
            comm.LD_EnableChange(Me, True)
            ldtoolbar.LD_EnableDisableToolBar(brMainMenu, True)
            For Each btn As Object In brMainMenu.Items
                ' Captions are compared with the constants minus their first character. After the
                ' whole toolbar is enabled, New and Modify are switched off again while editing.
                If btn.Caption = Constants.New_Record.Substring(1) Or btn.Caption = Constants.Modify_Mode.Substring(1) Then
                    btn.Enabled = False
                End If
            Next
            ' The looked-up name fields and the code stay disabled, so only the other fields can
            ' be edited. The navigator is locked so the shown record cannot change mid-edit.
            ctxtRegionName.Enabled = False
            ctxtCityDescription.Enabled = False
            ctxtBranchName.Enabled = False
            ctxtDSTCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtDSTName.Focus()
        Else
            Dim dr As DialogResult = XtraMessageBox.Show(UserMessages.getMessage("FillGridFirst"), ProductName & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnExit_btnClick() Handles Me.btnExitClick
        Dim ExitRec As DialogResult
        ExitRec = XtraMessageBox.Show(UserMessages.getMessage("Exitrec"), ProductName & Me.Text, MessageBoxButtons.YesNo)
        If ExitRec = Windows.Forms.DialogResult.Yes Then
            ChangeflagStatus = True
            ' Re-enables the menu entries on frmMenu before this form goes away.
            Dim Mnu = frmMenu
            Mnu.mnucompparameter.Enabled = True
            Mnu.mnCompany.Enabled = True
            Mnu.mnumandatory.Enabled = True
            Mnu.mnuResetDisplay.Enabled = True
            Mnu.mnuNorbenoDST.Enabled = True
            ' Shared references are released before Dispose and Close.
            comm = Nothing
            ldtoolbar = Nothing
            dtFill = Nothing
            GC.Collect()
            GC.SuppressFinalize(Me)
            Dispose(True)
            Close()
        End If
    End Sub

    Private Sub btnCancel_btnClick() Handles Me.btnCancelClick
        Dim iDialog As DialogResult
        iDialog = XtraMessageBox.Show(UserMessages.getMessage("DiscardChanges"), ProductName & Me.Text, MessageBoxButtons.YesNo)
        If iDialog = Windows.Forms.DialogResult.Yes Then
            Action = Constants.Mode_Cancel
            comm.LD_ClearControls(Me)
            comm.LD_EnableChange(Me, False)
            For Each btn As Object In brMainMenu.Items
                ' Every toolbar button except Save is re-enabled.
                If btn.Caption = Constants.Save_Mode.Substring(1) Then
                    btn.Enabled = False
                Else
                    btn.Enabled = True
                End If
            Next
            ' Reloading the grid drops any unsaved edits, and the first row is then shown again.
            FillGridView()
            If (dtFill.Rows.Count) > 0 Then
                DNFillDisplay.Enabled = True
                fillControl(dtFill.Rows(0)(0).ToString)
            End If
        End If
    End Sub

End Class
