' Lets the user switch on optional client-modification sections and checks entered codes against
' the database. Most checkbox handlers first ask checkaccess with an activity number, and a True
' result unchecks the box again. Otherwise they show the related tab page and put a freshly
' created details control on it. They then call showOtherdetails and re-enable each group whose
' checkbox is ticked. Unchecking disables that box's group, and the tab page is hidden only once
' every group on its control is disabled. ValidateEntry builds one lookup query per check kind,
' optionally tags, logs and encrypts it, and reports a miss with a message box. Option Compare
' Text makes the string comparisons here ignore case, including the Select Case on the check kind.
Option Compare Text

Imports System.ServiceModel
Imports DevExpress.Xpo.DB.Metadata.Model
Imports CCMService.Common


Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.DirectoryServices
Imports System.Data.OleDb

Imports ios = System.IO

Imports DevExpress.XtraGrid.Columns

Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.DXErrorProvider

Imports CCMService.Common.CommonExtensions.stringExt
Imports CCMService.Common.CommonExtensions.datatableExt
Imports DevExpress.CodeParser.CodeStyle.Formatting.Rules
Imports ZENSATRO.Common.CommonExtensions.datatableExt.extdatatabletostring


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Used by ValidateEntry to run the single-value lookups in the OtherDetailsEventProcessing and
    ''' UserData cases, where an empty string result means no matching row.
    ''' </summary>
    Private myValidate As clsValidate


    ''' <summary>
    ''' Activity 16 gates this box. When the access check returns True, setting Checked back to
    ''' False raises CheckStateChanged again, so the Else branch then runs: it disables the group
    ''' and may hide the page.
    ''' </summary>
    Private Sub chkOnlineDiet_CheckedChanged(sender As Object, e As EventArgs) Handles chkOnlineDiet.CheckStateChanged
        If chkOnlineDiet.Checked = True Then
            Dim lnActivityId = 16
            Dim lccheck = checkaccess(lnActivityId)
            If lccheck = True Then
                chkOnlineDiet.Checked = False
            Else
                tbpageOtherdetails.PageVisible = True
                ' A new control replaces the old one on each check, so group enable states are not
                ' carried over. The If blocks below rebuild them from the form's checkboxes, so
                ' every ticked box gets its group back.
                lousrOtherDetails = New usrOtherDetails
                lousrOtherDetails.Dock = DockStyle.Fill
                ' The old page controls go through DisposePageControls before Clear, because
                ' clearing a Controls collection only detaches its children.
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                ' Runs only after the new control is on the page, so it acts on the instance just
                ' stored in lousrOtherDetails.
                showOtherdetails()

                lousrOtherDetails.grpOnlineDiet.Enabled = True
                If chkMarginTrading.Checked = True Then
                    lousrOtherDetails.grpMarginTrading.Enabled = True
                End If
                If chkSebiretain.Checked = True Then
                    lousrOtherDetails.grpsebiretain.Enabled = True
                End If
                If chkpromotional.Checked = True Then
                    lousrOtherDetails.grpPromotionSms.Enabled = True
                End If
                If chkAnnualIncome.Checked = True Then
                    lousrOtherDetails.grpIncomeDetails.Enabled = True
                End If
                If chkauthorequest.Checked = True Then
                    lousrOtherDetails.grprunningauthodetails.Enabled = True
                End If
                If chkclstatus.Checked = True Then
                    lousrOtherDetails.grpclientstatus.Enabled = True
                End If
                ' Repeats the unconditional enable above. At this point the box is known to be
                ' checked.
                If chkOnlineDiet.Checked = True Then
                    lousrOtherDetails.grpOnlineDiet.Enabled = True
                End If
                If chkMobileTrading.Checked = True Then
                    lousrOtherDetails.grpMobileTrading.Enabled = True
                End If

                If chkSchemecode.Checked = True Then
                    lousrOtherDetails.grpSchemecode.Enabled = True
                End If
            End If
        Else
            ' Only this box's group is disabled, and the other groups keep their state.
            lousrOtherDetails.grpOnlineDiet.Enabled = False
            ' The And operator evaluates all ten Enabled flags. The page stays visible while any
            ' one of them is still True. For example, if only grpMarginTrading is still enabled,
            ' the test is False and the page is kept.
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then

                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the online-diet handler, but with activity 30 and the mobile-trading group as
    ''' the one enabled first.
    ''' </summary>
    Private Sub chkMobileTrading_CheckedChanged(sender As Object, e As EventArgs) Handles chkMobileTrading.CheckStateChanged
        If chkMobileTrading.Checked = True Then
            Dim lnActivityId = 30
            Dim lccheck = checkaccess(lnActivityId)
            If lccheck = True Then
                ' Unchecking here re-enters this handler through CheckStateChanged and takes the
                ' Else branch below.
                chkMobileTrading.Checked = False
            Else
                tbpageOtherdetails.PageVisible = True
                lousrOtherDetails = New usrOtherDetails
                lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                showOtherdetails()

                lousrOtherDetails.grpMobileTrading.Enabled = True
                If chkMarginTrading.Checked = True Then
                    lousrOtherDetails.grpMarginTrading.Enabled = True
                End If
                If chkSebiretain.Checked = True Then
                    lousrOtherDetails.grpsebiretain.Enabled = True
                End If
                If chkpromotional.Checked = True Then
                    lousrOtherDetails.grpPromotionSms.Enabled = True
                End If
                If chkAnnualIncome.Checked = True Then
                    lousrOtherDetails.grpIncomeDetails.Enabled = True
                End If
                If chkauthorequest.Checked = True Then
                    lousrOtherDetails.grprunningauthodetails.Enabled = True
                End If
                If chkclstatus.Checked = True Then
                    lousrOtherDetails.grpclientstatus.Enabled = True
                End If
                If chkOnlineDiet.Checked = True Then
                    lousrOtherDetails.grpOnlineDiet.Enabled = True
                End If
                If chkMobileTrading.Checked = True Then
                    lousrOtherDetails.grpMobileTrading.Enabled = True
                End If
                If chkSchemecode.Checked = True Then
                    lousrOtherDetails.grpSchemecode.Enabled = True
                End If
            End If
        Else
            ' The same ten-group test as in the other Other Details handlers decides whether the
            ' page can be hidden.
            lousrOtherDetails.grpMobileTrading.Enabled = False
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then

                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow again, with activity 32 and the scheme-code group.
    ''' </summary>
    Private Sub chkSchemecode_CheckedChanged(sender As Object, e As EventArgs) Handles chkSchemecode.CheckStateChanged
        If chkSchemecode.Checked = True Then
            Dim lnActivityId = 32
            Dim lccheck = checkaccess(lnActivityId)
            If lccheck = True Then
                chkSchemecode.Checked = False
            Else
                tbpageOtherdetails.PageVisible = True
                lousrOtherDetails = New usrOtherDetails
                lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                showOtherdetails()

                lousrOtherDetails.grpSchemecode.Enabled = True
                If chkMarginTrading.Checked = True Then
                    lousrOtherDetails.grpMarginTrading.Enabled = True
                End If
                If chkSebiretain.Checked = True Then
                    lousrOtherDetails.grpsebiretain.Enabled = True
                End If
                If chkpromotional.Checked = True Then
                    lousrOtherDetails.grpPromotionSms.Enabled = True
                End If
                If chkAnnualIncome.Checked = True Then
                    lousrOtherDetails.grpIncomeDetails.Enabled = True
                End If
                If chkauthorequest.Checked = True Then
                    lousrOtherDetails.grprunningauthodetails.Enabled = True
                End If
                If chkclstatus.Checked = True Then
                    lousrOtherDetails.grpclientstatus.Enabled = True
                End If
                If chkOnlineDiet.Checked = True Then
                    lousrOtherDetails.grpOnlineDiet.Enabled = True
                End If
                If chkMobileTrading.Checked = True Then
                    lousrOtherDetails.grpMobileTrading.Enabled = True
                End If
                If chkSchemecode.Checked = True Then
                    lousrOtherDetails.grpSchemecode.Enabled = True
                End If
            End If
        Else
            ' Disables only the scheme-code group, then hides the page only when none of the ten
            ' groups remains enabled.
            lousrOtherDetails.grpSchemecode.Enabled = False
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then

                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the lookup finds a row. The result stays at its default False when
    ''' mcCheckValue matches no case, when the query returns Nothing, or when an exception is
    ''' handled. mcTooltip is passed ByRef but is only read, as the pcode value in the UserData
    ''' case.
    ''' </summary>
    Public Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "", Optional ByRef mcTooltip As String = "", Optional ByVal lccalledfrom As String = "", Optional ByVal lcaddvalue1 As String = "") As Boolean
        Dim lcStr$ = ""
        Dim lcDataName$
        Dim lccheck$ = ""
        Dim dt As DataTable
        Try
            Select Case mcCheckValue
                Case clsValidate.EventProcessing
                    lcStr$ = ""
                    ' Single quotes in the user text are doubled before being placed in the
                    ' literal, so O'Neil becomes O''Neil. The pattern '%text%' matches the text
                    ' anywhere in EVENT_LEVEL.
                    lcStr$ += "select EVENT_CODE, EVENT_DESC from EVENT_TABLE where EVENT_LEVEL like '%" & Replace(mcText, "'", "''") & "%'"
                    If gAuditTrailLog = 1 Then
                        ' The random value from Rnd goes onto the end of the query as an SQL
                        ' comment before logging. The logged text and the executed text therefore
                        ' carry the same tag. Encryption with gcCryptoKey happens only after the
                        ' plain text has been logged.
                        gAuditTrailCode = Rnd()
                        lcStr$ += " --" & gAuditTrailCode
                        Logger.WriteLog(LogCategory.AuditTrail, sMethodName & lcStr$)
                        lcStr$ = CommonCryptoEngine.EncryptSql(lcStr$, gcCryptoKey)
                    End If
                    ' lccheck is passed along with the audit flag, and the connection comes from
                    ' the first entry of gDBConnections.
                    dt = ExecQuery(lcStr$, gActDBConRead, gDBType, gDBConnections(0), lccheck, gAuditTrailLog)
                    ' A Nothing result skips both branches. No message appears, and the function
                    ' returns False.
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then

                            ValidateEntry = True
                        Else
                            Dim lcans = XtraMessageBox.Show("Invalid Event Code.", "Validate Entry")
                            ValidateEntry = False
                        End If
                    End If

                    dt = Nothing


                ' The pattern is '%text' with no trailing wildcard, so EVENT_LEVEL must end with
                ' the text. The EventProcessing case above accepts the text anywhere.
                Case clsValidate.OtherDetailsEventProcessing
                    lcStr$ = ""
                    lcStr$ += "select EVENT_CODE"
                    lcStr$ += " from EVENT_TABLE"
                    lcStr$ += " where EVENT_LEVEL like '%" & Replace(mcText, "'", "''") & "'"


                    If gAuditTrailLog = 1 Then
                        gAuditTrailCode = Rnd()
                        lcStr$ += " --" & gAuditTrailCode
                        Logger.WriteLog(LogCategory.AuditTrail, sMethodName & lcStr$)
                        lcStr$ = CommonCryptoEngine.EncryptSql(lcStr$, gcCryptoKey)
                    End If
                    ' GetRecord returns a single value as a string. An empty string is treated as
                    ' not found.
                    lcDataName$ = myValidate.GetRecord(lcStr$, gAuditTrailLog)
                    If lcDataName$ = "" Then
                        Dim lcans = XtraMessageBox.Show("Invalid Event Code.", "Validate Entry")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If
                Case clsValidate.UserData
                    lcStr$ = ""
                    lcStr$ += "select bname from client.usermaster where htmlaccess =''"
                    ' The user name is trimmed and uppercased before quote doubling, and the same
                    ' is done to mcTooltip for pcode on the next line. Both must match alongside
                    ' an empty htmlaccess.
                    lcStr$ += " and bname ='" & Replace(Trim(UCase(mcText)), "'", "''") & "'"
                    lcStr$ += " and pcode ='" & Replace(Trim(UCase(mcTooltip)), "'", "''") & "'"
                    If gAuditTrailLog = 1 Then
                        gAuditTrailCode = Rnd()
                        lcStr$ += " --" & gAuditTrailCode
                        Logger.WriteLog(LogCategory.AuditTrail, sMethodName & lcStr$)
                        lcStr$ = CommonCryptoEngine.EncryptSql(lcStr$, gcCryptoKey)
                    End If
                    lcDataName$ = myValidate.GetRecord(lcStr$, gAuditTrailLog)
                    If lcDataName$ = "" Then
                        Dim lcans = XtraMessageBox.Show("Invalid User Data Name", "Validate Entry")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If
            End Select
        Catch ex As Exception
            ' Errors are passed to ErrorHandler and not rethrown, so callers see False in that
            ' case.
            ErrorHandler(ex, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' This box has no access check. Checking it always rebuilds the check-entry control and its
    ''' category data, and unchecking only hides the page.
    ''' </summary>
    Private Sub chkCheckEntry_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckEntry.CheckStateChanged
        If chkCheckEntry.Checked = True Then
            tabpagecheckentry.PageVisible = True
            lousrcheckentry = New usrCheckEntry
            lousrcheckentry.Dock = DockStyle.Fill
            DisposePageControls(tabpagecheckentry)
            tabpagecheckentry.Controls.Clear()
            tabpagecheckentry.Controls.Add(lousrcheckentry)
            ' Called after the new control is added to the page, so it works on the control just
            ' stored in lousrcheckentry.
            buildcheckcategory()
        Else
            tabpagecheckentry.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Gated by activity 34. A True result from checkaccess unchecks the box, which re-runs this
    ''' handler and hides the page.
    ''' </summary>
    Private Sub chkUserDefined_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserDefined.CheckStateChanged
        If chkUserDefined.Checked = True Then
            Dim lnActivityId = 34
            Dim lccheck = checkaccess(lnActivityId)
            If lccheck = True Then
                chkUserDefined.Checked = False
            Else
                tabpageUserDefined.PageVisible = True
                lousruserdefined = New UsrUserDefined
                lousruserdefined.Dock = DockStyle.Fill
                DisposePageControls(tabpageUserDefined)
                tabpageUserDefined.Controls.Clear()
                tabpageUserDefined.Controls.Add(lousruserdefined)
                ' Fills the new user-defined control only after it has been placed on the tab
                ' page.
                buildUserDefined()
            End If
        Else
            tabpageUserDefined.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the Other Details handlers, but on the second details page with
    ''' activity 35 and five layout groups.
    ''' </summary>
    Private Sub chkAdharUpdate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAdharUpdate.CheckStateChanged
        If chkAdharUpdate.Checked = True Then
            Dim lnActivityId = 35
            Dim lccheck = checkaccess(lnActivityId)
            If lccheck = True Then
                chkAdharUpdate.Checked = False
            Else
                tbpageOtherdetails2.PageVisible = True
                ' The second details control is also recreated on every check. The If blocks that
                ' follow restore each group whose form checkbox is ticked.
                lousrOtherDetails2 = New UsrOtherDetails2
                lousrOtherDetails2.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails2)
                tbpageOtherdetails2.Controls.Clear()
                tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                showOtherdetails()

                lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                If chkAdharUpdate.Checked = True Then
                    lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                End If
                If chkInternetTrading.Checked = True Then
                    lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
                End If
                If chkCategoryChange.Checked = True Then
                    lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
                End If
                If chkLocationChange.Checked = True Then
                    lousrOtherDetails2.layctrllocationchange.Enabled = True
                End If
                If chkkraCoparcener.Checked = True Then
                    lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
                End If
            End If
        Else
            lousrOtherDetails2.layctrlgrpaadhar.Enabled = False
            ' Hides the second page only when all five groups are disabled. If the
            ' internet-trading group is still enabled, the page stays.
            If lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gated by activity 36. Besides enabling the category group, it sets the category lookups from
    ''' the value on the newly created control.
    ''' </summary>
    Private Sub chkCategoryChange_CheckedChanged(sender As Object, e As EventArgs) Handles chkCategoryChange.CheckStateChanged
        If chkCategoryChange.Checked = True Then
            Dim lnActivityId = 36
            Dim lccheck = checkaccess(lnActivityId)
            If lccheck = True Then
                chkCategoryChange.Checked = False
            Else
                tbpageOtherdetails2.PageVisible = True
                lousrOtherDetails2 = New UsrOtherDetails2
                lousrOtherDetails2.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails2)
                tbpageOtherdetails2.Controls.Clear()
                tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                showOtherdetails()

                lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True

                ' This value is read on the fresh control right after showOtherdetails. A value of
                ' "3" enables only the category lookup, "4" also enables leStockNriCategory, and
                ' any other value, including an empty one, disables both.
                If lousrOtherDetails2.lelduccclientcategory.EditValue = "3" Then

                    lousrOtherDetails2.lelduccclientcategory.Enabled = True
                ElseIf lousrOtherDetails2.lelduccclientcategory.EditValue = "4" Then
                    lousrOtherDetails2.lelduccclientcategory.Enabled = True
                    lousrOtherDetails2.leStockNriCategory.Enabled = True


                Else
                    lousrOtherDetails2.lelduccclientcategory.Enabled = False
                    lousrOtherDetails2.leStockNriCategory.Enabled = False
                End If

                ' These blocks restore the groups of the other ticked boxes on the new control,
                ' the same way as the Aadhaar handler.
                If chkAdharUpdate.Checked = True Then
                    lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                End If
                If chkInternetTrading.Checked = True Then
                    lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
                End If
                If chkCategoryChange.Checked = True Then
                    lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
                End If
                If chkLocationChange.Checked = True Then
                    lousrOtherDetails2.layctrllocationchange.Enabled = True
                End If
                If chkkraCoparcener.Checked = True Then
                    lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
                End If

            End If
        Else
            ' Disabling the category group makes that term of the next test True. The page is then
            ' hidden only if the other four groups are also disabled.
            lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False
            If lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

End Class
