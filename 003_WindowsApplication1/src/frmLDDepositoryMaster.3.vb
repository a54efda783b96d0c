' Loads the firm list into a lookup and a grid, and saves a depository record by packing the
' form's fields into a list of labelled lines for gfunSaveRecord. The save routine checks the pin
' code, builds the list and reads the status prefix of the returned string. It then clears the
' form, redisplays the saved record according to CurrentEntryMode, and returns the toolbar and
' controls to their viewing state. Option Compare Text makes string comparisons in this file
' case-insensitive, including the entry-mode checks and the "##" test.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event FormEvent1 As FormEvent1EventHandler
    Private Event FormEvent2 As FormEvent2EventHandler
    Private Event FormEvent3 As FormEvent3EventHandler
    Private Event FormEvent4 As FormEvent4EventHandler
    Private Event FormEvent5 As FormEvent5EventHandler
    Private Event FormEvent6 As FormEvent6EventHandler
    Private Event FormEvent7 As FormEvent7EventHandler
    Private Event FormEvent8 As FormEvent8EventHandler
    Private Event FormEvent9 As FormEvent9EventHandler

#Region " Form Load "

    ''' <summary>
    ''' Builds the firm query for the current client and base location, runs it, and binds the same
    ''' table to both the lookup and the grid, so both show the same rows.
    ''' </summary>
    Private Sub sbFill_Firm()
        Dim strSql As String = ""
        Dim strRecErrMsg As String = ""
        strSql = objFirmDetails.getALLFirmnumber(gstrClientID, 1, strBaseLocationCode)
        dtFirm = gfunGetDataTable(strSql, gstrConnectionString, gstrUserID, garrDatabase(0), strRecErrMsg, strBaseLocationCode)

        With CmbFirmName
            .Properties.DataSource = dtFirm
            ' The lookup shows the LOC_CODE column while its EditValue holds the NAME column; the
            ' Fill-mode redisplay in the save routine passes that EditValue on.
            .Properties.DisplayMember = "LOC_CODE"
            .Properties.ValueMember = "NAME"
        End With
        grConFirmName.DataSource = dtFirm
    End Sub

    Private Sub sbSave_Depository_1002()
        Try
            ' Leaves without saving when the pin code has fewer than six characters; only the
            ' length is checked here.
            If cTxtPinCode.Text.Length < 6 Then
                XtraToolTip.ShowToolTip(cTxtPinCode, "Pin code should be of 6 digits.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If

            Dim arlError As New ArrayList()
            arlError.Clear()
            ' Order matters: the title, mode, form and user come first, then one "Label : value"
            ' line per field, in the order gfunSaveRecord receives them.
            arlError.Add("Depository Master")
            arlError.Add("Mode : " & CurrentEntryMode)
            Dim intHeader As Integer = arlError.Add("Form : " & strMenuName & "")
            Dim intUser As Integer = arlError.Add("User : " & gstrUserName)
            ' In Fill mode the internal code line carries no value; otherwise it carries
            ' strInternalKey.
            If CurrentEntryMode = "Fill" Then
                Dim intInternalCode As Integer = arlError.Add("Internal Code : ")
            Else
                arlError.Add("Internal Code : " & strInternalKey)
            End If
            arlError.Add("DP Name : " & cCtxtDpName.Text)
            Dim intDpCode As Integer = arlError.Add("DP Code : " & cTxtDpCode.Text)
            Dim intContact1 As Integer = arlError.Add("Contact Person 1 : " & cTxtContactPerson1.Text)
            Dim intContact2 As Integer = arlError.Add("Contact Person 2 : " & cTxtContactPerson2.Text)
            Dim intAddress1 As Integer = arlError.Add("Address 1 : " & cTxtAddress1.Text)
            Dim intAddress2 As Integer = arlError.Add("Address 2 : " & cTxtAddress2.Text)
            Dim intAddress3 As Integer = arlError.Add("Address 3 : " & ctxtAddress3.Text)
            Dim intCity As Integer = arlError.Add("City : " & LeCity.Text.ToString().Trim())
            Dim intState As Integer = arlError.Add("State : " & LeState.Text.ToString().Trim())
            Dim intPinCode As Integer = arlError.Add("Pin Code : " & cTxtPinCode.Text)
            ' Blank contact numbers are recorded as N/A rather than as empty text.
            arlError.Add("Telephone No 1 : " & IIf(cTxtTelephoneNo1.Text.ToString() = "", "N/A", cTxtTelephoneNo1.Text.ToString()))
            arlError.Add("Telephone No 2 : " & IIf(cTxtTelPhoneNo2.Text.ToString() = "", "N/A", cTxtTelPhoneNo2.Text.ToString()))
            Dim intTelephone3 As Integer = arlError.Add("Telephone No 3 : " & IIf(cTxtTelPhoneNo3.Text.ToString() = "", "N/A", cTxtTelPhoneNo3.Text.ToString()))
            arlError.Add("Fax : " & IIf(cTxtFAX.Text.ToString() = "", "N/A", cTxtFAX.Text.ToString()))
            Dim intMobile As Integer = arlError.Add("Mobile No : " & IIf(cTxtMobileNo.Text.ToString() = "", "N/A", cTxtMobileNo.Text.ToString()))
            arlError.Add("Pager No : " & IIf(cTxtPagerNo.Text.ToString() = "", "N/A", cTxtPagerNo.Text.ToString()))
            Dim intDepository As Integer = arlError.Add("Depository : " & cCboDepository.Text)

            Dim strError As String = ""
            strError = CStr(gfunSaveRecord("Depository Master", arlError, gstrConnectionString, gstrUserID, garrDatabase(0), 1))

            ' A result starting with "##" means success; anything else is shown as the message and
            ' the form stays as it is. A result shorter than two characters makes Substring throw,
            ' and the Catch reports it.
            If strError.Substring(0, 2) <> "##" Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show(strError, LDMessageCaption, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Drops the two-character prefix, so "##Saved" would display as "Saved".
            XtraMessageBox.Show(strError.Substring(2), LDMessageCaption, MessageBoxButtons.OK)
            sbInternalKeySplit()
            sbClear_Control()
            ' New redisplays the first row of dtDepository_1002, Modify redisplays the row at the
            ' navigator's position, and Fill uses the typed internal code with the selected firm
            ' value.
            If CurrentEntryMode = "New" Then
                sbDisplayRecords(dtDepository_1002.Rows(0)("INTERNAL_CODE"), dtDepository_1002.Rows(0)("DEP_NAME"))
            ElseIf CurrentEntryMode = "Modify" Then
                sbDisplayRecords(dtDepository_1002.Rows(dnFillDisplay.Position)("INTERNAL_CODE"), dtDepository_1002.Rows(dnFillDisplay.Position)("DEP_NAME"))
            ElseIf CurrentEntryMode = "Fill" Then
                sbDisplayRecords(ctxtInternalCode.Text, CmbFirmName.EditValue)
            End If
            ' Returns the screen to browsing: the toolbar switches to its Modify layout, editing
            ' is turned off, and the navigator and grid are enabled again.
            objToolBarHelper.LD_EnableDisableToolBar(LDBarManager, "Modify")
            objControlHelper.LD_EnableChange(Me, False)
            dnFillDisplay.Enabled = True
            grConDepository.Enabled = True
        Catch ex As Exception
            gsbShowException(ex, Me)
        End Try
    End Sub

#End Region

End Class
