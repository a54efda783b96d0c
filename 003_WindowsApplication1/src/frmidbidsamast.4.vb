' Handles the delete, edit, exit and cancel toolbar actions of a master-record form. Delete sends
' the current field values, as "NAME;value" strings, to a stored procedure through lc.WrapandQuit,
' and treats a reply that starts with "OK" as success. On success, and on cancel, the form is
' reset: the toolbar goes to CANCELDELETE mode, the controls are cleared and locked, the display
' is refilled, and the first row of tSubDSA is loaded through SearchTrf. Option Compare Text makes
' string comparisons such as the "OK" test and the caption checks case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sets which bar items are enabled from mode strings such as "EDIT" and "CANCELDELETE".
    ''' </summary>
    Private objToolBar As LDToolBar
    ''' <summary>
    ''' Record list: delete and edit proceed only when it has rows, and the first column of its
    ''' first row is the key passed to SearchTrf.
    ''' </summary>
    Dim tSubDSA As DataTable
#Region "------Variable Declarations------"
    Dim obLDCommon As LDcommonFunctions
    ''' <summary>
    ''' Last toolbar action: "DELETE", sEdit or sCancel.
    ''' </summary>
    Dim sFlgToolBarClick As String
    ''' <summary>
    ''' Set to True just before the exit path closes the form.
    ''' </summary>
    Dim bFlgformClose As Boolean
#End Region

#Region "------Delete ToolBar Click------"
    Private Sub DeleteToolBarClick() Handles Me.DeleteItemClick
        If tSubDSA.Rows.Count = 0 Then
            XtraMessageBox.Show(msgnodeleteRecord, strShowMessage & Me.Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show(msgDelete, strShowMessage & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                Dim arrList As New ArrayList
                sFlgToolBarClick = "DELETE"
                'Start A Wait Dialog
                WaitForm.Instance("Deleting Record...", Me) = True
                ' The procedure name goes first and the action pair second; the field pairs follow
                ' in a fixed order.
                arrList.Add("LDSPDELETEDSAMAST")
                arrList.Add("UPDATE;" & sFlgToolBarClick)

                ' Each field is sent as its trimmed text after a semicolon, for example
                ' "PINCODE;400001".
                arrList.Add("DSACODE;" & ctxtDSACode.Text.Trim)
                arrList.Add("DSANAME;" & ctxtDSAName.Text.Trim)
                arrList.Add("BRANCHCODE;" & leBranchCode.Text.Trim)
                arrList.Add("REGIONCODE;" & leRegionCode.Text.Trim)
                arrList.Add("ADDRESS1;" & ctxtAddress1.Text.Trim)
                arrList.Add("ADDRESS2;" & ctxtAddress2.Text.Trim)
                arrList.Add("ADDRESS3;" & ctxtAddress3.Text.Trim)
                arrList.Add("CITYCODE;" & leCityMast.Text.Trim)
                arrList.Add("STATECODE;" & leStateMast.Text.Trim)
                arrList.Add("PINCODE;" & ctxtPinCode.Text.Trim)
                arrList.Add("COUNTRY;" & ctxtCountry.Text.Trim)
                arrList.Add("PHONENUMBER;" & ctxtPhonenumber.Text.Trim)
                arrList.Add("FAXNUMBER;" & ctxtFaxnumber.Text.Trim)
                arrList.Add("MOBILENUMBER;" & ctxtMobileNumber.Text.Trim)
                ' A checked box maps to Y, and an unchecked box maps to N.
                arrList.Add("SENDSMS;" & IIf(chkSendSMS.Checked, "Y", "N"))
                arrList.Add("EMAILID;" & ctxtEmailID.Text.Trim)
                arrList.Add("CONTACTPERSON;" & ctxtContactPerson.Text.Trim)

                ' The reply is a single string: a two-character status followed by text pieces
                ' joined by msgseperate.
                Dim sMsg As String = lc.WrapandQuit("LDSPDELETEDSAMAST", arrList, gconnection.sLogDBName, gconnection.roothPath, gconnection.sConnectionInfo(0), 1)
                WaitForm.Instance("Completed", Nothing) = False
                Dim ssrrList() As String = Split(sMsg, msgseperate, -1, CompareMethod.Text)
                ' For a reply such as "ERCode in use", the message box shows "Code in use": the
                ' first piece with its two status characters removed.
                If sMsg.Substring(0, 2) <> "OK" Then
                    Dim dlgassign As DialogResult = XtraMessageBox.Show(ssrrList(0).Substring(2), strShowMessage & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    arrList.Clear()
                    ' FillDisplay runs before the row count below is read.
                    FillDisplay()
                    If sFlgToolBarClick = "DELETE" Then
                        XtraMessageBox.Show(msgSuccessDeleted, strShowMessage & Me.Text, MessageBoxButtons.OK)
                    End If
                    ' The toolbar is reset before the controls are cleared and locked, so the form
                    ' is left in browse state.
                    objToolBar.LD_EnableDisableToolBar(brMainMenu, "CANCELDELETE")
                    obLDCommon.LD_ClearControls(Me)
                    obLDCommon.LD_EnableChange(Me, False)
                    ' If no records remain, the form stays cleared and DNFillDisplay is not
                    ' re-enabled.
                    If tSubDSA.Rows.Count > 0 Then
                        SearchTrf(tSubDSA.Rows(0)(0).ToString)
                        DNFillDisplay.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub
#End Region
#Region "---Edit ToolBar Click----"
    Private Sub EditToolBarClick() Handles Me.EditItemClick
        If tSubDSA.Rows.Count > 0 Then

            sFlgToolBarClick = sEdit


            obLDCommon.LD_EnableChange(Me, True)

            objToolBar.LD_EnableDisableToolBar(brMainMenu, "EDIT")
            ' This runs after the EDIT mode is applied, so the two record-moving items stay
            ' disabled whatever that mode sets.
            For Each ay In brMainMenu.Items
                If ay.Caption = "&First Record" Or ay.Caption = "&Next Record" Then
                    ay.Enabled = False
                End If

            Next
            ' The code and the looked-up name fields are locked, so an edit cannot change the
            ' record key.
            ctxtRegionName.Enabled = False
            ctxtBranchName.Enabled = False
            ctxtDSACode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtDSACode.Focus()




        Else
            ' The same no-record message as delete is shown when the list is empty.
            XtraMessageBox.Show(msgnodeleteRecord, strShowMessage & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
#End Region
#Region "---Exit Button In Menu Form---"
    Private Sub mnuExittoolMenuClick() Handles Me.ExitItemClick
        If XtraMessageBox.Show(msgformclose, strShowMessage & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            bFlgformClose = True


            ' Menu items on frmMenu are re-enabled as this form closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoDSA.Enabled = True
            End With


            ' The helpers and the list are released just before Close, so no other handler can run
            ' after this point.
            obLDCommon = Nothing

            objToolBar = Nothing

            tSubDSA = Nothing
            Me.Close()
        End If
    End Sub
#End Region
#Region "---Cancel Button Click---"
    Private Sub CancelToolBarClick() Handles Me.CancelItemClick
        If XtraMessageBox.Show(msgCancelClick, strShowMessage & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            sFlgToolBarClick = sCancel
            obLDCommon.LD_ClearControls(Me)
            obLDCommon.LD_EnableChange(Me, False)
            ' Every bar item is enabled, then the toolbar is set to its CANCELDELETE mode.
            For Each ay In brMainMenu.Items
                ' The loop enables every item except one captioned "CANCELDELETE", and then
                ' LD_EnableDisableToolBar applies the final mode.
                If ay.Caption = "CANCELDELETE" Then
                    ay.Enabled = False
                Else
                    ay.Enabled = True
                End If
            Next
            objToolBar.LD_EnableDisableToolBar(brMainMenu, "CANCELDELETE")

            ' The list is refilled and the first record is reloaded, as after a delete.
            FillDisplay()
            If tSubDSA.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                SearchTrf(tSubDSA.Rows(0)(0).ToString)
            End If
        End If
    End Sub
#End Region

End Class
