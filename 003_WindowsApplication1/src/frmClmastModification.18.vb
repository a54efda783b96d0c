' Validates a client-modification request before it is saved, and returns True only when every
' check passes. For each section (contact, client, annual income, authorisation request,
' execution-based trading), it checks the live user-control values if that section's checkbox is
' ticked, and otherwise the stored rows in moaddressconDataTable or moOtherdetailsdatatable. When
' a stored row fails, it can offer to enable and tick that section's checkbox so the user can
' correct it and submit again. Net-worth checks query the database through SelectTable and
' clsValidate.GetRecord, and in mode "4" they wrap each query with a random value and encrypt it
' first. Option Compare Text makes every "=" string test here case-insensitive, so "YES" also
' matches "yes".
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR.clsGeneral
Imports System.Web
Imports Renci.SshNet
Imports clientlevel.clsClientlevel
Imports LdSchil
Imports System.Data
Imports System.Net.Mail
Imports System.DirectoryServices
Imports DevExpress.XtraEditors
Imports OtherDetailsEntity = LdSchil.OtherDetailsEntity
Imports ComonDPEntity = LdSchil.ComonDPEntity
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DevExpress.XtraSpellChecker.Native
Imports System.IO.Compression
Imports CCMService.Authentication
Imports CCMService.Entity
Imports GOauth
Imports DevExpress.XtraEditors.Filtering.Templates

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

