' Validates and saves the branch master record when a save is requested. After a Yes/No/Cancel
' prompt, it saves each firm row flagged as default: new records get their address fields checked,
' the segment grid is flattened into one delimited string, and every form field is packed into
' "!NAME=value" entries. These go to the stored procedure MSTO.UPDATE_MST_GALVETRO_BRANCH_PROC
' through LD_ExecuteProcedure, whose reply starts with a two-character status where "20" means
' success. The shared _type field picks the change or new-record path and is cleared once the form
' returns to read-only. Option Compare Text makes every string comparison here, including the
' checks on _type, case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Collections.ArrayList
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmLDBranchmaster
    Inherits XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs on the form's SaveRequested event. Any failed check shows a message and exits while the
    ''' form is still in edit mode. Every exception thrown inside is passed to LD_ExceptionError
    ''' with this form.
    ''' </summary>
    Private Sub SaveBranchDetails() Handles Me.SaveRequested
        Try
            ' Commits pending cell edits in both grids first, so GetRowCellValue below reads what
            ' the user just typed rather than the last committed value.
            grvwldfirmname.CloseEditor()
            grvwldbranchdetails.CloseEditor()

            ' The DPID is required only when saving to CDSL is ticked; the check runs before the
            ' confirmation prompt, so the user is never asked to confirm an incomplete CDSL save.
            If chkSaveToCDSL.CheckState = CheckState.Checked And ccboDPID.Text.ToString().Trim() = "" Then
                XtraMessageBox.Show("Please Enter the DPID value..!!", "ZENSATRO - " & Me.Text)
                ccboDPID.Focus()
                Exit Sub
            End If

            Dim xmessage As String = ""
            Dim MesSaveData As String = ""
            ' Only the question wording depends on _type; the Yes, No and Cancel branches below
            ' are the same for change and add.
            If _type = "CHANGE" Then
                MesSaveData = XtraMessageBox.Show("Do you want to save the change details ?", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            Else
                MesSaveData = XtraMessageBox.Show("Do you want to save the Record ?", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            End If


            Dim strmsg As String = ""
            ' Yes saves; No clears the form to a blank add state but leaves it editable; Cancel
            ' clears it, locks it and reloads the displayed details.
            If MesSaveData = vbYes Then
                Dim strmsg1 = ""
                Dim strname As String = ""
                Dim strbrmode As String = ""
                ' Only rows whose lddefault is 1 are saved, and strbrmode stays empty when none is
                ' flagged, which triggers the default-flag message after the loop. With several
                ' default rows, each is sent in turn and the first failing reply stops the loop.
                If (grvwldfirmname.RowCount > 0) Then
                    strbrmode = ""
                    For i = 0 To grvwldfirmname.RowCount - 1
                        If grvwldfirmname.GetRowCellValue(i, "lddefault") = 1 Then
                            strbrmode = grvwldfirmname.GetRowCellValue(i, "ldbrmode").ToString()

                            ' On the new-record path the mode sent is UPDATE when branchcodecheck
                            ' returns True for the brmode and INSERT otherwise; in change mode the
                            ' _type value itself is sent as the mode.
                            If _type <> "CHANGE" Then
                                If (branchcodecheck(strbrmode)) Then
                                    strmsg = "UPDATE"
                                Else
                                    strmsg = "INSERT"
                                End If

                                ' When frmldbranchcodecheck returns True for this brmode, the
                                ' whole save stops before anything is sent to the procedure.
                                If (frmldbranchcodecheck(strbrmode)) Then
                                    Dim MesBranchInfo = XtraMessageBox.Show("Branch Code Already Existing for " + strbrmode, "ZENSATRO - " & Me.Text)
                                    Exit Sub
                                End If

                                ' Address checks run only on the new-record path, in the order
                                ' country, city, state, postcode; the first blank field gets the
                                ' focus and ends the save.
                                If (leCountry.Text = "") Then
                                    Dim MessageBoxBraDetails = XtraMessageBox.Show("Please Select the Country..!!" & Me.Text)
                                    Dim dn As Boolean = leCountry.Focus()
                                    Exit Sub
                                End If
                                If (leCity.Text = "") Then
                                    Dim MessageBoxBraDetails = XtraMessageBox.Show("Please Select the City..!!" & Me.Text)
                                    Dim dr As Boolean = leCity.Focus()
                                    Exit Sub
                                End If
                                If (leState.Text = "") Then
                                    Dim MessageBoxBraDetails = XtraMessageBox.Show("Please Select the State ..!!" & Me.Text)
                                    Dim dr As Boolean = leState.Focus()
                                    Exit Sub
                                End If
                                If (ctxtPincode.Text = "") Then
                                    Dim MessageBoxBraDetails = XtraMessageBox.Show("Please Enter the Zip/Postal Code ..!!" & Me.Text)
                                    Dim dr As Boolean = ctxtPincode.Focus()
                                    Exit Sub
                                End If
                            Else
                                strmsg = _type
                            End If

                            ' Each segment row becomes segment!exchange!buid!startdate!closedate
                            ' followed by #, with blank dates sent as the literal NULL, e.g. a row
                            ' EQ, NSE, 1 with no dates gives EQ!NSE!1!NULL!NULL#.
                            Dim strsegment As String = ""
                            If (grVwldsegmentinformation.RowCount > 0) Then
                                For j = 0 To grVwldsegmentinformation.RowCount - 1
                                    Dim strbsedate As String = "", strbclosedate As String = ""
                                    If (grVwldsegmentinformation.GetRowCellValue(j, "ldsegmentdevate").ToString().Trim() = "") Then
                                        strbsedate = "NULL"
                                    Else
                                        ' Substring(0, 10) keeps the first ten characters of the
                                        ' cell text, so a non-blank date shorter than ten
                                        ' characters throws and the save ends in the Catch.
                                        strbsedate = grVwldsegmentinformation.GetRowCellValue(j, "ldsegmentdevate").ToString().Substring(0, 10)
                                    End If
                                    If (grVwldsegmentinformation.GetRowCellValue(j, "ldsegmentactivedate").ToString().Trim() = "") Then
                                        strbclosedate = "NULL"
                                    Else
                                        strbclosedate = grVwldsegmentinformation.GetRowCellValue(j, "ldsegmentactivedate").ToString().Substring(0, 10)
                                    End If
                                    strsegment = strsegment & grVwldsegmentinformation.GetRowCellValue(j, "ldsegment").ToString().Trim() & "!" & grVwldsegmentinformation.GetRowCellValue(j, "ldexchange").ToString().Trim() & "!" & grVwldsegmentinformation.GetRowCellValue(j, "ldbuid").ToString().Trim() & "!" & strbsedate & "!" & strbclosedate & "#"

                                Next j
                            End If

                            Dim gv As New ArrayList()
                            With gv
                                .Add("!LDFIRMNAME=9999")
                                .Add("!LDMODE=" & strmsg)
                                .Add("!LDBRMODE=" & strbrmode)
                                .Add("!LDBRANCHCODE=" & ctxtbranchcode.Text.ToString.Trim())
                                .Add("!LDBRANCHNAME=" & ctxtbranchname.Text.ToString.Trim())
                                .Add("!LDADDRESS=" & IIf(ctxtbranchaddress1.Text.Trim = "", "NULL", ctxtbranchaddress1.Text.Trim))
                                .Add("!LDADDRESS1=" & IIf(ctxtbranchaddress2.Text.Trim = "", "NULL", ctxtbranchaddress2.Text.Trim))
                                .Add("!LDADDRESS2=" & IIf(ctxtbranchaddress3.Text.Trim = "", "NULL", ctxtbranchaddress3.Text.Trim))
                                .Add("!LDDEFAULTBRANCH=" & IIf(chkdefaultbranch.CheckState = CheckState.Checked, "1", "0"))
                                .Add("!LDEMAIL=" & ctxtbranchemailaddress.Text)
                                .Add("!LDFTPDIR=" & ctxtftpdiretory.Text)
                                .Add("!LDFTPDIRSUB=NULL" & "!LDAUTHSIGN1=" & IIf(ctxtauthorisedsign1.Text.Trim = "", "NULL", ctxtauthorisedsign1.Text))
                                .Add("!LDAUTHSIGN2=" & IIf(ctxtauthorisedsign2.Text.Trim = "", "NULL", ctxtauthorisedsign2.Text))
                                .Add("!LDREGNAME=" & ctxtctclbranch.Text)
                                .Add("!LDREGNO=" & ctxtctcldealercode.Text)
                                .Add("!LDCTCLREGIONNO=" & leregionalcode.Text)
                                .Add("!LDBRIDENTITY=" & lebranchcmshdfc.Text)
                                .Add("!LDBRIDENTITYUTI=" & lebranchcmsuti.Text)
                                .Add("!LDBRIDENTITYSCB=" & lebranchcmsscb.Text)
                                .Add("!LDBRIDENTITYCITI=" & lebranchcmsciti.Text)
                                .Add("!LDBRIDENTITYICICI=" & lebranchcmsicici.Text)
                                .Add("!LDBRIDENTITYIDBI=" & lebranchcmsidbi.Text)
                                .Add("!LDBRSTATUS=" & IIf(chkbranchstatusactive.CheckState = CheckState.Checked, "1", "0"))
                                .Add("!LDTELENO=" & ctxttelephoneno.Text)
                                .Add("!LDBRTYPE=" & lebranchtype.Text)
                                .Add("!LDBRCPERSON=" & ctxtbranchcontactperson.Text)
                                ' An empty open date is sent as LDBRESEDATE= with nothing after
                                ' the equals sign; otherwise the first ten characters of the
                                ' picker text are used.
                                If IsDBNull(ddpbranchopendate.Text) Or ddpbranchopendate.Text.Trim = "" Then
                                    .Add("!LDBRESEDATE=")
                                Else
                                    .Add("!LDBRESEDATE=" & ddpbranchopendate.Text.Substring(0, 10))
                                End If
                                If IsDBNull(ddpbranchclosedate.Text) Or ddpbranchclosedate.Text.Trim = "" Then
                                    .Add("!LDBRCLOSEDATE=")
                                Else
                                    .Add("!LDBRCLOSEDATE=" & ddpbranchclosedate.Text.Substring(0, 10))
                                End If
                                .Add("!LDMOBILENO=" & ctxtmobileno.Text)
                                .Add("!LDIPADDRESS=" & ctxtipaddress.Text)
                                .Add("!LDCDSL=" & IIf(chkSaveToCDSL.Checked, "1", "0"))
                                .Add("!LDDPID=" & ccboDPID.Text.ToString().Trim & "#I")
                                .Add("!LDNSDL=" & IIf(chkSaveToNSDL.Checked, "1", "0"))
                                .Add("!LDCMSOWNER=" & lebranchcmsyes.Text)
                                .Add("!LDBRSUBTYPE=" & leBranchSubType.Text.ToString().Trim)
                                .Add("!LDSERVICEBRANCH=" & ctxtServiceBranch.Text.ToString().Trim)
                                .Add("!LDCTCLFOCODE=" & cTxtCTCLFOCode.Text.ToString)
                                .Add("!LDCTCLFOCURR=" & cTxtCTCLCurr.Text.ToString)
                                .Add("!LDPRINTBRANCH=" & cTxtPrintBranch.Text.ToString)
                                .Add("!LDCOMMONBRANCH=" & IIf(chkCommonbranch.Checked, "1", "0"))
                                .Add("!LDNOOFCOPIES=" & SpNoOfCopies.Text)
                                .Add("!LDBRPINCODE=" & ctxtPincode.Text.ToString().Trim)
                                .Add("!LDBRCITY=" & leCity.Text.ToString().Trim)
                                .Add("!LDBRSTATE=" & leState.Text.ToString().Trim)
                                .Add("!LDBRCOUNTRY=" & leCountry.Text.ToString().Trim)
                                .Add("!LDPANNO=" & ctxtPanNo.Text.ToString().Trim)
                                .Add("!LDAPREGNO=" & ctxtAPregno.Text.ToString().Trim)
                                .Add("!LDBRSEGMENT=" & strsegment.ToString().Trim)
                                .Add("!LDKOTAKNAME=" & lebranchkotak.Text)
                                .Add("!LOCCODE=" & ctxtLocationCode.Text.ToString().Trim)
                                .Add("!LOCNAME=" & ntxtLOCCode.Text)
                            End With
                            If _type = "INSERT" Then
                                WaitForm.Instance.LD_LabelText("Branch details change", Me) = True
                            Else
                                WaitForm.Instance.LD_LabelText("Branch details Add", Me) = True
                            End If
                            Try
                                ' The reply is converted to a string and read for its status
                                ' prefix below. The Finally hides the wait form even if the
                                ' procedure call throws.
                                xmessage = CStr(LD_ExecuteProcedure("MSTO.UPDATE_MST_GALVETRO_BRANCH_PROC", gv, LD_Connection, LD_Provider, LD_Parameters(0), 1L))
                            Finally
                                WaitForm.Instance.LD_LabelText("Branch details", Nothing) = False
                            End Try
                            ' A reply not starting with 20 shows its text from the third character
                            ' onward and stops, leaving the form editable so the user can correct
                            ' the fields and retry.
                            If xmessage.Substring(0, 2) <> "20" Then
                                Dim msgerr = XtraMessageBox.Show(xmessage.Substring(2), Me.Text)
                                Exit Sub
                            End If
                        End If
                    Next
                    ' Reached with an empty strbrmode only when no firm row had lddefault equal to
                    ' 1.
                    If (strbrmode = "") Then
                        XtraMessageBox.Show("Please Change the FIRM Default Flag to DEFAULT..!!", "ZENSATRO - " & Me.Text)
                        Exit Sub
                    End If
                End If


            ElseIf MesSaveData = vbNo Then
                ' AddRecord clears the form; _type is UPDATE only while LD_EnableChange(Me, True)
                ' runs, then reset to empty, and the three save flags are unticked.
                AddRecord()
                _type = "UPDATE"
                LD_EnableChange(Me, True)
                _type = ""
                chkSaveToCDSL.CheckState = CheckState.Unchecked
                chkSaveToNSDL.CheckState = CheckState.Unchecked
                chkCommonbranch.CheckState = CheckState.Unchecked
            ElseIf MesSaveData = vbCancel Then
                ' Cancel clears the form the same way as No, but locks it with LD_EnableChange(Me,
                ' False) instead.
                AddRecord()
                _type = ""
                chkSaveToCDSL.CheckState = CheckState.Unchecked
                chkSaveToNSDL.CheckState = CheckState.Unchecked
                chkCommonbranch.CheckState = CheckState.Unchecked
                LD_EnableChange(Me, False)


                ' Each bar item's visibility is read and assigned back. The comparison with
                ' "FALSE" works because the Boolean converts to the text False, and Option Compare
                ' Text ignores case.
                For Each ss In brMainMenu.Items

                    If ss.Visible = "FALSE" Then
                        ss.Visible = False
                    Else
                        ss.Visible = True
                    End If
                Next

                ' Reloads the displayed details and re-enables DNFillDisplay for the read-only
                ' view.
                DetailsLoading()
                DNFillDisplay.Enabled = True

            End If
            ' xmessage is still empty after No, after Cancel, and after a Yes with an empty firm
            ' grid, so those paths end here.
            If xmessage = "" Then
                Exit Sub
            End If
            If xmessage.Substring(0, 2) <> "20" Then

                Dim msgcrt = XtraMessageBox.Show(xmessage.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                LD_EnableDisableToolBar(brMainMenu, "FALSE")

                LD_EnableChange(Me, False)
                Exit Sub
            End If


            ' Shows the text after the two-character status, e.g. a reply "20Saved" displays
            ' "Saved".
            Dim msg = XtraMessageBox.Show(xmessage.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

            ' After a successful change the form is cleared with AddRecord. The toolbar, editing
            ' and both grids are then locked, the display refresh re-enabled, _type cleared and
            ' the save flags unticked, ready for the next operation.
            If _type = "CHANGE" Then
                AddRecord()

            End If
            LD_EnableDisableToolBar(brMainMenu, "FALSE")


            LD_EnableChange(Me, False)
            grvwldfirmname.OptionsBehavior.Editable = False
            grvwldbranchdetails.OptionsBehavior.Editable = False
            DNFillDisplay.Enabled = True
            _type = ""
            chkSaveToCDSL.CheckState = CheckState.Unchecked
            chkSaveToNSDL.CheckState = CheckState.Unchecked
            chkCommonbranch.CheckState = CheckState.Unchecked
        Catch ex As Exception
            LD_ExceptionError(ex, Me)
        End Try
    End Sub
End Class
