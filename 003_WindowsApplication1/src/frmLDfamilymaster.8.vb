' Saves the family master record from this form. It checks the family, address and PAN fields,
' joins the segment grid rows into one delimited string, and asks Yes/No/Cancel. On Yes it sends
' every field to ld_proc_updatefamily as a name-prefixed entry and, if the reply starts with "1-",
' puts the form back into its read-only browse state. No keeps the form editable in Edit mode, and
' Cancel drops editing without saving. Option Compare Text makes = and <> on strings in this file
' ignore case.
Option Compare Text
#Region "Imports"
Imports ZENSATRO.GBLFunctions
Imports ZENSATRO.CommonFunctions
Imports ZENSATRO.CommonConstants
Imports ZENSATRO.CommonClass
Imports System.IO.Compression
Imports Renci.SshNet
Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraTreeList.Nodes

#End Region
Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Save update new button click"

    ''' <summary>
    ''' Runs when the save toolbar action fires. valid() must pass first, and each later check ends
    ''' the method at the first empty required field, focusing that control so nothing reaches the
    ''' database.
    ''' </summary>
    Private Sub DNNewButtonClick_event() Handles Me.DNNewButtonClick
        Try
            Dim mes As String
            Dim replyaction As String
            Dim replyaction1 As String

            If valid() = False Then
                Return
            End If


            replyaction = ""
            replyaction1 = ""

            Dim fldt As String
            fldt = ""

            ' Each segment grid row becomes six values joined by sept, and the row is closed by
            ' ch. A two-row grid gives two ch-terminated groups with no leading separator, and the
            ' whole string is sent as the @segment parameter.
            If grVwldsegmentinformation.RowCount > 0 Then
                Dim Idx3 As Integer
                For Idx3 = 0 To (grVwldsegmentinformation.RowCount - 1)
                    Dim eftdefault As String = ""
                    Dim eftto As String = ""
                    Dim franchise As String = ""
                    ' Blank cells for the default date, end date and master-only value are
                    ' replaced by xcmp. A non-blank date cell keeps only its first 10 characters,
                    ' so a 19-character date-time text is cut to its date part.
                    If grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegdoefdefault").ToString.Trim = "" Then
                        eftdefault = xcmp
                    Else
                        eftdefault = grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegdoefdefault").ToString.Substring(0, 10)
                    End If

                    If grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegdoefto").ToString.Trim = "" Then
                        eftto = xcmp
                    Else
                        eftto = grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegdoefto").ToString.Substring(0, 10)
                    End If

                    If grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegmasteronly").ToString.Trim = "" Then
                        franchise = xcmp
                    Else

                        franchise = grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegmasteronly").ToString.Trim
                    End If


                    ' The segment code is added untrimmed, while the client and branch codes are
                    ' trimmed.
                    fldt = fldt & grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDsegmentsegmentcode").ToString & sept & grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegcliencode").ToString.Trim & sept & grVwldsegmentinformation.GetRowCellValue(Idx3, "grVLDfamiliesegbrancode").ToString.Trim & sept & eftdefault & sept & eftto & sept & franchise & ch
                Next
            End If
            If ctxtfamilyadd1.Text = "" And ctxtfamilyadd2.Text = "" And ctxtfamilyadd3.Text = "" Then
                Dim reply6 As DialogResult
                reply6 = XtraMessageBox.Show("Please enter at least first line of address in " & Me.Text)
            End If
            If ctxtfamilyname.Text = "" Then
                XtraMessageBox.Show("Please enter Family Name  in " & Me.Text)
                ctxtfamilyname.Focus()
                Return
            End If

            ' The literal "  /  /" counts as empty here, as well as a truly empty text, so an
            ' unfilled date mask is rejected.
            If dtClosingDate.Text = "" Or dtClosingDate.Text = "  /  /" Then
                Dim reply4 As DialogResult
                reply4 = XtraMessageBox.Show("Please enter Closing Date in ", "Update record in " & Me.Text, MessageBoxButtons.OK)
                dtClosingDate.Focus()
                Return
            End If

            If ctxtfamilyadd1.Text = "" Then
                XtraMessageBox.Show("Please enter at least Address Line 1 in " & Me.Text)
                ctxtfamilyadd1.Focus()
                Return
            End If

            If ctxtfamilycity.Text = "" Then
                Dim reply4 As DialogResult
                reply4 = XtraMessageBox.Show("Please enter City in " & Me.Text)
                ctxtfamilycity.Focus()
                Return
            End If

            If ctxtfamilystate.Text = "" Then
                Dim reply4 As DialogResult
                reply4 = XtraMessageBox.Show("Please enter State in " & Me.Text)
                ctxtfamilystate.Focus()
                Return
            End If

            If ntxtfamilypin.Text = "" Then
                Dim reply4 As DialogResult
                reply4 = XtraMessageBox.Show("Please enter Pin in " & Me.Text)
                ntxtfamilypin.Focus()
                Return
            End If

            If ctxtfamilycountry.Text = "" Then
                XtraMessageBox.Show("Please enter Country in " & Me.Text)
                ctxtfamilycountry.Focus()
                Return
            End If

            ' PAN is validated only when something was typed. When it is valid, the trimmed number
            ' is also copied into the control's AccessibleDescription.
            If Trim(ctxtPanNo.Text) <> "" Then
                Dim objNewPAN As LDcommonFunctions = New LDcommonFunctions
                If Not objNewPAN.LD_PANCheck(ctxtPanNo.Text.Trim) Then
                    Dim reply7 As DialogResult
                    reply7 = XtraMessageBox.Show("PAN Number is not Valid ", "PAN NO.")
                    ctxtPanNo.Focus()
                    Return
                Else
                    ctxtPanNo.Properties.AccessibleDescription = ctxtPanNo.Text
                End If
            End If
            ' The DialogResult is stored as its numeric string, so the checks below compare
            ' against the enum values: 6 is Yes, 7 is No and 2 is Cancel.
            replyaction = XtraMessageBox.Show("Do you wish to save & close this screen in ", "Update record in " & Me.Text, MessageBoxButtons.YesNoCancel)
            If replyaction = 6 Then
                ' Each entry is a parameter name written directly before its value, with no
                ' separator. The first two entries are "@strParam" and the current grid status,
                ' which tells the procedure whether this is a new record or an edit.
                Dim lstGblArray As New ArrayList
                lstGblArray.Add("@strParam")
                lstGblArray.Add("" + gstrgridstatus)
                lstGblArray.Add("@FIRMNAME" & leldfirmname.EditValue)
                lstGblArray.Add("@CLIENTCODE" + ctxtfamilycode.Text)
                lstGblArray.Add("@CLIENTNAME" + Trim(ctxtfamilyname.Text))
                lstGblArray.Add("@BRANCHCODE" + lebranchcode.Text)

                ' Blank address lines are sent as xcmp rather than as empty strings, matching how
                ' blank segment cells are handled above.
                lstGblArray.Add("@ADDRESS1" & IIf(ctxtfamilyadd1.Text.Trim = "", xcmp, ctxtfamilyadd1.Text.Trim))
                lstGblArray.Add("@ADDRESS2" & IIf(ctxtfamilyadd2.Text.Trim = "", xcmp, ctxtfamilyadd2.Text.Trim))
                lstGblArray.Add("@ADDRESS3" & IIf(ctxtfamilyadd3.Text.Trim = "", xcmp, ctxtfamilyadd3.Text.Trim))
                lstGblArray.Add("@CITY" + ctxtfamilycity.Text)
                lstGblArray.Add("@PIN" + ntxtfamilypin.Text)
                lstGblArray.Add("@STATE" + ctxtfamilystate.Text)
                lstGblArray.Add("@COUNTRY" + ctxtfamilycountry.Text)
                lstGblArray.Add("@INTADJUST" + ctxtfamilyinterestac.Text)
                ' Check boxes become 1 or 0 here. The CDSL and NSDL flags further down use Y or N
                ' instead.
                lstGblArray.Add("@INTADJUSTCHRG" & IIf(chkapplychanges.CheckState = CheckState.Checked, 1, 0))
                lstGblArray.Add("@OMGEOACRONYM" + ctxtfamilyomgeoacronym.Text)
                lstGblArray.Add("@INSTITUTION" & IIf(chkinstitution.CheckState = CheckState.Checked, 1, 0))
                lstGblArray.Add("@MOBNO" + ctxtfamilymobile.Text)
                lstGblArray.Add("@segment" + fldt)
                lstGblArray.Add("@SaveToCDSLFlag" & IIf(chkSaveToCDSL.CheckState = CheckState.Checked, Y, N))

                lstGblArray.Add("@CDSLDPID" + ccboDPID.Text.ToString.Trim() + "")

                lstGblArray.Add("@SaveToNSDLFlag" & IIf(chkSaveToNSDL.CheckState = CheckState.Checked, Y, N))
                lstGblArray.Add("@BlockDeal" & IIf(chkblockfamily.Checked = True, 1, 0))
                lstGblArray.Add("@omgeoctm" & IIf(chkomgeoctm.Checked = True, 1, 0))

                lstGblArray.Add("@AtlasID" + ctxtAtlasID.Text)

                lstGblArray.Add("@Domocile" + leDomocile.Text)
                lstGblArray.Add("@OPTOutflag" & IIf(chkOPTOutflag.Checked = True, 1, 0))

                lstGblArray.Add("@emailid" + ctxtEmailID.Text)
                lstGblArray.Add("@faxnumber" + ctxtFaxnumber.Text)
                lstGblArray.Add("@activeflag" & IIf(chkActive.Checked = True, 1, 0))
                lstGblArray.Add("@StatusType" + leStatusType.Text)

                lstGblArray.Add("@BrokPaidAc" + ctxtBrokPaidAc.Text.Trim)
                lstGblArray.Add("@FundDepositAc" + ctxtFundDepositAc.Text.Trim)
                lstGblArray.Add("@SharedDepositAc" + ctxtSharedDepositAc.Text.Trim)
                lstGblArray.Add("@MasterFranchise" + ctxtMasterFranchise.Text.Trim)
                lstGblArray.Add("@GSTNO" + ctxtGSTno.Text)
                lstGblArray.Add("@Remark" + ctxtRemark.Text.Trim)
                lstGblArray.Add("@OpeningDate" + dtOpeningDate.Text.ToString)
                lstGblArray.Add("@ClosingDate" + dtClosingDate.Text.ToString)
                lstGblArray.Add("@PanNo" + ctxtPanNo.Text.ToString.Trim)

                ' The reply begins with a two-character status. "1-" means success, and any other
                ' prefix is shown as an error with the form left in edit mode. Substring(2)
                ' removes the prefix before the message is displayed.
                mes = CommonDb.LD_Execute("ld_proc_updatefamily", lstGblArray, SqlArray1, SqlArray2, ConnectionStrings(0), 1)
                If mes.Substring(0, 2) <> "1-" Then

                    XtraMessageBox.Show(mes.Substring(2), "Update record in " & Me.Text, MessageBoxButtons.OK)

                    Return

                Else


                    XtraMessageBox.Show(mes.Substring(2), "Update record in " & Me.Text, MessageBoxButtons.OK)
                    ' After a successful save, the dropdowns and toolbar return to browse mode and
                    ' both grids become read-only. gstrgridstatus is cleared so the next save is
                    ' not sent as an edit.
                    LD_ALLDROPDOWNENABLE()
                    LD_EnableDisableToolBar(brMainMenu, "D&N")
                    grVwfamily.OptionsBehavior.Editable = False
                    grVwldsegmentinformation.OptionsBehavior.Editable = False
                    DNFillDisplay.Enabled = True
                    LD_EnableChange(Me, False)
                    gstrgridstatus = ""
                End If

            ElseIf replyaction = 7 Then

                ' On No, nothing is saved and the form stays editable, with its status forced to
                ' "Edit" for the next save attempt.
                LD_ENABLE_DROPDOWN()
                gstrgridstatus = "Edit"

                LD_EnableChange(Me, True)


                Return


            ElseIf replyaction = 2 Then
                ' On Cancel, editing is dropped.
                LD_ENABLE_DROPDOWN()

                gstrgridstatus = ""
                LD_EnableChange(Me, False)
                Dim tlbtnNew As Object
                ' Every toolbar item is enabled except the one captioned "D&N", which is disabled.
                ' Caption is read late-bound on each item.
                For Each tlbtnNew In brMainMenu.Items
                    If tlbtnNew.Caption = "D&N" Then
                        tlbtnNew.Enabled = False
                    Else
                        tlbtnNew.Enabled = True
                    End If
                Next
                LD_ALLDROPDOWNENABLE()

                DNFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so the form keeps whatever state it had
            ' reached when the error happened.
            LD_ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a warning tooltip at the control's left centre only when its ErrorText is blank, and
    ''' then returns False. It returns True without showing anything when the control already has
    ''' error text. ctrl is late-bound, so it must expose an ErrorText string.
    ''' </summary>
    Private Function ShowToolTip(ByVal ctrl As Object, ByVal msg As String) As Boolean
        If ctrl.ErrorText.Trim.Equals(String.Empty) Then
            Call CommonFunctionsSearch.ShowToolTip(ctrl, msg, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

#End Region

End Class
