' Handles the change checkboxes, the stage option and keystroke filtering on the client
' modification form. The KRA coparcener and location change checkboxes rebuild the second
' other-details page around a new UsrOtherDetails2 control. They then re-enable the layout group
' of every ticked checkbox, and unticking hides the page once all five groups are disabled.
' Validating leoption sets what can be edited for each login type and chosen stage, and for branch
' logins it swaps Panel2 of the split container between the upload panel and the document tabs.
' Option Compare Text makes the = string tests below case-insensitive, so "punch" matches "Punch".
Option Compare Text
Imports System.ComponentModel
Imports CCMUpdate
Imports DevExpress.Utils.Menu
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.DXErrorProvider
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enters the first branch when the box is ticked and the Else branch when it is unticked,
    ''' including when the code below resets it.
    ''' </summary>
    Private Sub chkkraCoparcener_CheckStateChanged(sender As Object, e As EventArgs) Handles chkkraCoparcener.CheckStateChanged
        If chkkraCoparcener.Checked Then
            ' When checkdata(37) returns True the tick is undone; setting Checked to False raises
            ' this event again and runs the Else branch before Exit Sub.
            If checkdata(37) = True Then
                chkkraCoparcener.Checked = False
                Exit Sub
            End If
            tbpageOtherdetails2.PageVisible = True
            ' A new instance replaces any earlier one, so the old page controls are disposed and
            ' cleared first and only this control sits on the page; the checks that follow
            ' re-enable the group for each box that is still ticked, so earlier selections survive
            ' the rebuild.
            lousrOtherDetails2 = New UsrOtherDetails2
            lousrOtherDetails2.Dock = DockStyle.Fill
            DisposePageControls(tbpageOtherdetails2)
            tbpageOtherdetails2.Controls.Clear()
            tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
            showkradirectotdetails()
            lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
            If chkAdharUpdate.Checked Then
                lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
            End If
            If chkInternetTrading.Checked Then
                lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
            End If
            If chkCategoryChange.Checked Then
                lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
            End If
            If chkLocationChange.Checked Then
                lousrOtherDetails2.layctrllocationchange.Enabled = True
            End If
            If chkkraCoparcener.Checked Then
                lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
            End If
        Else
            ' Only this box's own group is disabled; the page stays visible while any of the five
            ' groups is still enabled, for example when only the Aadhaar group remains.
            lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False
            If lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when leoption loses focus; for non-branch logins each stage text gets its own editing
    ''' rules, while branch logins only handle "Punch" and "Verified At Branch" and leave the form
    ''' as it is for any other value.
    ''' </summary>
    Private Sub leoption_Validating(sender As Object, e As CancelEventArgs) Handles leoption.Validating
        Dim loControl As Object
        Dim lcCtlName As String
        If gLoginType.ToString.Trim <> "Branch" Then
            ' Punch opens the whole form for editing, then locks the five identifying fields and
            ' disables leoption so the stage cannot be changed afterwards.
            If leoption.EditValue = "Punch" Then
                moLdcommFunc.LD_EnableChange(Me, True)
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
                leoption.Enabled = False

                ' The loop variable is Object, so checked and enabled are late-bound; the type is
                ' matched by its exact full name, and ticked checkboxes stay usable while unticked
                ' ones are disabled.
                For Each loControl In PanelControl2.Controls
                    lcCtlName = loControl.GetType.FullName
                    If lcCtlName = "DevExpress.XtraEditors.CheckEdit" Then
                        If loControl.checked = True Then
                            loControl.enabled = True
                        Else
                            loControl.enabled = False
                        End If
                    End If
                Next
                ' Each detail control is first taken out of read-only mode and then enabled, so
                ' all tab pages become editable for punching.
                LD_ReadOnly(lousrDpDetails, False)
                LD_ReadOnly(lousrClientDetails, False)
                LD_ReadOnly(lousraddressDetails, False)
                LD_ReadOnly(loUsrcontactDetails, False)
                LD_ReadOnly(lousrBankDetails, False)
                LD_ReadOnly(lousrproxyDetails, False)
                LD_ReadOnly(lousrsegmentdetails, False)
                LD_ReadOnly(lousrNomineeDetails, False)
                LD_ReadOnly(lousrOtherDetails, False)
                LD_ReadOnly(lousrcheckentry, False)
                LD_ReadOnly(lousruserdefined, False)
                LD_ReadOnly(lousrOtherDetails2, False)
                moLdcommFunc.LD_EnableChange(lousrDpDetails, True)
                moLdcommFunc.LD_EnableChange(lousrClientDetails, True)
                moLdcommFunc.LD_EnableChange(lousraddressDetails, True)
                moLdcommFunc.LD_EnableChange(loUsrcontactDetails, True)
                moLdcommFunc.LD_EnableChange(lousrBankDetails, True)
                moLdcommFunc.LD_EnableChange(lousrproxyDetails, True)
                moLdcommFunc.LD_EnableChange(lousrsegmentdetails, True)
                moLdcommFunc.LD_EnableChange(lousrNomineeDetails, True)
                moLdcommFunc.LD_EnableChange(lousrOtherDetails, True)
                moLdcommFunc.LD_EnableChange(lousrcheckentry, True)
                moLdcommFunc.LD_EnableChange(lousruserdefined, True)
                moLdcommFunc.LD_EnableChange(lousrOtherDetails2, True)

            ElseIf leoption.Text = "Rejection At H.O." Then
                ' The rejection, update and discard stages only lock the five identifying fields
                ' and leave every other control in its current state.
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
            ElseIf leoption.Text = "Verified At H.O." Then
                ' The whole form is made read-only, and the four grid views are also set read-only
                ' through their own OptionsBehavior so their cells cannot be edited.
                LD_ReadOnly(Me, True)
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
                lousrOtherDetails2.grvwkradirector.OptionsBehavior.ReadOnly = True
                lousrBankDetails.grvwldbankdetails.OptionsBehavior.ReadOnly = True
                lousrDpDetails.grVwdpdetails.OptionsBehavior.ReadOnly = True
                lousrcheckentry.grvwsslcheckentry.OptionsBehavior.ReadOnly = True

            ElseIf leoption.Text = "Update In LD" Then
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
            ElseIf leoption.Text = "Discard At H.O." Then
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
            Else
                ' Any other stage text makes the form read-only, but the loop below keeps the
                ' ticked change checkboxes enabled and disables the unticked ones.
                LD_ReadOnly(Me, True)
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
                For Each loControl In PanelControl2.Controls
                    lcCtlName = loControl.GetType.FullName
                    If lcCtlName = "DevExpress.XtraEditors.CheckEdit" Then
                        If loControl.checked = True Then
                            loControl.enabled = True
                        Else
                            loControl.enabled = False
                        End If
                    End If
                Next
            End If
        Else
            ' For branch logins Punch hosts the upload panel in Panel2; clearing Panel2 first
            ' leaves only one control filling it and hides the document tabs.
            If leoption.EditValue = "Punch" Then
                panelBranchUpload.Visible = True
                If SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    SplitContainerControl1.Panel2.Controls.Clear()
                End If
                panelBranchUpload.Dock = DockStyle.Fill
                SplitContainerControl1.Panel2.Controls.Add(panelBranchUpload)
                tabCtrlUploadDoc.Visible = False
            ElseIf leoption.Text = "Verified At Branch" Then
                ' Verified At Branch locks the form and grids like the head office verification
                ' stage, then places the document tabs in Panel2.
                LD_ReadOnly(Me, True)
                lousrOtherDetails2.grvwkradirector.OptionsBehavior.ReadOnly = True
                lousrBankDetails.grvwldbankdetails.OptionsBehavior.ReadOnly = True
                lousrDpDetails.grVwdpdetails.OptionsBehavior.ReadOnly = True
                lousrcheckentry.grvwsslcheckentry.OptionsBehavior.ReadOnly = True

                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
                tabCtrlUploadDoc.Visible = True
                If SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    SplitContainerControl1.Panel2.Controls.Clear()
                End If
                tabCtrlUploadDoc.Dock = DockStyle.Fill
                SplitContainerControl1.Panel2.Controls.Add(tabCtrlUploadDoc)
                panelBranchUpload.Visible = False
                ' Runs after the document tabs have been docked into Panel2, with the upload panel
                ' hidden.
                LoadDocumentImages()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the coparcener handler, but it uses checkdata(39) and fills the page through
    ''' showOtherdetails, with the location change group as this box's own group.
    ''' </summary>
    Private Sub chkLocationChange_CheckStateChanged(sender As Object, e As EventArgs) Handles chkLocationChange.CheckStateChanged
        If chkLocationChange.Checked Then
            ' A True result undoes the tick; the reset re-raises this event, and the Else branch
            ' disables the location group before Exit Sub.
            If checkdata(39) = True Then
                chkLocationChange.Checked = False
                Exit Sub
            End If
            tbpageOtherdetails2.PageVisible = True
            lousrOtherDetails2 = New UsrOtherDetails2
            lousrOtherDetails2.Dock = DockStyle.Fill
            DisposePageControls(tbpageOtherdetails2)
            tbpageOtherdetails2.Controls.Clear()
            tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
            showOtherdetails()
            lousrOtherDetails2.layctrllocationchange.Enabled = True
            If chkAdharUpdate.Checked Then
                lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
            End If
            If chkInternetTrading.Checked Then
                lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
            End If
            If chkCategoryChange.Checked Then
                lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
            End If
            If chkLocationChange.Checked Then
                lousrOtherDetails2.layctrllocationchange.Enabled = True
            End If
            If chkkraCoparcener.Checked Then
                lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
            End If
        Else
            ' Disabling this group hides the page only when the category, Aadhaar, internet
            ' trading, KRA and location groups are all disabled.
            lousrOtherDetails2.layctrllocationchange.Enabled = False
            If lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' One handler serves all fourteen KRA director grid editors; it picks the character list from
    ''' the focused column's editor name, not from sender.
    ''' </summary>
    Private Sub repotxtkraname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles repotxtkraname.KeyPress, _
                                                                                        repotxtkraadd1.KeyPress, _
                                                                                        repotxtkraadd2.KeyPress, _
                                                                                        repotxtkraadd3.KeyPress, _
                                                                                        repotxtkrapin.KeyPress, _
                                                                                        repotxtkracity.KeyPress, _
                                                                                        repotxtkraotherstate.KeyPress, _
                                                                                        repotxtkradesignation.KeyPress, _
                                                                                        repotxtkramobileno.KeyPress, _
                                                                                        repotxtkraemailid.KeyPress, _
                                                                                        repotxtkranameasperpan.KeyPress, _
                                                                                        repotxtkrapan.KeyPress, _
                                                                                        repotxtkrauid.KeyPress, _
                                                                                        repotxtkraeid.KeyPress
        Dim lcInvalidChar As String = ""
        ' Focused column names that match no case leave lcInvalidChar empty, so keys typed there
        ' are not filtered.
        Select Case lousrOtherDetails2.grvwkradirector.FocusedColumn.ColumnEdit.Name
            ' Names may contain letters, digits and full stops; the comma and symbols such as @
            ' and # are rejected.
            Case "repotxtkraname", "repotxtkranameasperpan"
                lcInvalidChar = "!@#$%^*+~`<>?:;{}[],"
            Case "repotxtkraadd1", "repotxtkraadd2", "repotxtkraadd3"
                lcInvalidChar = "!@#$%^*+~`<>?:;{}[]"
            ' City, other state and designation also reject digits, the full stop and the
            ' apostrophe, so only letters and a few punctuation marks get through.
            Case "repotxtkracity", "repotxtkraotherstate", "repotxtkradesignation"
                lcInvalidChar = "!@#$%^*+~`.<>?':;{}[]1234567890"
            ' PAN rejects almost all punctuation, including "-", "=" and the double quote written
            ' as "" in the literal, leaving letters and digits.
            Case "repotxtkrapan"
                lcInvalidChar = "!@#$%^&*()|\/+~`<>?':;{}[],.""=-"
            ' Because the typed key is upper-cased before the lookup, the A–Z letters in this list
            ' also block lowercase letters; typing "a" in the PIN column becomes "A", is found and
            ' is rejected.
            Case "repotxtkrapin", "repotxtkramobileno", "repotxtkrauid", "repotxtkraeid"
                lcInvalidChar = "=-!@#$%^&*()+\~`.<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
            ' Email leaves "@", the full stop, "_" and "-" allowed, so a normal address can still
            ' be typed.
            Case "repotxtkraemailid"
                lcInvalidChar = "!#$%^&*()+~`<>?':;,{}[]""|=/\"
        End Select
        If lcInvalidChar <> "" Then
            ' IndexOf is a method call, so Option Compare Text does not make it case-insensitive;
            ' UCase gives that effect. Control keys such as backspace are in none of the lists and
            ' pass through.
            If lcInvalidChar.IndexOf(UCase(e.KeyChar.ToString)) >= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Character", Me.Text)
                ' Setting KeyChar to Nothing gives Chr(0), which drops the keystroke after the
                ' message has been shown.
                e.KeyChar = Nothing
                Exit Sub
            End If
        End If
    End Sub
End Class
