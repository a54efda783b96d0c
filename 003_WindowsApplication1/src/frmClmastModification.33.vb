' Controls which client-detail sections of the modification form can be edited. Ticking internet
' trading, KRA coparcener or location change, unless reccnt vetoes it, swaps in a freshly built
' UsrOtherDetails2 on tbpageOtherdetails2 and re-enables the group of every ticked box. Unticking
' disables one group and hides the page once all five groups are disabled. Validating leoption
' either locks and opens sections of a loaded client, or swaps an upload area into the split
' container. One KeyPress handler filters director-grid typing by focused column, and Option
' Compare Text makes every = and <> string test here ignore case.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Helper supplying LD_EnableChange, which leoption validation applies to the form and to each
    ''' detail control when the option is BO.
    ''' </summary>
    Dim commonFunctions As LDcommonFunctions

    ''' <summary>
    ''' The checked path rebuilds the details control, while the unchecked path only toggles this
    ''' box's group. Setting Checked inside this handler raises CheckStateChanged again, so a vetoed
    ''' tick re-enters through the Else branch.
    ''' </summary>
    Private Sub chkInternetTrading_CheckStateChanged(sender As Object, e As EventArgs) Handles chkInternetTrading.CheckStateChanged
        If chkInternetTrading.Checked Then
            ' When reccnt for index 38 returns True the tick is undone and nothing is rebuilt; the
            ' reset re-runs this handler, which disables the group and recalculates page
            ' visibility.
            If reccnt(38) = True Then
                chkInternetTrading.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails2.PageVisible = True
                ' The old control is disposed and a new one is put on the page, so any reference
                ' to the previous instance is unusable afterwards and every group starts in the
                ' state a new UsrOtherDetails2 gives it.
                lousrOtherDetails2.Dispose()
                lousrOtherDetails2 = New UsrOtherDetails2
                lousrOtherDetails2.Dock = DockStyle.Fill
                tbpageOtherdetails2.Controls.Clear()
                tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                showOtherdetails()
                lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
                ' Because the control was rebuilt, the group of every ticked box, not only this
                ' one, must be enabled again; a group whose box is unticked keeps the new
                ' control's initial state.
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
            ' Only this box's group is disabled and nothing is rebuilt, so the other groups keep
            ' their current state.
            lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False
            ' The page stays visible while at least one of the five groups is enabled; And
            ' evaluates every operand. Example: with only location change still enabled, the test
            ' is False and the page remains shown.
            If lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the internet-trading handler for the KRA coparcener box, using reccnt index 37
    ''' and filling the new control through OtherDetails2 instead of showOtherdetails.
    ''' </summary>
    Private Sub chkkraCoparcener_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkkraCoparcener.CheckStateChanged

        If chkkraCoparcener.Checked Then
            If reccnt(37) = True Then
                chkkraCoparcener.Checked = False
                Exit Sub
            Else

                tbpageOtherdetails2.PageVisible = True
                lousrOtherDetails2.Dispose()
                lousrOtherDetails2 = New UsrOtherDetails2
                lousrOtherDetails2.Dock = DockStyle.Fill
                tbpageOtherdetails2.Controls.Clear()
                tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                OtherDetails2()
                lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True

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
            ' Unticking disables only the KRA additional-details group; the page is then hidden if
            ' no group remains enabled.
            lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False
            If lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validating never sets e.Cancel, so focus always leaves leoption; the handler only
    ''' reconfigures which parts of the form are editable or shown.
    ''' </summary>
    Private Sub leoption_Validating(ByVal sender As Object, e As CancelEventArgs) Handles leoption.Validating
        ' A non-blank clientcode takes the branch that adjusts editability of the loaded record; a
        ' blank one takes the branch that picks the upload area.
        If clientcode.ToString.Trim <> "" Then
            ' BO is tested on EditValue while the other options are tested on the displayed Text;
            ' under Option Compare Text a value of bo matches too.
            If leoption.EditValue = "BO" Then
                commonFunctions.LD_EnableChange(Me, True)
                ' The header editors are made read-only after the whole-form call, so they end
                ' read-only whatever that call set on them.
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
                ' Disabling leoption stops the option from being changed again once BO is applied
                ' to a client.
                leoption.Enabled = False
                ' Only controls whose exact runtime type is CheckEdit are visited, not subclasses;
                ' componant is an Object, so checked is resolved late-bound, and each box is
                ' assigned its own current Checked value.
                For Each componant In PanelControl2.Controls
                    If componant.GetType().FullName = "DevExpress.XtraEditors.CheckEdit" Then
                        If componant.checked = True Then
                            componant.checked = True
                        Else
                            componant.checked = False
                        End If
                    End If
                Next
                ' All twelve detail controls go through the form's EnableChange with False first
                ' and LD_EnableChange with True second, so the helper wins wherever both set the
                ' same property.
                EnableChange(lousrDpDetails, False)
                EnableChange(lousrClientDetails, False)
                EnableChange(lousraddressDetails, False)
                EnableChange(loUsrcontactDetails, False)
                EnableChange(lousrBankDetails, False)
                EnableChange(lousrproxyDetails, False)
                EnableChange(lousrsegmentdetails, False)
                EnableChange(lousrNomineeDetails, False)
                EnableChange(lousrOtherDetails, False)
                EnableChange(lousrcheckentry, False)
                EnableChange(lousruserdefined, False)
                EnableChange(lousrOtherDetails2, False)
                commonFunctions.LD_EnableChange(lousrDpDetails, True)
                commonFunctions.LD_EnableChange(lousrClientDetails, True)
                commonFunctions.LD_EnableChange(lousraddressDetails, True)
                commonFunctions.LD_EnableChange(loUsrcontactDetails, True)
                commonFunctions.LD_EnableChange(lousrBankDetails, True)
                commonFunctions.LD_EnableChange(lousrproxyDetails, True)
                commonFunctions.LD_EnableChange(lousrsegmentdetails, True)
                commonFunctions.LD_EnableChange(lousrNomineeDetails, True)
                commonFunctions.LD_EnableChange(lousrOtherDetails, True)
                commonFunctions.LD_EnableChange(lousrcheckentry, True)
                commonFunctions.LD_EnableChange(lousruserdefined, True)
                commonFunctions.LD_EnableChange(lousrOtherDetails2, True)


            ElseIf leoption.Text = "Client ID Update" Then

                ' For Client ID Update, Location Change and Adhar Update with a client loaded,
                ' only the five header editors are locked and everything else keeps its current
                ' state.
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True

            ElseIf leoption.Text = "PAN Update" Then

                ' PAN Update opens the form through EnableChange, then locks the header editors
                ' and makes the KRA director, bank, DP and check-entry grids read-only through
                ' their behaviour options.
                EnableChange(Me, True)
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
                lousrOtherDetails2.grvwkradirector.OptionsBehavior.ReadOnly = True
                lousrBankDetails.grvwldbankdetails.OptionsBehavior.ReadOnly = True
                lousrDpDetails.grVwdpdetails.OptionsBehavior.ReadOnly = True
                lousrcheckentry.grvwsslcheckentry.OptionsBehavior.ReadOnly = True

            ElseIf leoption.Text = "Location Change" Then
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True

            ElseIf leoption.Text = "Adhar Update" Then

                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True
            Else
                ' Any other option text gets the same whole-form enabling and header locking, plus
                ' the same CheckEdit pass as BO, but leoption stays enabled.
                EnableChange(Me, True)
                ctxtFormNumber.ReadOnly = True
                ctxtClientName.ReadOnly = True
                ctxtLdBackoffCode.ReadOnly = True
                ctxtPcrNumber.ReadOnly = True
                leactype.ReadOnly = True

                For Each componant In PanelControl2.Controls
                    If componant.GetType().FullName = "DevExpress.XtraEditors.CheckEdit" Then
                        If componant.checked = True Then
                            componant.checked = True
                        Else
                            componant.checked = False
                        End If
                    End If
                Next
            End If
        Else
            ' With no client code, only BO and Client ID Update change anything; other options
            ' leave the form as it is.
            If leoption.EditValue = "BO" Then
                ' The branch-upload panel replaces whatever occupies the second panel;
                ' Controls.Clear removes without disposing, so tabCtrlUploadDoc survives and can
                ' be swapped back in later.
                panelBranchUpload.Visible = True
                If SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    SplitContainerControl1.Panel2.Controls.Clear()
                End If
                panelBranchUpload.Dock = DockStyle.Fill
                SplitContainerControl1.Panel2.Controls.Add(panelBranchUpload)
                tabCtrlUploadDoc.Visible = False
            ElseIf leoption.Text = "Client ID Update" Then
                ' Client ID Update opens the form, locks the same four grids and header editors as
                ' PAN Update, then shows the document tab in place of the branch-upload panel.
                EnableChange(Me, True)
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
                ' showDocumentDetails runs only after tabCtrlUploadDoc has been placed on the
                ' panel.
                showDocumentDetails()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Location-change counterpart of the internet-trading handler, using reccnt index 39 and
    ''' showOtherdetails.
    ''' </summary>
    Private Sub chkLocationChange_CheckStateChanged(sender As Object, e As EventArgs) Handles chkLocationChange.CheckStateChanged
        If chkLocationChange.Checked Then
            If reccnt(39) = True Then
                chkLocationChange.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails2.PageVisible = True
                lousrOtherDetails2.Dispose()
                lousrOtherDetails2 = New UsrOtherDetails2
                lousrOtherDetails2.Dock = DockStyle.Fill
                tbpageOtherdetails2.Controls.Clear()
                tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                showOtherdetails()
                lousrOtherDetails2.layctrllocationchange.Enabled = True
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
            ' Unticking disables only the location-change group; the page is hidden once all five
            ' groups are disabled.
            lousrOtherDetails2.layctrllocationchange.Enabled = False
            If lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

#Region " To validate the Shareholder, only char can enter "

    ''' <summary>
    ''' One handler serves fourteen KRA director grid editors; sender is ignored and the field being
    ''' typed is identified by the grid's focused column.
    ''' </summary>
    Private Sub repotxtkraname_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles repotxtkraname.KeyPress, repotxtkraadd1.KeyPress, repotxtkraadd2.KeyPress, repotxtkraadd3.KeyPress, repotxtkrapin.KeyPress, repotxtkracity.KeyPress, repotxtkraotherstate.KeyPress, repotxtkradesignation.KeyPress, repotxtkramobileno.KeyPress, repotxtkraemailid.KeyPress, repotxtkranameasperpan.KeyPress, repotxtkrapan.KeyPress, repotxtkrauid.KeyPress, repotxtkraeid.KeyPress
        'FOR SECOND TAB OTHER DETAILSFIELDS
        Dim validChars As String = ""
        ' The focused column's editor name picks the allowed set; a name outside the chain below
        ' leaves validChars empty, so every key is accepted.
        Dim coldName1 As String = lousrOtherDetails2.grvwkradirector.FocusedColumn.ColumnEdit.Name

        ' Names allow letters, space, # and parentheses; addresses, city, other state and
        ' designation allow letters, space and / - ( ) . ,; pin, UID, mobile, PAN and EID allow
        ' letters and digits; email adds @ . and comma.
        If coldName1 = "repotxtkraname" Or coldName1 = "repotxtkranameasperpan" Then
            validChars = "QWERTYUIOPASDFGHJKLZXCVBNMqwertyuioplkjhgfdsazxcvbnm# ()"
        ElseIf coldName1 = "repotxtkraadd1" Or coldName1 = "repotxtkraadd2" Or coldName1 = "repotxtkraadd3" Then
            validChars = "QWERTYUIOPASDFGHJKLZXCVBNMqwertyuioplkjhgfdsazxcvbnmand/-(). ,"
        ElseIf coldName1 = "repotxtkracity" Or coldName1 = "repotxtkraotherstate" Or coldName1 = "repotxtkradesignation" Then
            validChars = "QWERTYUIOPASDFGHJKLZXCVBNMqwertyuioplkjhgfdsazxcvbnmand/-(). ,"
        ElseIf coldName1 = "repotxtkrapin" Then
            validChars = "0123456789QWERTYUIOPASDFGHJKLZXCVBNMqwertyuioplkjhgfdsazxcvbnmand"
        ElseIf coldName1 = "repotxtkrauid" Or coldName1 = "repotxtkramobileno" Or coldName1 = "repotxtkrapan" Or coldName1 = "repotxtkraeid" Then
            validChars = "0123456789QWERTYUIOPASDFGHJKLZXCVBNMqwertyuioplkjhgfdsazxcvbnm"
        ElseIf coldName1 = "repotxtkraemailid" Then
            validChars = "0123456789QWERTYUIOPASDFGHJKLZXCVBNMqwertyuioplkjhgfdsazxcvbnmand@.,"
        End If
        If validChars <> "" Then
            ' The key is upper-cased before the lookup, so for letters only the capitals in each
            ' set matter. Example: typing r in an address column becomes R, found at index 3, and
            ' is kept; typing 5 in a name column is not found and is rejected. Backspace and other
            ' control keys always pass.
            If validChars.IndexOf(UCase(e.KeyChar.ToString())) < 0 AndAlso Not Char.IsControl(e.KeyChar) Then
                Dim eResult As DialogResult = XtraMessageBox.Show("Please Enter only AlphaNumeric Characters  ", Me.Text)
                ' Replacing KeyChar with the null character keeps the rejected key out of the
                ' editor once the message is dismissed.
                e.KeyChar = ChrW(0)
            End If
        End If

    End Sub

#End Region

End Class
