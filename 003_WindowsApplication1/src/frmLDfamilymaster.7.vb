' Handles the toolbar events of the family master form: starting an edit, confirming or abandoning
' it, searching for a firm, and closing the form. New unlocks the non-key fields and leaves Find
' as the only enabled menu item, so the Find handler's Yes/No/Cancel prompt is the way out of that
' edit state. A Yes answer writes an audit-trail entry and returns the form to read-only browsing.
' Option Compare Text makes comparisons such as the menu-name match against cFind
' case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.Security.Cryptography.Xml
Imports TORVEDOR

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Released in the exit handler before Close, so no handler here may use it after the form
    ''' exits.
    ''' </summary>
    Private _objToolBar As LDToolBar
    Private _objldCommonfunctions As LDcommonFunctions
    ''' <summary>
    ''' Set to cAdd by New and cleared to empty in every Find branch.
    ''' </summary>
    Private cStatusflag As String
    ''' <summary>
    ''' Set to True only when the user confirms exit.
    ''' </summary>
    Private blnFamilyClose As Boolean

    ''' <summary>
    ''' Runs only for an authenticated user and a non-empty family code; any exception goes to
    ''' gb_Exceptionhandler.
    ''' </summary>
    Private Sub frmLDfamilymaster_btnFind_ItemClick() Handles Me.btnFind
        If IsAuthenticate("frmLDfamilymaster", Text) Then

            Try
                If ctxtfamilycode.Text.Trim() <> "" Then
                    Dim iAns As String
                    iAns = XtraMessageBox.Show("Are you sure you want to edit this record.", cTitle & Text, MessageBoxButtons.YesNoCancel)
                    ' Cleared before the list is built, so the "Status Flag" audit line is always
                    ' recorded as empty.
                    cStatusflag = ""
                    If iAns = vbYes Then
                        Dim dsAuditTrailDetails As New ArrayList
                        ' Captures the current value of every field as labelled text. Check boxes
                        ' are recorded as 1/0 or TRUE/FALSE.
                        With dsAuditTrailDetails
                            .Add("Before Update")
                            .Add("Status Flag: " & cStatusflag)
                            .Add("Firm: " & ((leldfirmname.EditValue)))
                            .Add("Family Code: " & ctxtfamilycode.Text)
                            .Add("Family Name: " & Trim(ctxtfamilyname.Text))
                            .Add("Branch Code: " & lebranchcode.Text)
                            .Add("Address1: " & ctxtfamilyadd1.Text)
                            .Add("Address2: " & ctxtfamilyadd2.Text)
                            .Add("Address3: " & ctxtfamilyadd3.Text)
                            .Add("City: " & ctxtfamilycity.Text)
                            .Add("PIN: " & ntxtfamilypin.Text)
                            .Add("State: " & ctxtfamilystate.Text)
                            .Add("Country: " & ctxtfamilycountry.Text)
                            .Add("Interest Account: " & ctxtfamilyinterestac.Text)
                            .Add("Apply Changes: " & IIf(chkapplychanges.CheckState = CheckState.Checked, 1, 0))
                            .Add("OM GEO Acronym: " & ctxtfamilyomgeoacronym.Text)
                            .Add("Institution: " & IIf(chkinstitution.CheckState = CheckState.Checked, 1, 0))
                            .Add("FamilyMobile: " & ctxtfamilymobile.Text)
                            .Add("OPTOUT: " & "")
                            .Add("SAVE TO RR CDSL: " & IIf(chkSaveToCDSL.Checked, "TRUE", "FALSE"))
                            .Add("DPID: " & ccboDPID.Text.ToString.Trim + " ")
                            .Add("SAVE TO RR NSDL: " & IIf(chkSaveToNSDL.Checked, "TRUE", "FALSE"))
                            .Add("BLOCK_FAMILY: " & IIf(chkblockfamily.Checked, 1, 0))
                            .Add("OMGEOCTM: " & IIf(chkomgeoctm.Checked, 1, 0))
                            .Add("ATLASID: " & ctxtAtlasID.Text)
                            .Add("DOMOCILE: " & leDomocile.Text)
                            .Add("OPT_OUT_FLAG: " & IIf(chkOPTOutflag.Checked, 1, 0))
                            .Add("EMAIL_ID: " & ctxtEmailID.Text)
                            .Add("FAXNUMBER: " & ctxtFaxnumber.Text)
                            .Add("ACTIVE: " & IIf(chkActive.Checked, 1, 0))
                            .Add("STATUS_TYP: " & leStatusType.Text)
                            .Add("BROK_PAID_AC: " & ctxtBrokPaidAc.Text)
                            .Add("FUND_DEPOSIT_AC: " & ctxtFundDepositAc.Text)
                            .Add("SHARED_DEPOSIT_AC: " & ctxtSharedDepositAc.Text)
                            .Add("MASTER_FRANCHISE: " & ctxtMasterFranchise.Text)
                            .Add("GSTNO: " & ctxtGSTno.Text)
                            .Add("REMARK: " & ctxtRemark.Text)
                            .Add("OPENING_DATE: " & dtOpeningDate.Text.ToString)
                            .Add("FAX:" & ctxtFaxnumber.Text.ToString)
                        End With
                        ' The audit call returns a status string. Its first two characters are a
                        ' code, and "00" means success.
                        Dim pcResult As String = gblnAuditTrailEntry(gcAuditLD_Family_TrailAdd, dsAuditTrailDetails, gnAuditTrailAddID, gconnection, cStoreProc(0), 1)
                        ' A result shorter than two characters makes Substring throw, and the
                        ' Catch below handles it.
                        If Not pcResult.Substring(0, 2) = "00" Then
                            Dim iA = XtraMessageBox.Show(cMsg00, cTitle & Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        ' On success, shows the text after the code. For example, "00" followed by
                        ' a message displays only that message.
                        Dim iB = XtraMessageBox.Show(pcResult.Substring(2), cTitle & Text, MessageBoxButtons.OK)
                        ' Returns the toolbar, navigator and grids to read-only browse mode.
                        cButtonCase()
                        Navigationbuttonproperty()
                        _objToolBar.LD_EnableDisableToolBar(brMainMenu, cFind)
                        _objldCommonfunctions.LD_EnableChange(Me, False)
                        grVwfamily.OptionsBehavior.Editable = False
                        grVwldsegmentinformation.OptionsBehavior.Editable = False
                        DNFillDisplay.Enabled = True
                        cStatusflag = ""
                    ElseIf iAns = vbNo Then
                        'set call set back function for controls.
                        cStatusflag = cAdd
                        _objldCommonfunctions.LD_EnableChange(Me, True)
                        cStatusflag = ""
                    ElseIf iAns = vbCancel Then
                        ' Cancel locks the controls but leaves every menu item enabled except
                        ' Find.
                        cStatusflag = ""
                        _objldCommonfunctions.LD_EnableChange(Me, False)
                        'set back call function for controls to enable and disable.
                        For Each mnu In brMainMenu.Items
                            If (mnu.Name = cFind) Then
                                mnu.Enabled = False
                            Else
                                mnu.Enabled = True
                            End If
                        Next
                        Navigationbuttonproperty()
                        DNFillDisplay.Enabled = True
                    End If
                End If
            Catch ex As Exception
                gb_Exceptionhandler(ex, Me)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Unauthenticated users leave immediately. A blank family code shows cMsg11 instead of
    ''' entering edit mode.
    ''' </summary>
    Private Sub frmLDfamilymaster_btnNew_ItemClick() Handles Me.btnNew
        If Not IsAuthenticate("frmLDfamilymaster", Text) Then
            Exit Sub
        End If

        Try
            If ctxtfamilycode.Text.Trim() <> "" Then
                cStatusflag = cAdd
                ' Enables only the layout's controls. The firm and family code fields are then
                ' locked so the record's key cannot change.
                _objldCommonfunctions.LD_EnableChange(LayoutControl1, True)
                _objToolBar.LD_EnableDisableToolBar(brMainMenu, cNew)
                grVwfamily.OptionsBehavior.Editable = False
                ' Segment rows stay editable while the family grid stays read-only.
                grVwldsegmentinformation.OptionsBehavior.Editable = True
                leldfirmname.Enabled = False
                ctxtfamilycode.Enabled = False
                ' Disabling the navigator keeps the user on the record being edited.
                DNFillDisplay.Enabled = False
                ctxtfamilyname.Focus()
                ' Leaves Find as the only enabled menu item during the edit.
                For Each mnu In brMainMenu.Items
                    If (mnu.Name = cFind) Then
                        mnu.Enabled = True
                    Else
                        mnu.Enabled = False
                    End If
                Next
            Else
                Dim ians = XtraMessageBox.Show(cMsg11, cTitle & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

        Catch ex As Exception
            gb_Exceptionhandler(ex, Me)
        End Try
    End Sub


#Region "Exit application"
    ''' <summary>
    ''' Closes only after the user answers Yes to cMsg10.
    ''' </summary>
    Private Sub frmLDfamilymaster_btnExit_ItemClick() Handles Me.btnExit
        Dim iExitAns As DialogResult
        iExitAns = XtraMessageBox.Show(cMsg10, cTitle & Text, MessageBoxButtons.YesNo)
        If iExitAns = DialogResult.Yes Then
            ' Set before Close, so the flag is already True while the form closes.
            blnFamilyClose = True
            ' Re-enables the main menu entries, including the one that opens this form.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldfamily.Enabled = True
            End With
            _objldCommonfunctions = Nothing
            _objToolBar = Nothing
            Close()
            ' Called after Close to finish MDI child cleanup.
            cMDIChildClose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the common search dialog in firm-name mode and applies the chosen row to the firm
    ''' lookup and the navigator.
    ''' </summary>
    Private Sub leldfirmname_ItemClick() Handles Me.btnSearch
        Dim frmFind_1 As New frmCommonSearch
        Dim dlgResult As DialogResult
        Try
            ' The search type is a global that is set before ShowDialog so the dialog opens in
            ' firm-name mode.
            gcSearchType = cFirmNameSearchType
            dlgResult = frmFind_1.ShowDialog(Me)
            gcSearchRetString = ""
            ' An empty return means nothing was chosen, and the form stays unchanged.
            If frmFind_1.pcSearchRetString <> "" Then
                ' Fields come back joined by "||". For "A||B", index 1 gives "B", which is passed
                ' as the sender of the value-changed handler. A string without "||" makes index 1
                ' throw, and the Catch handles it.
                Dim cSearchAns() As String = Split(frmFind_1.pcSearchRetString, "||")
                leldfirmname_ValueChanged(cSearchAns(1).ToString.Trim, Nothing)
                ' Moves the navigator to the position the dialog reports for the selected row.
                DNFillDisplay.Position = frmFind_1.pnNetPosition
            End If
        Catch ex As Exception
            gb_Exceptionhandler(ex, Me)
        Finally
            ' In Finally, the dialog is disposed even when parsing the result fails.
            frmFind_1.Dispose()
        End Try

    End Sub
#End Region

End Class
