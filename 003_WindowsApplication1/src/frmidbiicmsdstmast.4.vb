' Loads one distributor record into this master form and routes toolbar clicks to the form's own
' events. Frm_Validated builds a join query keyed on a distributor key, optionally salts and
' encrypts it, runs it through the shared database reader and copies the first returned row into
' the form's controls. brMainMenu_ItemClick turns each toolbar item name into a Tool_*_Click
' event, and New_Click, which handles Tool_New_Click, resets the form for a fresh entry. Option
' Compare Text makes every string comparison here case-insensitive, including the toolbar name
' matching and the "Y" flag checks.
Option Compare Text

Imports CCMService
Imports System.ServiceModel
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports CCMService.Common
Imports System.DirectoryServices
Imports CCMService.authentication
Imports WindowsApplication1.clientlevel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the form from the record whose ICMS_DST_Key equals pInfo; any failure, including the
    ''' query call, is shown through ShowBlueIcon rather than thrown.
    ''' </summary>
    Private Sub Frm_Validated(ByVal pInfo As String)
        Try
            Dim dtValid As DataTable
            Dim WhereCond As String = ""
            ' A VB string compared to Nothing is also equal to "", so both a null and an empty key
            ' return here; a key of only spaces still runs the query.
            If pInfo = Nothing Then
                Exit Sub
            End If
            Dim strMsg As String = ""
            WhereCond = ""
            WhereCond += "SELECT DISTINCT DAT1.ICMS_Agent_CODE, DAT1.ICMS_Agent_Name, LE1.ICMS_Agent_Category_Key, "
            WhereCond += "DAT3.ICMS_DST_CODE, DAT3.ICMS_DST_Name, DAT3.PAN_Number, "
            WhereCond += "DAT3.Address1, DAT3.Address2, DAT3.Address3, DAT3.City_Code, LE5.ICMS_City_Name, "
            WhereCond += "DAT3.Pincode, DAT3.State_Code, LE6.ICMS_State_Name, DAT3.Country, "
            WhereCond += "DAT3.Phone_Number, DAT3.Fax_Number, DAT3.Mobile_Number, DAT3.SendSMS, "
            WhereCond += "DAT3.EmailID, DAT3.ContactPerson, DAT3.Bank_Name, DAT3.Branch_Name, "
            WhereCond += "DAT3.Account_Number, DAT3.MICR_Code, LE1.ICMS_Agent_Category_name, DAT3.Branch_Code, "
            WhereCond += "DAT1.ICMS_Region_Key, LE2.ICMS_Region_Name, DAT1.ICMS_OFFICE_TYPE, LE4.ICMS_Region_Key, "
            WhereCond += "DAT1.ICMS_City_Key, DAT1.ICMS_Agent_Mast_OLD_CODE "
            WhereCond += "FROM ICMS_DST_MASTER DAT3, ICMS_Agent_MASTER DAT1, ICMS_Agent_Category_MASTER LE1, "
            WhereCond += "ICMS_Region_MASTER LE2, ICMS_Region_MASTER LE4, ICMS_CITY_MASTER LE5, ICMS_STATE_MASTER LE6 "
            WhereCond += "WHERE (DAT3.Branch_Code = DAT1.Branch_Code AND DAT3.ICMS_Agent_Key = DAT1.ICMS_Agent_Key "
            WhereCond += "AND DAT1.ICMS_OFFICE_TYPE IN ('ID','IB') AND DAT3.ICMS_Agent_Key = DAT1.ICMS_Agent_Key "
            WhereCond += "AND DAT1.branch_code = DAT3.branch_code "
            WhereCond += "AND (DAT1.ICMS_Agent_Category_Key = LE1.ICMS_Agent_Category_Key) "
            WhereCond += "AND DAT1.ICMS_Region_Key = LE2.ICMS_Region_Key AND DAT1.ICMS_Region_Key = LE4.ICMS_Region_Key "
            WhereCond += "AND DAT1.ICMS_City_Key = LE5.ICMS_City_Key "
            ' An agent row counts as current when Status is 0 with no end date, or when Status is
            ' non-zero and To_Date is still in the future.
            WhereCond += "AND ((DAT1.Status = 0 AND DAT1.To_Date IS NULL) OR (DAT1.Status <> 0 AND DAT1.To_Date > SysDate)) "
            WhereCond += "AND DAT3.Status = 0 AND LE1.Status = 0 AND LE2.Status = 0 "
            WhereCond += "AND LE4.Status = 0 AND LE5.Status = 0 "
            ' Matches the state master by concatenating the distributor's Pincode and State_Code
            ' and comparing the result with LE6.ICMS_City_key.
            WhereCond += "AND (DAT3.Pincode || DAT3.State_Code = LE6.ICMS_City_key)) "
            ' The key is trimmed and each single quote is doubled so the value stays inside the
            ' quoted SQL literal.
            WhereCond = WhereCond + "AND DAT3.ICMS_DST_Key = '" + pInfo.Trim().Replace("'", "''") + "'"
            If gEncryptMode = clsString.SqlEncryptModeOn Then
                Dim saltBytes(3) As Byte
                Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                    rng.GetBytes(saltBytes)
                End Using
                ' The top 24 bits of four random bytes are divided by 2^24, giving a fraction in
                ' [0, 1). For example, a UInt32 of 2147483648 shifts to 8388608, and 8388608 /
                ' 16777216 gives "0.5". The result is kept in the shared gSqlSalt.
                gSqlSalt = CStr(CSng((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0))
                ' The salt is appended after the separator before encryption, so the plain-text
                ' log line below shows the salted query.
                WhereCond = WhereCond + clsString.SqlSaltSeparator + gSqlSalt
                Logger.WriteLog(LogCategory.Debug, clsString.LogPlainSql + WhereCond)
                WhereCond = CommonCryptoEngine.EncryptSql(WhereCond, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, clsString.LogEncryptedSql + WhereCond)
            End If
            ' gEncryptMode is passed along so the reader knows whether WhereCond holds encrypted
            ' text.
            dtValid = ReadDataFromDB_PASS_DOUBLE_ADD_PARAM(WhereCond, suid, supw, DBAppVersion(0), strMsg, gEncryptMode)

            ' The first two characters of strMsg are a status code and the rest is the message
            ' text. On any other code a warning is shown, but execution continues to the row
            ' check.
            If (strMsg.Trim().Substring(0, 2) <> ErrConstants.SUCCESS_CODE) Then
                Dim ds As DialogResult = XtraMessageBox.Show(strMsg.Substring(2).Trim(), ErrConstants.ERR_WARNING + Text, MessageBoxButtons.OK)
            End If
            ' No match leaves every control as it was.
            If (dtValid.Rows.Count = 0) Then
                Exit Sub
            End If
            ' Only the first row is used, even though DISTINCT can still return several. Columns
            ' are looked up by names taken from DisplayConstant.
            ctxtICMSDSTCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1131)).ToString)
            ctxtICMSDSTName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1132)).ToString)
            leRegionCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(177)).ToString)
            ctxtNORBENORegionName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(2489)).ToString)
            leCityCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1134)).ToString)
            ctxtNORBENOCityName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(2487)).ToString)
            leBranchCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(389)).ToString)
            ctxtNORBENOBarnchName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(2490)).ToString)
            leTeamLeaderDSTCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(739)).ToString)
            ctxtTeamLeaderDSTName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1135)).ToString)
            leAgentCategoryCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1136)).ToString)
            ctxtAgentCategoryName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(132)).ToString)
            ctxtPANNumber.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(3676)).ToString)
            ctxtAddress1.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(3324)).ToString)
            ctxtAddress2.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(3325)).ToString)
            ctxtAddress3.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(3326)).ToString)
            leCityMast.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(3327)).ToString)
            ctxtPinCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(3328)).ToString)
            leStateMast.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(3329)).ToString)
            ctxtCountry.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1944)).ToString)
            ctxtPhonenumber.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1945)).ToString)
            ctxtFaxnumber.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1946)).ToString)
            ctxtMobileNumber.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(204)).ToString)
            ' The box is checked for "Y", or "y" under text comparison. Any other value, including
            ' empty, clears it.
            chkSendSMS.Checked = IIf(Trim(dtValid.AsEnumerable(0)(DisplayConstant(1947)).ToString) = "Y", True, False)
            ctxtEmailID.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1948)).ToString)
            ctxtContactPerson.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1949)).ToString)
            ctxtBankName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(308)).ToString)
            ctxtBranchName.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1950)).ToString)
            ctxtAccountNumber.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1951)).ToString)
            ctxtMICRCode.Text = Trim(dtValid.AsEnumerable(0)(DisplayConstant(1952)).ToString)
            chkEmployee.Checked = IIf(Trim(dtValid.AsEnumerable(0)(DisplayConstant(1953)).ToString) = "Y", True, False)
        Catch ex As Exception
            ShowBlueIcon(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each toolbar button is dispatched by its item name to the matching form event, so handlers
    ''' bind to events and not to buttons. Unmatched names do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case clsString.ToolBarItemNew
                    RaiseEvent Tool_New_Click()

                Case clsString.ToolBarItemSave
                    RaiseEvent Tool_Save_Click()
                Case clsString.ToolBarItemApprove
                    RaiseEvent Tool_Approve_Click()
                Case clsString.ToolBarItemReject
                    RaiseEvent Tool_Reject_Click()
                Case clsString.ToolBarItemFind
                    RaiseEvent Tool_Find_Click()
                Case clsString.ToolBarItemEdit
                    RaiseEvent Tool_Edit_Click()
                Case clsString.ToolBarItemCancel
                    RaiseEvent Tool_Cancel_Click()
                Case clsString.ToolBarItemDelete
                    RaiseEvent Tool_Delete_Click()
                Case clsString.ToolBarItemPrint
                    RaiseEvent Tool_Print_Click()

            End Select
        Catch ex As Exception
            ShowBlueIcon(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the form to new-entry mode and clears all controls first, so no data from a
    ''' previously loaded record remains.
    ''' </summary>
    Private Sub New_Click() Handles Me.Tool_New_Click
        LD_ClearControls(Me)
        ' IntiGlass records the form's current mode, which is set here to the value for a new
        ' entry.
        IntiGlass = DisplayConstant(2074)
        LD_EnableChange(Me, True)
        LD_EnableDisableToolBar(brMainMenu, clsString.ToolBarItemFind)
        ' This loop runs after the toolbar call so that its Reject and Delete settings are applied
        ' last, since those actions have no record to act on yet.
        For Each toolmenu In brMainMenu.Items
            If toolmenu.Name = clsString.ToolBarItemReject Or toolmenu.Name = clsString.ToolBarItemDelete Then
                toolmenu.Enabled = False
            End If
        Next

        DNFillDisplay.Enabled = False
        ' The name fields only display values that belong to the looked-up codes, so they stay
        ' read-only while the code fields are editable.
        ctxtNORBENORegionName.Enabled = False
        ctxtNORBENOCityName.Enabled = False
        ctxtNORBENOBarnchName.Enabled = False
        ctxtAgentCategoryName.Enabled = False
        ctxtTeamLeaderDSTName.Enabled = False
        ctxtICMSDSTCode.Text = ""
        ' The DST code is cleared again and given focus so that entry starts from the record's
        ' key.
        ctxtICMSDSTCode.Focus()
    End Sub
End Class
