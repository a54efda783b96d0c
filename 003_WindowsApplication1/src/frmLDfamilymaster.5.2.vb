' Handles the toolbar events of the family master form: delete, edit, exit, find and save. Delete
' and save both build a list of "name¥direction¥type¥value" parameter strings and pass it to
' LD_ExecProcedure for the same stored procedure; mcUact tells the procedure which action is meant
' ("D" for delete, or "U" when the edit handler has set it first). A result that starts with "99"
' counts as success, and the text after those two characters is shown to the user. Save runs
' ValidateOnSave first and packs the segment grid into one delimited string. Because Option
' Compare Text is set, string comparisons in this file ignore case, including the toolbar name
' checks.
Option Compare Text
Imports DevExpress.LookAndFeel
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.Utils
Partial Public Class frmLDfamilymaster
    Inherits XtraForm

#Region "Events"

    ''' <summary>
    ''' Removes the family shown on the form once the role check passes and the user confirms. If
    ''' the family code is blank, nothing happens and no message is shown.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmDelete() Handles Me.frmDelete
        ' DESCRIPTION:   Delete Button 
        If Not Checkrole("LDFAMILYMASTERDEL", Me.Text) Then
            Exit Sub
        End If
        Dim lcAnswer, lcResult As String
        Dim loArrLst As ArrayList
        Try
            If ctxtfamilycode.Text.Trim <> "" Then
                ' The DialogResult is stored as a string and compared with vbYes, vbNo and
                ' vbCancel. This works because their numeric values match DialogResult's Yes, No
                ' and Cancel.
                lcAnswer = XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
                ' mcUact is set to "D" before the answer is known, so each of the three answer
                ' branches clears it again.
                mcUact = "D"
                If lcAnswer = vbYes Then
                    loArrLst = New ArrayList
                    With loArrLst
                        ' The procedure receives the full record even for a delete. The first
                        ' entry is the output parameter that returns the result string.
                        .Add("Oresult¥O¥C¥")
                        .Add("icuact¥I¥C¥" & mcUact)
                        .Add("icfirmnumber¥I¥C¥" & leldfirmname.EditValue)
                        .Add("icfamilycode¥I¥C¥" & ctxtfamilycode.Text)
                        .Add("icfamilyname¥I¥C¥" & ctxtfamilyname.Text)
                        .Add("icfamilybranch¥I¥C¥" & lebranchcode.Text)
                        .Add("icfamilyaddress1¥I¥C¥" & ctxtfamilyadd1.Text)
                        .Add("icfamilyaddress2¥I¥C¥" & ctxtfamilyadd2.Text)
                        .Add("icfamilyaddress3¥I¥C¥" & ctxtfamilyadd3.Text)
                        .Add("icfamilycity¥I¥C¥" & ctxtfamilycity.Text)
                        .Add("infamilypincode¥I¥N¥" & ntxtfamilypin.Text)
                        .Add("icfamilystate¥I¥C¥" & ctxtfamilystate.Text)
                        .Add("icfamilycountry¥I¥C¥" & ctxtfamilycountry.Text)
                        .Add("icinterestaccount¥I¥C¥" & ctxtfamilyinterestac.Text)
                        .Add("inapplychanges¥I¥N¥" & IIf(chkapplychanges.CheckState = CheckState.Checked, 1, 0))
                        .Add("icomgeoacronym¥I¥C¥" & ctxtfamilyomgeoacronym.Text)
                        .Add("ininstfamily¥I¥N¥" & IIf(chkinstitution.CheckState = CheckState.Checked, 1, 0))
                        .Add("icmobileno¥I¥C¥" & ctxtfamilymobile.Text)
                        ' The segment list is sent empty on delete, whereas save fills it from the
                        ' segment grid.
                        .Add("icsegmentfile¥I¥C¥")
                        .Add("icsavetocdsl¥I¥C¥" & IIf(chkSaveToCDSL.Checked = True, "Y", "N"))
                        ' A comma is always appended to the DP ID, so a blank combo still sends
                        ' ",".
                        .Add("icdpid¥I¥C¥" & ccboDPID.Text.ToString.Trim & ",")
                        .Add("icsavetonsdl¥I¥C¥" & IIf(chkSaveToNSDL.Checked = True, "Y", "N"))
                        .Add("inblockFamily¥I¥N¥" & IIf(chkblockfamily.Checked = True, 1, 0))
                        .Add("inomgeoctm¥I¥N¥" & IIf(chkomgeoctm.Checked = True, 1, 0))
                        .Add("icatlasid¥I¥C¥" & ctxtAtlasID.Text)
                        .Add("iccountryofdomicle¥I¥C¥" & leDomocile.Text)
                        .Add("inoptoutflag¥I¥N¥" & IIf(chkOPTOutflag.Checked = True, 1, 0))
                        .Add("icemailid¥I¥C¥" & ctxtEmailID.Text)
                        .Add("icfax¥I¥C¥" & ctxtFaxnumber.Text)
                        .Add("inactive¥I¥N¥" & IIf(chkActive.Checked = True, 1, 0))
                        .Add("icstatustype¥I¥C¥" & leStatusType.Text)
                        .Add("icbrokpaidacct¥I¥C¥" & ctxtBrokPaidAc.Text)
                        .Add("icfundepositacct¥I¥C¥" & ctxtFundDepositAc.Text)
                        .Add("icsharedepositacct¥I¥C¥" & ctxtSharedDepositAc.Text)
                        .Add("icmasterfranchise¥I¥C¥" & ctxtMasterFranchise.Text)
                        .Add("icgstno¥I¥C¥" & ctxtGSTno.Text)
                        .Add("icremarks¥I¥C¥" & ctxtRemark.Text)
                        .Add("idopeningdate¥I¥C¥" & dtOpeningDate.Text.ToString.Trim)
                        .Add("idclosedate¥I¥C¥" & dtClosingDate.Text.ToString.Trim())
                    End With
                    lcResult = LD_ExecProcedure("ZENSATRO.sp_ldfamily", loArrLst, gcUserId, gcUserPass, gcDataString(0), 1)
                    ' Any result that does not start with "99" is a failure. Here the user sees a
                    ' fixed message rather than the server's text, and the form is left unchanged.
                    If Not (lcResult.Substring(0, 2) = "99") Then
                        XtraMessageBox.Show("Family Master Details can not deleted from LD", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' After a successful delete the form is cleared and the navigator reloaded, so
                    ' it no longer points at the removed record. The grids and controls then
                    ' return to read-only browse mode.
                    Clearform()
                    FillDNFillDisplay()
                    moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                    moLdcommFunc.LD_EnableChange(Me, False)
                    Me.grVwfamily.OptionsBehavior.Editable = False
                    Me.grVwldsegmentinformation.OptionsBehavior.Editable = False
                    Me.DNFillDisplay.Enabled = True
                    mcUact = ""
                ElseIf lcAnswer = vbNo Then
                    mcUact = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    mcUact = ""
                ElseIf lcAnswer = vbCancel Then
                    mcUact = ""
                    moLdcommFunc.LD_EnableChange(Me, False)
                    For Each loToolbarItem As Object In Me.brMainMenu.Items
                        If loToolbarItem.name = "Save" Then
                            loToolbarItem.enabled = False
                        Else
                            loToolbarItem.enabled = True
                        End If
                    Next
                    FillDNFillDisplay()
                    Me.DNFillDisplay.Enabled = True

                End If
            End If

        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the current record into update mode. This handler must run before save for save to
    ''' send "U" instead of an empty action.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmEdit() Handles Me.frmEdit
        ' DESCRIPTION:   Edit Button 
        If Not Checkrole("LDFAMILYMASTEREDIT", Me.Text) Then
            Exit Sub
        End If
        Try
            If ctxtfamilycode.Text.Trim <> "" Then
                mcUact = "U"
                ' Only the layout's controls are unlocked. The firm and family code stay locked
                ' because together they identify the record being updated.
                moLdcommFunc.LD_EnableChange(LayoutControl1, True)
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
                Me.grVwfamily.OptionsBehavior.Editable = False
                Me.leldfirmname.Enabled = False
                Me.ctxtfamilycode.Enabled = False
                ' The navigator is disabled so the user cannot move to another record while
                ' editing.
                Me.DNFillDisplay.Enabled = False
                Me.ctxtfamilyname.Focus()
                ' Save becomes the only enabled toolbar item, so the edit ends only through save.
                For Each loToolbarItem As Object In Me.brMainMenu.Items
                    If loToolbarItem.name = "Save" Then
                        loToolbarItem.enabled = True
                    Else
                        loToolbarItem.enabled = False
                    End If
                Next
            Else
                XtraMessageBox.Show("Data does not Exists for Edit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try

    End Sub

    ''' <summary>
    ''' On confirmation, re-enables the main menu entries, drops this form's helper objects, then
    ''' closes the form.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmExit() Handles Me.frmExit
        ' DESCRIPTION: Exit Button
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldfamily.Enabled = True
            End With
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            Me.Close()
            SetWorkingSet()
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog in "LDFamily" mode and loads the chosen family.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmFind() Handles Me.frmFind
        ' DESCRIPTION:   Find Button
        Dim loCommonSearch As New frmCommonSearch
        Dim lcArray() As String
        Try
            pHelpon = "LDFamily"
            loCommonSearch.ShowDialog(Me)

            'Resetting this String since it is being used again to Searching Firm Code & Name
            pcLDFirmcode = ""

            If loCommonSearch.pcSearchRetString <> "" Then
                ' The returned string is split on "¥", and its second field is treated as the
                ' family code. A return without "¥" makes lcArray(1) throw, and CatchOperations
                ' handles that exception.
                lcArray = Split(loCommonSearch.pcSearchRetString, "¥")
                Me.DisplayRecords(lcArray(1).ToString.Trim, Nothing)
                ' The navigator is moved to the position reported by the dialog, so browsing
                ' continues from the record that was found.
                Me.DNFillDisplay.Position = loCommonSearch.pnNetPosition
            End If

        Catch Excep As Exception
            CatchOperations(Excep, Me)
        Finally
            ' The dialog is disposed in Finally, so it is released even when loading the record
            ' throws.
            loCommonSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Validates the form, flattens the segment grid, asks for confirmation and sends the record
    ''' with the current mcUact.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmSave() Handles Me.frmSave
        ' DESCRIPTION:   Save Button from Menu & ToolBar 
        Dim lcAnswer, lcResult, lcsegeinformation, lcsegement, lcinterestaccount As String
        Dim lnSegCount As Integer
        Dim loArrLst As ArrayList
        Try
            If ValidateOnSave() = False Then
                Exit Sub
            End If

            lcinterestaccount = ""
            lcsegeinformation = ""
            lcsegement = ""
            ' Each grid row becomes "exchange~activated~flag~agreement~closure~|". For example,
            ' exchange "X", activated "Y", flag "N" and two blank dates give "X~Y~N~ ~ ~|". The
            ' string is built before the prompt, so it is discarded if the user answers No or
            ' Cancel.
            If grVwldsegmentinformation.RowCount > 0 Then
                For lnSegCount = 0 To (grVwldsegmentinformation.RowCount) - 1
                    Dim lcaggreementdate As String = ""
                    Dim lcaggreementclose As String = ""
                    ' DBNull cells turn into "" and take the blank branch. A blank date is sent as
                    ' a single space so that its field between the "~" separators is never empty.
                    If ((grVwldsegmentinformation.GetRowCellValue(lnSegCount, "DAGREEMENTDATE").ToString.Trim = "")) Then
                        lcaggreementdate = " "
                    Else
                        ' Only the first 10 characters of the date text are kept, which drops any
                        ' time part. A non-blank value shorter than 10 characters makes Substring
                        ' throw.
                        lcaggreementdate = grVwldsegmentinformation.GetRowCellValue(lnSegCount, "DAGREEMENTDATE").ToString.Substring(0, 10)
                    End If

                    If ((grVwldsegmentinformation.GetRowCellValue(lnSegCount, "DCLOSUREDATE").ToString.Trim = "")) Then
                        lcaggreementclose = " "
                    Else
                        lcaggreementclose = grVwldsegmentinformation.GetRowCellValue(lnSegCount, "DCLOSUREDATE").ToString.Substring(0, 10)
                    End If
                    lcsegement = lcsegement & ((grVwldsegmentinformation.GetRowCellValue(lnSegCount, "CEXCHANGE").ToString() & "~" & grVwldsegmentinformation.GetRowCellValue(lnSegCount, "CSEGMENTACTIVATED").ToString.Trim & "~" & grVwldsegmentinformation.GetRowCellValue(lnSegCount, "CFLAG").ToString.Trim & "~" & lcaggreementdate & "~" & lcaggreementclose & "~") + "|")
                Next

            End If
            lcAnswer = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcAnswer = vbYes Then
                loArrLst = New ArrayList
                With loArrLst
                    .Add("Oresult¥O¥C¥")
                    .Add("icuact¥I¥C¥" & mcUact)
                    .Add("icfirmnumber¥I¥C¥" & leldfirmname.EditValue)
                    .Add("icfamilycode¥I¥C¥" & ctxtfamilycode.Text)
                    .Add("icfamilyname¥I¥C¥" & ctxtfamilyname.Text)
                    .Add("icfamilybranch¥I¥C¥" & lebranchcode.Text)
                    ' Blank address lines are sent as a single space. Other address lines are sent
                    ' trimmed.
                    .Add("icfamilyaddress1¥I¥C¥" & IIf(ctxtfamilyadd1.Text.Trim = "", " ", ctxtfamilyadd1.Text.Trim))
                    .Add("icfamilyaddress2¥I¥C¥" & IIf(ctxtfamilyadd2.Text.Trim = "", " ", ctxtfamilyadd2.Text.Trim))
                    .Add("icfamilyaddress3¥I¥C¥" & IIf(ctxtfamilyadd3.Text.Trim = "", " ", ctxtfamilyadd3.Text.Trim))
                    .Add("icfamilycity¥I¥C¥" & ctxtfamilycity.Text)
                    .Add("infamilypincode¥I¥N¥" & ntxtfamilypin.Text)
                    .Add("icfamilystate¥I¥C¥" & ctxtfamilystate.Text)
                    .Add("icfamilycountry¥I¥C¥" & ctxtfamilycountry.Text)
                    .Add("icinterestaccount¥I¥C¥" & ctxtfamilyinterestac.Text)
                    .Add("inapplychanges¥I¥N¥" & IIf(chkapplychanges.CheckState = CheckState.Checked, 1, 0))
                    .Add("icomgeoacronym¥I¥C¥" & ctxtfamilyomgeoacronym.Text)
                    .Add("ininstfamily¥I¥N¥" & IIf(chkinstitution.CheckState = CheckState.Checked, 1, 0))
                    .Add("icmobileno¥I¥C¥" & ctxtfamilymobile.Text)
                    .Add("icsegmentfile¥I¥C¥" & lcsegement)
                    .Add("icsavetocdsl¥I¥C¥" & IIf(chkSaveToCDSL.Checked = True, "Y", "N"))
                    .Add("icdpid¥I¥C¥" & ccboDPID.Text.ToString.Trim & ",")
                    .Add("icsavetonsdl¥I¥C¥" & IIf(chkSaveToNSDL.Checked = True, "Y", "N"))
                    .Add("inblockFamily¥I¥N¥" & IIf(chkblockfamily.Checked = True, 1, 0))
                    .Add("inomgeoctm¥I¥N¥" & IIf(chkomgeoctm.Checked = True, 1, 0))
                    .Add("icatlasid¥I¥C¥" & ctxtAtlasID.Text)
                    .Add("iccountryofdomicle¥I¥C¥" & leDomocile.Text)
                    .Add("inoptoutflag¥I¥N¥" & IIf(chkOPTOutflag.Checked = True, 1, 0))
                    .Add("icemailid¥I¥C¥" & ctxtEmailID.Text)
                    .Add("icfax¥I¥C¥" & ctxtFaxnumber.Text)
                    .Add("inactive¥I¥N¥" & IIf(chkActive.Checked = True, 1, 0))
                    .Add("icstatustype¥I¥C¥" & leStatusType.Text)
                    .Add("icbrokpaidacct¥I¥C¥" & ctxtBrokPaidAc.Text.Trim)
                    .Add("icfundepositacct¥I¥C¥" & ctxtFundDepositAc.Text.Trim)
                    .Add("icsharedepositacct¥I¥C¥" & ctxtSharedDepositAc.Text.Trim)
                    .Add("icmasterfranchise¥I¥C¥" & ctxtMasterFranchise.Text.Trim)
                    .Add("icgstno¥I¥C¥" & ctxtGSTno.Text)
                    .Add("icremarks¥I¥C¥" & ctxtRemark.Text.Trim)
                    .Add("idopeningdate¥I¥C¥" & dtOpeningDate.Text.ToString.Trim)
                    .Add("idclosedate¥I¥C¥" & dtClosingDate.Text.ToString.Trim)
                End With


                lcResult = LD_ExecProcedure("ZENSATRO.sp_ldfamily", loArrLst, gcUserId, gcUserPass, gcDataString(0), 1)
                ' On failure the server's own message is shown after its two-character prefix, and
                ' the form stays in edit mode so the user can correct it.
                If Not (lcResult.Substring(0, 2) = "99") Then
                    XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' Unlike delete, a successful save keeps the saved values on the form. It only
                ' reloads the navigator and locks the controls.
                FillDNFillDisplay()
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                Me.grVwfamily.OptionsBehavior.Editable = False
                Me.grVwldsegmentinformation.OptionsBehavior.Editable = False
                Me.DNFillDisplay.Enabled = True
                moLdcommFunc.LD_EnableChange(Me, False)
                mcUact = ""
            ElseIf lcAnswer = vbNo Then
                ' Answering No keeps editing enabled and keeps mcUact, so a later save sends the
                ' same action.
                moLdcommFunc.LD_EnableChange(Me, True)
            ElseIf lcAnswer = vbCancel Then
                mcUact = ""
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each loToolbarItem As Object In Me.brMainMenu.Items
                    If loToolbarItem.name = "Save" Then
                        loToolbarItem.enabled = False
                    Else
                        loToolbarItem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                Me.DNFillDisplay.Enabled = True
            End If
            ' Both depository check boxes are cleared after Yes succeeds, No or Cancel, but not
            ' after a failed save or an exception, because those leave the method earlier.
            chkSaveToCDSL.CheckState = CheckState.Unchecked
            chkSaveToNSDL.CheckState = CheckState.Unchecked

        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try
    End Sub

#End Region

#Region "Functions"

#Region "Validations"

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows its tooltip and returns False. As a
    ''' result the user sees only one problem at a time.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        ' DESCRIPTION:   This function will Check Validations ON SAVE
        If ValidateOnSave_Common(leldfirmname, "Select Firm To Save. ") = False Then
            Return False
        End If
        If ValidateOnSave_Common(ctxtfamilycode, "Family Code cannot be blank. ") = False Then
            Return False
        End If

        If ValidateOnSave_Common(lebranchcode, "Select Branch To Save. ") = False Then
            Return False
        End If

        If PinCodeValidation(ntxtfamilypin) = False Then
            Return False
        End If

        ' A DP ID is required only when saving to CDSL. The NSDL check box has no matching rule
        ' here.
        If chkSaveToCDSL.CheckState = CheckState.Checked And ccboDPID.Text.ToString.Trim = "" Then
            moccmToolTip.ShowToolTip(ccboDPID, "Please select CDSL DP ID", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            ccboDPID.Focus()
            Return False
        End If

        ' The email is trimmed before EmailCheck runs. A failure here shows the tooltip without an
        ' icon and does not move focus.
        If EmailCheck(ctxtEmailID.Text.Trim) = False Then
            moccmToolTip.ShowToolTip(ctxtEmailID, " Enter Proper Email Id. ", Nothing, ToolTipLocation.LeftBottom, True)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The control is late-bound, so any control with a Text property can be passed. Text made only
    ''' of spaces counts as empty.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        ' DESCRIPTION:   This function will Check Validations ON SAVE
        If pControl.Text.Trim.Equals(String.Empty) Then
            moccmToolTip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A blank pincode is accepted, which makes it optional. Otherwise only length is checked, and
    ''' spaces also count toward the length: "12345" fails, while "123456" and "1234567" pass. No
    ''' digit check is done here.
    ''' </summary>
    Public Function PinCodeValidation(ByVal poTxtPinCode As TextEdit) As Boolean
        If poTxtPinCode.Text.Length = 0 Then
            Return True
        End If

        If poTxtPinCode.Text.Length < 6 Then
            moccmToolTip.ShowToolTip(poTxtPinCode, "Pincode need to be atleast 6 digit.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            Return False
        End If

        Return True
    End Function

#End Region

#End Region

End Class