#Region ".                                   Functions"

    ''' <summary>
    ''' Returns True only when it reaches the final Return True. Every rejection returns False,
    ''' either explicitly or through Exit Function, which leaves the Boolean at its default of
    ''' False. An exception also yields False, after ShowErrorMessage reports it. Callers should
    ''' treat False as "stop the save"; the user has already been shown the reason.
    ''' </summary>
    Private Function Validatecorrdet() As Boolean
        Dim lserror As String = Nothing
        Try
            ' Loads the stored address/contact and other-details tables on first use. Every
            ' non-ticked branch below reads Rows(0) of these tables, so skipping this would raise
            ' an exception that the Catch turns into False.
            If moaddressconDataTable Is Nothing Then
                Me.ShowAddressContactdetails()
            End If

            If moOtherdetailsdatatable Is Nothing Then Call showOtherdetails()

            '======= Mobile Email is not different =======
            If chkContactDetails.Checked = True Then
                ' VB's Or evaluates every operand. The email and mobile are rejected if either the
                ' typed text or the control's AccessibleDescription equals the invalid placeholder
                ' constant.
                If loUsrcontactDetails.ctxtEmailId.Text = _Invalid_email_id Or _
                    loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription = _Invalid_email_id Or _
                    loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription = _Invalid_mobile_no Or loUsrcontactDetails.ctxtMobile.Text = _Invalid_mobile_no Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(InValidEmailMobile, MessageTitle)
                    loUsrcontactDetails.ctxtEmailId.Focus()
                    Return False
                End If
            Else
                '======= Mobile Email is not different =======
                If moaddressconDataTable.Rows(0)("email_id").ToString.Trim.ToLower = _Invalid_email_id Or moaddressconDataTable.Rows(0)("telephone_mobile").ToString.Trim = _Invalid_mobile_no Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(InvalidallEmailMobile, CStr(_Exclamation))
                    ' Both answers return False. Yes only enables and ticks chkContactDetails and
                    ' sets chk_contact, so the next validation pass checks the edited control
                    ' values instead of the stored row.
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Contact Details ", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        chkContactDetails.Enabled = True
                        chkContactDetails.Checked = True
                        chk_contact = True
                        Return False
                    End If
                    Return False
                End If
            End If

            ' When the client section is ticked, every required client field in the user control
            ' must be non-empty, including the KRA flag lestockkaf.
            If chkClientDetails.Checked = True Then
                If lousrClientDetails.lefatherprefix.EditValue = "" Or lousrClientDetails.lefatherspouse.EditValue = "" Or lousrClientDetails.ctxtFatherHusbandname.Text.Trim = "" _
                    Or lousrClientDetails.ctxtMothersMaidenName.Text.Trim = "" Or lousrClientDetails.leGender.EditValue = "" Or lousrClientDetails.leMaritalStatus.EditValue = "" Or lousrClientDetails.leOccupation.EditValue = "" _
                    Or lousrClientDetails.ctxtNameasperpan.Text.Trim = "" Or lousrClientDetails.lestockkaf.EditValue = "" Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(InValidClient, EnterWell)
                    Return False
                End If

                ' A KRA flag of YES additionally requires a KRA status and a KRA date; any other
                ' value skips this check.
                If lousrClientDetails.lestockkaf.Text = "YES" Then
                    If lousrClientDetails.lestockkrastatus.Text.ToString().Trim() = "" Or lousrClientDetails.ddpstockkradate.Text = "" Then
                        Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(InvalidKra, EnterWell)
                        Return False
                    End If

                End If
            Else
                ' With the client section not ticked, the same required fields are checked against
                ' the stored row, plus birth_date, which has no counterpart in the ticked branch.
                If moaddressconDataTable.Rows(0)("father_name").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("spouse_name").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("gender_cd").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("birth_date").ToString.Trim = "" _
                    Or moaddressconDataTable.Rows(0)("mothers_maiden_name").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("marital_status").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("occupation_cd").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("Nameasperpan").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("Kraverified").ToString.Trim = "" Then
                    Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(InValidClient, EnterWell)
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Client Details ", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        chkClientDetails.Enabled = True
                        chkClientDetails.Checked = True
                        Return False
                    End If
                    Return False
                End If

                ' A stored Kraverified of YES needs both Kradt and Ddpstockkradt to be filled.
                ' Either one being blank rejects the request and offers to open the client
                ' section.
                If moaddressconDataTable.Rows(0)("Kraverified").ToString.Trim = "YES" Then
                    If moaddressconDataTable.Rows(0)("Kradt").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("Ddpstockkradt").ToString.Trim = "" Then
                        Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(InvalidKra, EnterWell)
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Client Details ", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            chkClientDetails.Enabled = True
                            chkClientDetails.Checked = True
                            Return False
                        End If
                        Return False
                    End If
                End If
            End If

            ' Changing address, contact, bank or DP details re-applies the client rules. This
            ' means those sections cannot be saved while the client data, whether ticked or
            ' stored, is incomplete.
            If chkAddressDetails.Checked = True Or _
               chkContactDetails.Checked = True Or _
               chkbankdetails.Checked = True Or chkDpDetails.Checked = True Then
                If chkClientDetails.Checked Then
                    '======Both Variables Have valid values
                    If lousrClientDetails.lefatherprefix.EditValue = "" Or lousrClientDetails.lefatherspouse.EditValue = "" Or lousrClientDetails.ctxtFatherHusbandname.Text.Trim = "" _
                        Or lousrClientDetails.ctxtMothersMaidenName.Text.Trim = "" Or lousrClientDetails.leGender.EditValue = "" Or lousrClientDetails.leMaritalStatus.EditValue = "" Or lousrClientDetails.leOccupation.EditValue = "" _
                        Or lousrClientDetails.ctxtNameasperpan.Text.Trim = "" Or lousrClientDetails.lestockkaf.EditValue = "" Then

                        Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(InValidClient, EnterWell)
                        Return False
                    End If

                    If lousrClientDetails.lestockkaf.Text = "YES" Then
                        If lousrClientDetails.lestockkrastatus.Text.ToString().Trim() = "" Or lousrClientDetails.ddpstockkradate.Text = "" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(InvalidKra, EnterWell)
                            Return False
                        End If
                    End If
                Else
                    If moaddressconDataTable.Rows(0)("father_name").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("spouse_name").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("gender_cd").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("birth_date").ToString.Trim = "" _
                        Or moaddressconDataTable.Rows(0)("mothers_maiden_name").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("marital_status").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("occupation_cd").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("Nameasperpan").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("Kraverified").ToString.Trim = "" Then
                        ' This branch titles the message with CStr(_Exclamation) rather than
                        ' EnterWell. Otherwise it follows the same pattern as the earlier
                        ' stored-row check: reject, then offer to tick chkClientDetails.
                        DevExpress.XtraEditors.XtraMessageBox.Show(InValidClient, CStr(_Exclamation))
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Client Details ", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            chkClientDetails.Enabled = True
                            chkClientDetails.Checked = True
                            Return False
                        End If
                        Return False
                    End If

                    If moaddressconDataTable.Rows(0)("Kraverified").ToString.Trim = "YES" Then
                        If moaddressconDataTable.Rows(0)("Kradt").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("Ddpstockkradt").ToString.Trim = "" Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(InvalidKra, CStr(_Exclamation))
                            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Client Details ", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                chkClientDetails.Enabled = True
                                chkClientDetails.Checked = True
                                Return False
                            End If
                            Return False
                        End If
                    End If
                End If
            End If
            Dim lsene As String = ""
            Dim ldresult As System.Data.DataTable
            Dim lsadate1 As String = ""
            ' With annual income ticked, the entered net-worth date is normalised to a short date
            ' string. The same string is used both to build the SQL and to compare with CDate, so
            ' CDate parses it under the current culture.
            If chkAnnualIncome.Checked = True Then
                lsadate1 = FormatDateTime(lousrOtherDetails.ddpNetworthDate.Text.ToString.Trim, DateFormat.ShortDate)
                lsene = ""
                lsene = lsene & _SelectQuery1 & lsadate1 & _Invalidnetworth
                ' In mode "4", the query gets a fresh Rnd value appended through the shared
                ' gbytOriginalFileName field. The plain query is logged, then encrypted with the
                ' ADDRESS_CONTACT key, and the encrypted text is logged. The same sequence repeats
                ' before each mode-"4" query below.
                If gbytmode = "4" Then
                    gbytOriginalFileName = Rnd()
                    lsene = lsene & _OriginalFileName & gbytOriginalFileName
                    CCMService.Common.Logger.WriteLog(LogCategory.Always, _FinalFinal_Networth & lsene)
                    lsene = CCMService.Common.CommonCryptoEngine.EncryptSql(lsene, ADDRESS_CONTACT)
                    CCMService.Common.Logger.WriteLog(LogCategory.Always, _Encrypted_Networth & lsene)
                End If
                ldresult = SelectTable(lsene, publicConString, OdpCon, garrConnectionInfo(0), lserror, gbytmode)
                If ldresult.Rows.Count > 0 Then
                    ' Only the first returned row is compared. If the entered date falls after
                    ' that row's networth_date, the request is rejected with the higher-date
                    ' message; an equal or earlier date passes.
                    If CDate(lsadate1) > CDate(ldresult.Rows(0)("networth_date")) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(InvalidAnnualincome, _Higherdate)
                        Exit Function
                    End If
                End If
                lsene = ""
                Dim loclsvalidate As New clsValidate
                lsene = _Selecttop1 & lsadate1 & _Invalidnetworth1
                lsene = lsene & _SelectQuery2
                If gbytmode = "4" Then
                    gbytOriginalFileName = Rnd()
                    lsene = lsene & _OriginalFileName & gbytOriginalFileName
                    CCMService.Common.Logger.WriteLog(LogCategory.Always, _FinalFinal_Networth & lsene)
                    lsene = CCMService.Common.CommonCryptoEngine.EncryptSql(lsene, ADDRESS_CONTACT)
                    CCMService.Common.Logger.WriteLog(LogCategory.Always, _Encrypted_Networth & lsene)
                End If
                ' The GetRecord result is converted with CInt, so a non-numeric result throws and
                ' ends in the Catch.
                Dim lnresult As Integer = CInt(loclsvalidate.GetRecord(lsene, gbytmode))
                ' The limit is exclusive: a result of 12 passes, and 13 shows Invalidnetworth2 and
                ' returns False.
                If lnresult > 12 Then
                    Dim lsenetworth As DialogResult = ShowMessageBox(Invalidnetworth2, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    Exit Function
                End If
            Else
                ' Without the annual-income section ticked, the stored networth_date drives the
                ' same two checks. A blank stored date is rejected outright, in the Else branch
                ' below.
                If moOtherdetailsdatatable.Rows(0)("networth_date").ToString.Trim <> "" Then
                    lsadate1 = CStr(moOtherdetailsdatatable.Rows(0)("networth_date"))
                    lsene = ""
                    lsene = lsene & _SelectQuery1 & lsadate1 & _Invalidnetworth
                    ' This first query is sent without the mode-"4" wrapping and passes Nothing as
                    ' the mode argument. Its companion GetRecord query below still follows
                    ' gbytmode.
                    ldresult = SelectTable(lsene, publicConString, OdpCon, garrConnectionInfo(0), lserror, Nothing)
                    If ldresult.Rows.Count > 0 Then
                        If CDate(lsadate1) > CDate(ldresult.Rows(0)("networth_date")) Then
                            Dim lsenetworth As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(InvalidAnnualincome, _Higherdate)
                            Exit Function
                        End If
                    End If
                    lsene = ""
                    Dim loclsvalidate As New clsValidate
                    lsene = _Selecttop1 & lsadate1 & _Invalidnetworth1
                    lsene = lsene & _SelectQuery2
                    If gbytmode = "4" Then
                        gbytOriginalFileName = Rnd()
                        lsene = lsene & _OriginalFileName & gbytOriginalFileName
                        CCMService.Common.Logger.WriteLog(LogCategory.Always, _FinalFinal_Networth & lsene)
                        lsene = CCMService.Common.CommonCryptoEngine.EncryptSql(lsene, ADDRESS_CONTACT)
                        CCMService.Common.Logger.WriteLog(LogCategory.Always, _Encrypted_Networth & lsene)
                    End If
                    Dim lnresult As Integer = CInt(loclsvalidate.GetRecord(lsene, gbytmode))
                    ' Unlike the ticked branch, exceeding 12 here also offers to tick
                    ' chkAnnualIncome so the user can enter a newer net-worth date.
                    If lnresult > 12 Then
                        Dim lsenetworth As DialogResult = ShowMessageBox(Invalidnetworth2, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Other Details", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            chkAnnualIncome.Enabled = True
                            chkAnnualIncome.Checked = True
                        End If
                        Return False
                    End If
                Else
                    Dim lsenetworth As DialogResult = ShowMessageBox(Invalidnetworth3, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Other Details", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        chkAnnualIncome.Enabled = True
                        chkAnnualIncome.Checked = True
                    End If
                    Return False
                End If
            End If

            ' An authorisation request needs a type selected in lousrOtherDetails when ticked, or
            ' a stored ld_auth_request_date when not. Either way, failure returns False after the
            ' offer to tick chkauthorequest.
            If chkauthorequest.Checked = True Then
                If lousrOtherDetails.leldauthotype.EditValue = "" Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Invalidcerti, EnterWell)
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Other Details", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        chkauthorequest.Enabled = True
                        chkauthorequest.Checked = True
                    End If
                    Return False
                End If
            Else
                If moOtherdetailsdatatable.Rows(0)("ld_auth_request_date").ToString.Trim = "" Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Invalidcerti, EnterWell)
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Modify Other Details", MessageTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        chkauthorequest.Enabled = True
                        chkauthorequest.Checked = True
                    End If
                    Return False
                End If
            End If

            '10 jan 2012
            If lscash = "YES" Then
                ' Applies only when lscash is YES. A ticked online section then needs chkExeBased
                ' checked, and a stored online_diet equal to CHARN is rejected. Neither case
                ' offers to reopen a section.
                If chkOnlineDiet.Checked = True Then
                    If lousrOtherDetails.chkExeBased.CheckState = CheckState.Unchecked Then
                        Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(_ExBasedTick, EnterWell)
                        Return False
                    End If
                Else
                    If moOtherdetailsdatatable.Rows(0)("online_diet").ToString = CHARN Then
                        Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(_ExBasedTick, EnterWell)
                        Return False
                    End If
                End If
            End If
            '10 jan 2012
            Return True
        Catch ex As Exception
            ' After the error is shown, execution falls through to End Function, so the caller
            ' receives False.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Function
#End Region


End Class
