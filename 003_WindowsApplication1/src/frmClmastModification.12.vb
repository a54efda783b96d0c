' Loads one client record into this modification form and sets up which sections of it are shown.
' It works in one of two modes, chosen by comparing VarAfterCaption and mCucat with stored
' constants. In the first mode, a lookup by firm number, id number and PCR number fills the header
' fields, and a second query decides which section checkboxes are enabled and ticked. In the other
' mode, a lookup by client code fills the header and status, and each returned row's numeric code
' opens one section tab with its user control. Before every query the same optional encryption
' step runs, and any exception ends the method and goes to ERS.Show. Option Compare Text makes
' every = and InStr string test below case-insensitive, so status and caption checks ignore letter
' case.
Option Compare Text

Imports System.IO
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports LdSchil.LdSchilClient

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The optional parameters default to Nothing; which ones matter depends on the mode. The first
    ''' branch embeds Firmnumber, Currentidno, Pcrnu and CurrentCommonclientno, while the other
    ''' branch embeds only Clientcode. Results go into form-level fields (CurrentFirmNumber,
    ''' CurrentClientCode and others) and controls, so later code on the form reads the values left
    ''' here.
    ''' </summary>
    Private Sub ShowModifiedControl(Optional ByVal Clientcode As String = Nothing, Optional ByVal Firmnumber As String = Nothing, Optional ByVal Pcrnu As String = Nothing, Optional ByVal CurrentCommonclientno As String = Nothing, Optional ByVal Currentidno As String = Nothing)
        Dim sqlstr As String = ""
        Dim errstr As String = ""
        ' dt is reused for every query in this method; each GetData call replaces the previous
        ' table, so a row read after a later call comes from the newer result.
        Dim dt As New DataTable


        Try
            sqlstr = ""
            ' The first statement embeds no parameters. Its result goes only to
            ' mccassigneddummyrecord through CLReproController.GetRecord, before either mode is
            ' chosen.
            sqlstr = FRSO00001.Equ
            ' This block is repeated before every query. When VarAfterInvCode equals
            ' FRSO0000014.Equ, an entity_id condition carrying a fresh Rnd() value is appended,
            ' the plain text is logged, and the statement is encrypted with No1. The encrypted
            ' text then replaces sqlstr, so the later call receives the encrypted form, and the
            ' log holds both forms. Otherwise the plain statement is passed unchanged.
            If VarAfterInvCode = FRSO0000014.Equ Then
                VRandnum = Rnd()
                sqlstr = sqlstr & " and  entity_id != '" & VRandnum
                Logger.WriteLog(LogCategory.APPLICATION, "   Dynamic Where Condition in function   " & sqlstr)
                sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, No1)
                Logger.WriteLog(LogCategory.APPLICATION, "   Encrypted  sqlstr   " & sqlstr)
            End If


            ' CInt(VarAfterInvCode) requires the invocation code to be numeric text; a non-numeric
            ' value throws here, and the Catch at the end shows the error before any field is
            ' loaded.
            mccassigneddummyrecord = CLReproController.GetRecord(sqlstr, CInt(VarAfterInvCode))
            ' The first mode needs both conditions. If mCucat differs, control goes to the Else
            ' branch even when the caption matches, and that branch tests the caption again
            ' against a different mCucat constant.
            If VarAfterCaption.ToString.Trim = FRSO000011.Equ And mCucat = FRSO00005.Equ Then
                LabelControl1.Visible = False
                ' In this mode the PCR number label and box are hidden, although
                ' ctxtPcrNumber.Text is still assigned below.
                ctxtPcrNumber.Visible = False
                sqlstr = ""
                ' Each caller value has its single quotes doubled before being spliced between the
                ' fixed fragments, so O'Brien becomes O''Brien inside the literal. Pcrnu is
                ' inserted twice, at two separate points of the statement.
                sqlstr = FRSO00012.Equ & Replace(Firmnumber, "'", "''") & FRSO00013.Equ & Replace(Currentidno, "'", "''") & FRSO00015.Equ & Replace(Pcrnu, "'", "''") & FRSO00017.Equ & Replace(Pcrnu, "'", "''") & FRSO00018.Equ
                If VarAfterInvCode = FRSO0000014.Equ Then
                    VRandnum = Rnd()
                    sqlstr = sqlstr & " and  entity_id != '" & VRandnum
                    Logger.WriteLog(LogCategory.APPLICATION, "   Dynamic Where Condition in function   " & sqlstr)
                    sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, No1)
                    Logger.WriteLog(LogCategory.APPLICATION, "   Encrypted  sqlstr   " & sqlstr)
                End If


                dt = CommonController.GetData(sqlstr, VarAfterCode, VarPrivferNotionalReq, VarDbDetails(0), errstr, VarAfterInvCode)

                ' Only row 0 is read. With no rows, every Current* field and text box keeps
                ' whatever value it held before the call, and the method still goes on to the
                ' section query and folder setup.
                If dt.Rows.Count > 0 Then
                    CurrentFirmNumber = dt.Rows(0)(FRSO0000020.Equ).ToString
                    ' This branch reads the common client number and LD code from different
                    ' columns (FRSO0000019, FRSO0000022) than the Else branch (FRSO00006999,
                    ' FRSO000060097), so the two lookups return rows shaped differently.
                    CurrentCommonClientNumber = dt.Rows(0)(FRSO0000019.Equ).ToString
                    CurrentClientCode = dt.Rows(0)(FRSO0000021.Equ).ToString.Trim
                    CurrentLdCodeNo = dt.Rows(0)(FRSO0000022.Equ).ToString.Trim
                    CurrentLdbackofficeNo = dt.Rows(0)(FRSO0000023.Equ).ToString.Trim
                    ' CurrentAccountType and CurrentSerialNumber receive the raw column objects
                    ' without ToString or Trim, unlike the neighbouring fields.
                    CurrentAccountType = dt.Rows(0)(FRSO0000025.Equ)
                    CurrentBranchCode = dt.Rows(0)(FRSO0000024.Equ).ToString.Trim
                    ctxtClientName.Text = dt.Rows(0)(FRSO0000026.Equ).ToString.Trim
                    CurrentSerialNumber = dt.Rows(0)(FRSO0000018.Equ)
                    ctxtFormNumber.Text = CurrentClientCode
                    ctxtLdBackoffCode.Text = CurrentLdCodeNo
                    ' CurrentPCRRequestNo is not read from this row, so the box shows the value
                    ' the field already held.
                    ctxtPcrNumber.Text = CurrentPCRRequestNo
                    leactype.EditValue = CurrentAccountType
                    ' EditValue is set from the account type first, then Text is overwritten with
                    ' the display column FRSO0000029, so the editor shows that column's text.
                    leactype.Text = dt.Rows(0)(FRSO0000029.Equ)
                End If
                dummystr = ""
                Dim BackOfficeRemark As String = ""
                ' dummystr wraps the CurrentCommonclientno parameter, not the
                ' CurrentCommonClientNumber field just loaded, between FRSO00031 and FRSO000322.
                ' The loop below wraps each row value in the same markers before searching, so a
                ' row matches only when its whole wrapped value occurs in this string.
                dummystr = FRSO00031.Equ & CurrentCommonclientno & FRSO000322.Equ
                sqlstr = ""
                ' The section query embeds no client value; filtering against the current client
                ' happens in the loop through dummystr.
                sqlstr = FRSO00033.Equ
                If VarAfterInvCode = FRSO0000014.Equ Then
                    VRandnum = Rnd()
                    sqlstr = sqlstr & " and  entity_id != '" & VRandnum
                    Logger.WriteLog(LogCategory.APPLICATION, "   Dynamic Where Condition in function   " & sqlstr)
                    sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, No1)
                    Logger.WriteLog(LogCategory.APPLICATION, "   Encrypted  sqlstr   " & sqlstr)
                End If


                dt = CommonController.GetData(sqlstr, VarAfterCode, VarPrivferNotionalReq, VarDbDetails(0), errstr, VarAfterInvCode)
                ' Every row is tested, and the inner Ifs are independent rather than ElseIf, so
                ' each row can tick at most one box. A value matching none of the constants
                ' changes nothing, and an empty table leaves every box as it was. Boxes are only
                ' ever enabled and ticked here, never cleared.
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' InStr returns the 1-based position of the wrapped row value inside dummystr,
                    ' or 0 when absent; CompareMethod.Text makes the search case-insensitive. So a
                    ' row value of ab matches a parameter of AB.
                    If InStr(dummystr, FRSO00031.Equ & dt.Rows(i)(FRSO0000044.Equ).ToString.Trim & FRSO000322.Equ, CompareMethod.Text) > 0 Then
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO0000014.Equ Then
                            chkbankdetails.Enabled = True
                            chkbankdetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00035.Equ Then
                            chkDpDetails.Enabled = True
                            chkDpDetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00036.Equ Then
                            chkAddressDetails.Enabled = True
                            chkAddressDetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00037.Equ Then
                            chkContactDetails.Enabled = True
                            chkContactDetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00038.Equ Then
                            chkclstatus.Enabled = True
                            chkclstatus.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00039.Equ Then
                            chkSegmentdetails.Enabled = True
                            chkSegmentdetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000310.Equ Then
                            chkNomineeDetails.Enabled = True
                            chkNomineeDetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000311.Equ Then
                            chkOnlineDiet.Enabled = True
                            chkOnlineDiet.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000313.Equ Then
                            chkauthorequest.Enabled = True
                            chkauthorequest.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000315.Equ Then
                            chkAnnualIncome.Enabled = True
                            chkAnnualIncome.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000345.Equ Then
                            chkProxyDetails.Enabled = True
                            chkProxyDetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000319.Equ Then
                            chkClientDetails.Enabled = True
                            chkClientDetails.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000317.Equ Then
                            chkMarginTrading.Enabled = True
                            chkMarginTrading.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000346.Equ Then
                            chkSebiretain.Enabled = True
                            chkSebiretain.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00085.Equ Then
                            chkpromotional.Enabled = True
                            chkpromotional.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000320.Equ Then
                            chkMobileTrading.Enabled = True
                            chkMobileTrading.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000321.Equ Then
                            chkSchemecode.Enabled = True
                            chkSchemecode.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000359.Equ Then
                            chkCheckEntry.Enabled = True
                            chkCheckEntry.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000343.Equ Then
                            chkUserDefined.Enabled = True
                            chkUserDefined.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000361.Equ Then
                            chkAdharUpdate.Enabled = True
                            chkAdharUpdate.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00091.Equ Then
                            chkCategoryChange.Enabled = True
                            chkCategoryChange.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00092.Equ Then
                            chkkraCoparcener.Enabled = True
                            chkkraCoparcener.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO00093.Equ Then
                            chkInternetTrading.Enabled = True
                            chkInternetTrading.Checked = True
                        End If
                        If dt.Rows(i)(FRSO0000044.Equ).ToString.Trim = FRSO000323.Equ Then
                            chkLocationChange.Enabled = True
                            chkLocationChange.Checked = True
                        End If
                    End If
                Next
                ' The document popup is bound to cmnDocGrid before the PCR folder is prepared.
                pcDocument.Properties.PopupControl = cmnDocGrid
                ' Folder name is the first three characters of CurrentFirmNumber, FRSO0000035, the
                ' common client number, FRSO0000035 again, today's date in format FRSO0000027,
                ' then FRSO000362. A firm number shorter than three characters, or Nothing, makes
                ' Substring throw, and the Catch reports it.
                PCRfolder = CurrentFirmNumber.Substring(0, 3) & FRSO0000035.Equ & CurrentCommonClientNumber & FRSO0000035.Equ & Format(Today, FRSO0000027.Equ) & FRSO000362.Equ
                Dim directoryexist As DirectoryInfo = New DirectoryInfo(mPathName & FRSO00006.Equ & PCRfolder)
                If directoryexist.Exists Then
                    ' Delete(True) removes the folder with all files and subfolders, and Create
                    ' then makes it again, so each load starts with an empty folder for this
                    ' client and date. If the delete fails, for example because a file is locked,
                    ' the exception skips Create.
                    directoryexist.Delete(True)
                End If

                directoryexist.Create()

            Else
                sqlstr = ""
                ' Lookup by client code only, with single quotes doubled as in the other branch.
                sqlstr = FRSO00039999.Equ & Replace(Clientcode, "'", "''")
                If VarAfterInvCode = FRSO0000014.Equ Then
                    VRandnum = Rnd()
                    sqlstr = sqlstr & " and  entity_id != '" & VRandnum
                    Logger.WriteLog(LogCategory.APPLICATION, "   Dynamic Where Condition in function   " & sqlstr)
                    sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, No1)
                    Logger.WriteLog(LogCategory.APPLICATION, "   Encrypted  sqlstr   " & sqlstr)
                End If


                dt = CommonController.GetData(sqlstr, VarAfterCode, VarPrivferNotionalReq, VarDbDetails(0), errstr, VarAfterInvCode)

                ' Header fields again come only from row 0, but the loop below walks every row, so
                ' one client can open several sections at once.
                If dt.Rows.Count > 0 Then
                    CurrentFirmNumber = dt.Rows(0)(FRSO0000020.Equ).ToString
                    CurrentCommonClientNumber = dt.Rows(0)(FRSO00006999.Equ).ToString
                    ' CurrentTransNumber, CurrentAccountType and CurrentSerialNumber keep the raw
                    ' column objects; the other fields are stored as strings.
                    CurrentTransNumber = dt.Rows(0)(FRSO00008999.Equ)
                    CurrentClientCode = dt.Rows(0)(FRSO0000021.Equ).ToString
                    CurrentLdCodeNo = dt.Rows(0)(FRSO000060097.Equ).ToString
                    CurrentLdbackofficeNo = dt.Rows(0)(FRSO0000023.Equ).ToString.Trim
                    CurrentPCRRequestNo = dt.Rows(0)(FRSO000060099.Equ).ToString
                    CurrentStatus = dt.Rows(0)(FRSO000090001.Equ).ToString
                    CurrentBranchCode = dt.Rows(0)(FRSO0000024.Equ).ToString
                    CurrentAccountType = dt.Rows(0)(FRSO0000025.Equ)
                    CurrentSerialNumber = dt.Rows(0)(FRSO0000018.Equ)
                    Currentusername = dt.Rows(0)(FRSO000060101.Equ).ToString
                    ctxtClientName.Text = dt.Rows(0)(FRSO0000026.Equ).ToString
                    ctxtFormNumber.Text = CurrentClientCode
                    ctxtLdBackoffCode.Text = CurrentLdCodeNo
                    ctxtPcrNumber.Text = CurrentPCRRequestNo
                    leactype.EditValue = CurrentAccountType
                    leactype.Text = dt.Rows(0)(FRSO0000029.Equ)
                    ctxtRejectionRemark.Text = dt.Rows(0)(FRSO000060102.Equ).ToString.Trim
                    ' Status is matched case-insensitively against six constants, and each match
                    ' puts the same constant into both Text and EditValue of leoption. An
                    ' unmatched status clears only Text and leaves EditValue as it was.
                    If CurrentStatus = FRSO00041.Equ Then
                        leoption.Text = FRSO000323281.Equ
                        leoption.EditValue = FRSO000323281.Equ
                    ElseIf CurrentStatus = FRSO00043.Equ Then
                        leoption.Text = FRSO0000334166.Equ
                        leoption.EditValue = FRSO0000334166.Equ
                    ElseIf CurrentStatus = FRSO00042.Equ Then
                        leoption.Text = FRSO000323091.Equ
                        leoption.EditValue = FRSO000323091.Equ
                    ElseIf CurrentStatus = FRSO00044.Equ Then
                        leoption.Text = FRSO000334281.Equ
                        leoption.EditValue = FRSO000334281.Equ
                    ElseIf CurrentStatus = FRSO00045.Equ Then
                        leoption.Text = FRSO00048400.Equ
                        leoption.EditValue = FRSO00048400.Equ
                        ' The rejection remark box is made visible only for status FRSO00045 on
                        ' the FRSO000011 caption. In every other case its visibility is left
                        ' unchanged, although its text was already filled above.
                        If VarAfterCaption.ToString.Trim = FRSO000011.Equ Then
                            lblrejectremark.Visible = True
                            ctxtRejectionRemark.Visible = True
                        End If
                    ElseIf CurrentStatus = FRSO00046.Equ Then
                        leoption.Text = FRSO0000334196.Equ
                        leoption.EditValue = FRSO0000334196.Equ
                    Else
                        leoption.Text = ""
                    End If

                    ' Each row's FRSO000060103 value picks one branch by integer code: it ticks a
                    ' box, shows a tab page, places the matching user control on it and runs that
                    ' section's loader. A code not listed does nothing for that row.
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)(FRSO000060103.Equ) = 3 Then
                            chkAddressDetails.Checked = True
                            tabpageAddressdetails.PageVisible = True
                            ' The user control is added to the page before
                            ' ShowAddressContactdetails runs. Codes 3, 26 and 4 each call that
                            ' same loader, so the loader runs once for each such row.
                            tabpageAddressdetails.Controls.Add(loUsraddressDetails)
                            ShowAddressContactdetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 26 Then
                            chkClientDetails.Checked = True
                            tabpageClientdetails.PageVisible = True
                            tabpageClientdetails.Controls.Add(loUsrClientDetails)
                            ShowAddressContactdetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 4 Then
                            chkContactDetails.Checked = True
                            tbpageContactdetails.PageVisible = True
                            tbpageContactdetails.Controls.Add(loUsrcontactDetails)
                            ShowAddressContactdetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 12 Then
                            chkNomineeDetails.Checked = True
                            tbpageNomineedetails.PageVisible = True
                            tbpageNomineedetails.Controls.Add(loUsrNomineeDetails)
                            ShownomineeDetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 2 Then
                            chkDpDetails.Checked = True
                            tbpageDpdetails.PageVisible = True
                            tbpageDpdetails.Controls.Add(loUsrDpDetails)
                            ShowDpDetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 1 Then
                            chkbankdetails.Checked = True
                            tbpageBankdetails.PageVisible = True
                            tbpageBankdetails.Controls.Add(loUsrBankDetails)
                            ShowBankdetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 25 Then
                            chkProxyDetails.Checked = True
                            tbpageProxydetails.PageVisible = True
                            tbpageProxydetails.Controls.Add(loUsrproxyDetails)
                            ShowProxydetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 24 Then
                            chkOtherDetails.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 8 Then
                            chkSegmentdetails.Checked = True
                            tbpagesegmentdetails.PageVisible = True
                            tbpagesegmentdetails.Controls.Add(loUsrsegmentdetails)
                            ShowSegmentdetails()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 27 Then
                            chkMarginTrading.Checked = True
                            ' Codes 24, 27–32, 21, 7, 22 and 16 all share tbpageOtherdetails,
                            ' loUsrOtherDetails and showOtherdetails, and differ only in which box
                            ' is ticked and which group is enabled. Each group is enabled after
                            ' the loader call, so it ends up enabled whatever state the loader
                            ' left it in.
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpMarginTrading.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 28 Then
                            chkSebiretain.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpsebiretain.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 29 Then
                            chkpromotional.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpPromotionSms.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 30 Then
                            chkMobileTrading.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpMobileTrading.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 31 Then
                            chkODINdiet.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpODITDiet.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 32 Then
                            chkSchemecode.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpPromotionSms.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 21 Then
                            chkauthorequest.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grprunningauthodetails.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 7 Then
                            chkclstatus.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpclientstatus.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 22 Then
                            chkAnnualIncome.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpIncomeDetails.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 16 Then
                            chkOnlineDiet.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(loUsrOtherDetails)
                            showOtherdetails()
                            loUsrOtherDetails.grpOnlineDiet.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 33 Then
                            chkCheckEntry.Checked = True
                            tabpagecheckentry.PageVisible = True
                            tabpagecheckentry.Controls.Add(loUsrcheckentry)
                            showcheckentry()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 34 Then
                            chkUserDefined.Checked = True
                            tabpageUserDefined.PageVisible = True
                            ' The identifier field is disabled before the control is placed and
                            ' showuserdefined runs.
                            loUsruserdefined.ctxtldlabelidentifier28.Enabled = False
                            tabpageUserDefined.Controls.Add(loUsruserdefined)
                            showuserdefined()

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 35 Then
                            chkAdharUpdate.Checked = True
                            ' Codes 35–39 use the second shared page, tbpageOtherdetails2 with
                            ' loUsrOtherDetails2, again enabling one group after the loader.
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(loUsrOtherDetails2)
                            showOtherdetails()
                            loUsrOtherDetails2.layctrlgrpaadhar.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 36 Then
                            chkCategoryChange.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(loUsrOtherDetails2)
                            showOtherdetails()
                            loUsrOtherDetails2.latctrlgrpclientcategory.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 37 Then
                            chkkraCoparcener.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(loUsrOtherDetails2)
                            ' Code 37 is the only one on the second page that calls
                            ' showkraadditionaldetails instead of showOtherdetails.
                            showkraadditionaldetails()
                            loUsrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 38 Then
                            chkInternetTrading.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(loUsrOtherDetails2)
                            showOtherdetails()
                            loUsrOtherDetails2.latctrlgrpInternettrading.Enabled = True

                        ElseIf dt.Rows(i)(FRSO000060103.Equ) = 39 Then
                            chkLocationChange.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(loUsrOtherDetails2)
                            showOtherdetails()
                            loUsrOtherDetails2.layctrllocationchange.Enabled = True

                        End If
                    Next
                End If
                ' Folder setup in this branch needs the FRSO000011 caption together with mCucat
                ' equal to FRSO00099999, a different constant from the one tested for the first
                ' mode. The folder is named, deleted and recreated exactly as in that mode.
                If VarAfterCaption.ToString.Trim = FRSO000011.Equ And mCucat = FRSO00099999.Equ Then

                    pcDocument.Properties.PopupControl = cmnDocGrid
                    PCRfolder = CurrentFirmNumber.Substring(0, 3) & FRSO0000035.Equ & CurrentCommonClientNumber & FRSO0000035.Equ & Format(Today, FRSO0000027.Equ) & FRSO000362.Equ
                    Dim directoryexist As DirectoryInfo = New DirectoryInfo(mPathName & FRSO00006.Equ & PCRfolder)
                    If directoryexist.Exists Then
                        directoryexist.Delete(True)
                    End If
                    directoryexist.Create()
                Else
                    ' In every other case CallClearAll runs after the record and tabs have been
                    ' loaded above.
                    CallClearAll()
                End If

            End If

        Catch ex As Exception
            ' Any exception from a query, conversion, Substring or directory call stops the method
            ' at that point. Controls and fields already set keep their new values, and the error
            ' is shown against this form.
            ERS.Show(ex, Me)
        End Try
    End Sub

End Class
