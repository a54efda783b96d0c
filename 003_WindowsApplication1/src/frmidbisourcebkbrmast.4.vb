' Handles the toolbar actions of a form that keeps one branch record, built from fields such as
' code, name, bank, region, city, address, state, pin code, phone, fax and contact person.
' ReplyFieldVal is the mode letter shared by all handlers: Add, Edit, Delete and Save set it, and
' Save and NewVoucher send it to the stored procedure. Save or NewVoucher turns the control values
' into a list of parameter strings and passes it to LSet_ExecuteNonQuery. The reply carries a
' two-character status code, checked against msgSuccess, followed by message text. With Option
' Compare Text, string comparisons such as the menu caption checks and the mode letters ignore
' case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports system.ComponentModel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Blending
Imports DevExpress.Office.Utils
Imports System.Type
Imports DevExpress.CodeParser
Imports CCMService.Entity

Partial Public Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar helper that switches the enabled state of brMainMenu between the "Add" and "Edit"
    ''' layouts; exitfunc releases it.
    ''' </summary>
    Dim objToolBar As LDToolBar
    Dim objdatatable As DataTable
    Dim objCommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Mode letter shared across handlers and sent as the procMode parameter: "A" from NewVoucher,
    ''' "E" from Edit_Click, "D" from Delete, "S" after Save's No or Cancel.
    ''' </summary>
    Dim ReplyFieldVal As String
    ''' <summary>
    ''' Set only on confirmed exit, before the form is disposed and closed.
    ''' </summary>
    Dim blnfromMenu As Boolean

    ''' <summary>
    ''' Shows a message and does nothing else when objdatatable has no rows; otherwise it asks for
    ''' confirmation and calls the insert procedure in mode "A" with the values now in the controls.
    ''' </summary>
    Private Sub NewVoucher() Handles Me.AddClicked
        If objdatatable.Rows.Count = 0 Then
            Dim result As DialogResult = XtraMessageBox.Show(My.Resources.StrNORec, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK)
        Else
            Dim res As DialogResult = XtraMessageBox.Show(My.Resources.ClrRec, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.YesNo)
            If res = Windows.Forms.DialogResult.Yes Then
                ReplyFieldVal = "A"
                ' Each entry joins a procedure parameter name with the trimmed text of one
                ' control, placed after the opening quote; the create-by and mode entries come
                ' first.
                Dim strException As New ArrayList
                strException.Add(My.Resources.procCreateBy)
                strException.Add(My.Resources.procMode & ReplyFieldVal)
                strException.Add("@sbkbrcode = '" & ctxtSbkbrCode.Text.Trim)
                strException.Add("@sbkbrname = '" & ctxtSbkbrname.Text.Trim)
                strException.Add("@srbankcode = '" & leBankCode.Text.Trim)
                strException.Add("@sregioncode = '" & leRegionCode.Text.Trim)
                strException.Add("@scitycode = '" & leCityCode.Text.Trim)
                strException.Add("@saddress1 = '" & ctxtAddress1.Text.Trim)
                strException.Add("@saddress2 = '" & ctxtAddress2.Text.Trim)
                strException.Add("@saddress3 = '" & ctxtAddress3.Text.Trim)
                strException.Add("@scitymast = '" & leCityMast.Text.Trim)
                strException.Add("@sstatemast = '" & leStateMast.Text.Trim)
                strException.Add("@spincode = '" & ctxtPincode.Text.Trim)
                strException.Add("@scountrycode = '" & ctxtCountry.Text.Trim)
                strException.Add("@sphonenumber = '" & ctxtPhonenumber.Text.Trim)
                strException.Add("@sfaxnumber = '" & ctxtFaxNumber.Text.Trim)
                strException.Add("@scontactperson = '" & ctxtContactPerson.Text.Trim)
                Dim returnval As String
                Dim str() As String
                returnval = LSet_ExecuteNonQuery(My.Resources.procidbisourcebankbranchInsert, strException, strConString, strProvider, strDBName(0), 1)
                ' The reply is split on stringSplit so that str(0) holds only the first segment;
                ' an error shows that segment without its two-character status code.
                str = Split(returnval, My.Resources.stringSplit)
                ' The first two characters of the reply are the status code; any value other than
                ' msgSuccess stops the handler before the form is cleared.
                If returnval.Substring(0, 2) <> My.Resources.msgSuccess Then
                    XtraMessageBox.Show(str(0).Substring(2), My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Call clearData()
                    If ReplyFieldVal = "A" Then
                        Dim result As DialogResult = XtraMessageBox.Show(My.Resources.StrSaveSuccess, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK)
                    End If
                    strException.Clear()
                    objToolBar.LD_EnableDisableToolBar(brMainMenu, "Add")
                    objCommonFunctions.LD_ClearControls(Me)
                    objCommonFunctions.LD_EnableChange(Me, False)
                    ' Afterwards the record keyed by the first column of the first row of
                    ' objdatatable is loaded, and only when a row exists.
                    If objdatatable.Rows.Count > 0 Then
                        getseldated(objdatatable.Rows(0)(0).ToString)
                        DNFillDisplay.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches to edit mode only when objdatatable has at least one record; Save then sends mode
    ''' "E".
    ''' </summary>
    Private Sub Edit_Click() Handles Me.EditClicked
        If objdatatable.Rows.Count > 0 Then
            ReplyFieldVal = "E"
            objCommonFunctions.LD_EnableChange(Me, True)
            objToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each item In brMainMenu.Items
                ' Matching is by caption text, and Option Compare Text makes it ignore case, so
                ' "view" would also be disabled.
                If item.caption = "View" Or item.caption = "Print Preview" Then
                    item.Enabled = False
                End If
            Next
            ctxtRegionName.Enabled = False
            ctxtCityName.Enabled = False
            ctxtBankName.Enabled = False
            ' The code field and the three name fields are disabled, so an edit can change only
            ' the other values of the loaded record.
            ctxtSbkbrCode.Enabled = False
            ' DNFillDisplay stays disabled until Save or Delete turns it on again.
            DNFillDisplay.Enabled = False
            ctxtSbkbrname.Focus()
        Else
            Dim result As DialogResult = XtraMessageBox.Show(My.Resources.StrNoRecord, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, sets mode "D", clears and disables the controls, enables every toolbar
    ''' item except Add, and loads the first record again if there is one.
    ''' </summary>
    Private Sub Delete() Handles Me.DeleteClicked
        If XtraMessageBox.Show(My.Resources.Strdelete, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ReplyFieldVal = "D"
            objCommonFunctions.LD_ClearControls(Me)
            objCommonFunctions.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                If item.caption = "Add" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            Call clearData()
            If objdatatable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                getseldated(objdatatable.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the form only after the user confirms, enabling the frmMenu entries again before the
    ''' form goes away.
    ''' </summary>
    Private Sub exitfunc() Handles Me.ExitClicked

        If XtraMessageBox.Show(My.Resources.CloseText, My.Resources.Msgboxcaption & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            blnfromMenu = True
            With frmMenu

                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuidbisourcebankbranch.Enabled = True

            End With
            ' The helper references are cleared before Dispose and Close, so no handler can use
            ' them once this runs.
            objCommonFunctions = Nothing
            objToolBar = Nothing
            GC.Collect()
            GC.SuppressFinalize(Me)
            Dispose(True)
            Me.Close()
        End If


    End Sub

    Private Sub Save() Handles Me.SaveClicked
        Dim msg As String
        ' DialogResult and the vbYes, vbNo and vbCancel constants share numeric values, so the
        ' three branches below line up with the Yes, No and Cancel buttons.
        msg = XtraMessageBox.Show(My.Resources.SaveText, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.YesNoCancel)
        If msg = vbYes Then
            ' Checks run in order: code required, then the name must not start with a digit, then
            ' the name required; the first failure puts focus on its field and exits.
            If LS_NullCheck(ctxtSbkbrCode.Text) = True Then
                Dim results As DialogResult = XtraMessageBox.Show(My.Resources.StrnoRHeader, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSbkbrCode.Focus()
                Exit Sub
            Else
                ' This guard keeps Substring(0, 1) from running on an empty name. For example,
                ' "3rd Cross" is rejected with strCondFont, while "Main Branch" passes on to the
                ' required check.
                If ctxtSbkbrname.Text.Trim <> Nothing Then
                    If IsNumeric(ctxtSbkbrname.Text.Trim.Substring(0, 1)) = True Then
                        Dim results As DialogResult = XtraMessageBox.Show(My.Resources.strCondFont, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtSbkbrname.Focus()
                        Exit Sub
                    End If
                End If
                If LS_NullCheck(ctxtSbkbrname.Text) = True Then
                    Dim results As DialogResult = XtraMessageBox.Show(My.Resources.strnoRdesc, My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbkbrname.Focus()
                    Exit Sub
                Else
                    Dim strException As New ArrayList
                    strException.Add(My.Resources.procCreateBy)
                    ' The current ReplyFieldVal is sent as the mode, so the same procedure serves
                    ' both the add and the edit flows.
                    strException.Add(My.Resources.procMode & ReplyFieldVal)
                    strException.Add("@sbkbrcode = '" & ctxtSbkbrCode.Text.Trim)
                    strException.Add("@sbkbrname = '" & ctxtSbkbrname.Text.Trim)
                    strException.Add("@srbankcode = '" & leBankCode.Text.Trim)
                    strException.Add("@sregioncode = '" & leRegionCode.Text.Trim)
                    strException.Add("@scitycode = '" & leCityCode.Text.Trim)
                    strException.Add("@saddress1 = '" & ctxtAddress1.Text.Trim)
                    strException.Add("@saddress2 = '" & ctxtAddress2.Text.Trim)
                    strException.Add("@saddress3 = '" & ctxtAddress3.Text.Trim)
                    strException.Add("@scitymast = '" & leCityMast.Text.Trim)
                    strException.Add("@sstatemast = '" & leStateMast.Text.Trim)
                    strException.Add("@spincode = '" & ctxtPincode.Text.Trim)
                    strException.Add("@scountrycode = '" & ctxtCountry.Text.Trim)
                    strException.Add("@sphonenumber = '" & ctxtPhonenumber.Text.Trim)
                    strException.Add("@sfaxnumber = '" & ctxtFaxNumber.Text.Trim)
                    strException.Add("@scontactperson = '" & ctxtContactPerson.Text.Trim)
                    Dim returnval As String
                    Dim str() As String
                    returnval = LSet_ExecuteNonQuery(My.Resources.procidbisourcebankbranchInsert, strException, strConString, strProvider, strDBName(0), 1)
                    str = Split(returnval, My.Resources.stringSplit)
                    If returnval.Substring(0, 2) <> My.Resources.msgSuccess Then
                        XtraMessageBox.Show(str(0).Substring(2), My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK)
                    Else
                        ' On success the text after the status code is shown as the confirmation
                        ' message.
                        XtraMessageBox.Show(returnval.Substring(2), My.Resources.Msgboxcaption & Me.Text, MessageBoxButtons.OK)
                        strException.Clear()
                        Call clearData()
                        ' Reloads using the code text as it stands once clearData has run, then
                        ' returns the toolbar to its Add layout with the controls locked.
                        getseldated(ctxtSbkbrCode.Text)
                        objToolBar.LD_EnableDisableToolBar(brMainMenu, "Add")
                        objCommonFunctions.LD_EnableChange(Me, False)
                        DNFillDisplay.Enabled = True
                    End If
                End If
            End If
        ElseIf msg = vbNo Then
            objCommonFunctions.LD_EnableChange(Me, True)
            ' The code field can be edited again only if the mode was "C"; this line must read the
            ' mode before the next line overwrites it with "S".
            ctxtSbkbrCode.Enabled = IIf(ReplyFieldVal = "C", True, False)
            ReplyFieldVal = "S"
        ElseIf msg = vbCancel Then
            ' Cancel drops the edit: it clears and locks the controls, enables every toolbar item
            ' except Add, shows the first record if one exists and enables DNFillDisplay.
            ReplyFieldVal = "S"
            objCommonFunctions.LD_ClearControls(Me)
            objCommonFunctions.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                If item.caption = "Add" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            Call clearData()
            If objdatatable.Rows.Count > 0 Then
                getseldated(objdatatable.Rows(0)(0).ToString)
            End If
            DNFillDisplay.Enabled = True
            ctxtSbkbrCode.Focus()
        End If
    End Sub
End Class
