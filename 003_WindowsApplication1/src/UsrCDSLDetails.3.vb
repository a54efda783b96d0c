' When the CDSL customer status editor loses focus, this handler reruns the status-change logic,
' resets the repository lookup, and then branches on the status text. Each branch sets whether the
' names grid is editable, may reset the sub-status, may clear the minor flag on the general info
' tab, and checks the fourth character of the client ID stored in the general info control against
' the CDSL product. A failed check shows a message, switches the owning form to the general info
' tab, clears the ID and focuses it. Option Compare Text makes every = and <> string test here
' ignore case, so "active" matches "Active".
Option Compare Text
#Region "****Namespace****"
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Xpo.DB.Helpers
Imports System.Security.Cryptography
#End Region

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl


#Region "ClientMaster Validation"


#Region " Declaration "
#End Region


#Region "CDSL Control Events"


    Private Sub lecdslcuststatus_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslcuststatus.Leave

        ' Holds the single character taken from the stored client ID. It stays empty on every path
        ' that does not reach a Substring call.
        Dim lgenpan As String = ""
        ' An empty menu mode leaves before the change handler runs or the lookup is reset, so
        ' nothing on the control changes.
        If lfrmclientmaster.cstrmenumode = "" Then
            Return
        End If

        Dim id As String = ""

        ' Passes the editor's EditValue as the sender argument, so the status-change logic runs on
        ' every leave, whether or not the value changed.
        lecdslcuststatus_EditValueChanged(lecdslcuststatus.EditValue, e)

        'Assign Repositorylookupedit
        lfrmclientmaster.SetRepoGridLookupEdit("LookupSource", "", "LookupColumn", "")

        ' Only the code from here on is guarded. An exception in the handler call or the lookup
        ' reset above is not caught by this Try.
        Try

            ' Only these two products unlock the names grid for an Active status. Any other Active
            ' product leaves editability as it already was.
            If lecdslcuststatus.Text = "Active" And (ntxtcdslproduct.Text.Trim = "ASSOCIATE MEMBER" Or ntxtcdslproduct.Text.Trim = "DEPOSITORY PARTICIPANT") Then
                grvwcdslboasnames.OptionsBehavior.Editable = True
            End If

            ' Active sets the sub-status value to "Normal" and its displayed text to "Active".
            If lecdslcuststatus.Text = "Active" Then
                lecdslcustsubstatus.EditValue = "Normal"
                lecdslcustsubstatus.Text = "Active"
            ElseIf lecdslcuststatus.Text.Trim = "Deceased" Or lecdslcuststatus.Text.Trim = "TRADING MEMBER" Or lecdslcuststatus.Text.Trim = "Under Process" Then
                grvwcdslboasnames.OptionsBehavior.Editable = True

                lfrmclientmaster.setCDSLGrids("")

                'ReSetGenFlag
                If lfrmclientmaster.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                    ' Unchecking the minor flag and disabling the guardian group go together, so
                    ' guardian fields stay locked while the flag is off.
                    lfrmclientmaster.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked

                    grpcdslguardiandetails.Enabled = False
                End If

                ' The ID checks run only when striuserid is 2 and the form mode is not "D".
                ' Otherwise this branch ends after the grids are reset.
                If striuserid = 2 Then
                    If lfrmclientmaster.cstrformmode <> "D" Then


                        ' Substring(3, 1) reads the fourth character, so "XYZH123456" gives "H". A
                        ' value shorter than four characters sends the user back to the basic
                        ' details first.
                        If lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Length < 4 Then
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("You Not Selected Client Id Then Confirm  & Save Basic Info ", "Information")
                            lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                            lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()
                            Exit Sub
                        End If
                        lgenpan = lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)

                        ' Each product group accepts a fixed set of fourth characters. For
                        ' example, the ID "ABCH123456" gives "H", which passes for DEPOSITORY
                        ' PARTICIPANT and TRADING MEMBER.
                        If ntxtcdslproduct.Text.Trim = "DEPOSITORY PARTICIPANT" Or ntxtcdslproduct.Text.Trim = "TRADING MEMBER" Then
                            If lgenpan <> "H" Then
                                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("This ID Must be HUF in CDSL. Kindly Change Basic Info Also ", "")

                                lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Return
                            End If

                        ElseIf ntxtcdslproduct.Text.Trim = "ASSOCIATE MEMBER" Or ntxtcdslproduct.Text.Trim = "SELF CERTIFIED SYNDICATE" Then
                            ' Because the tests are joined with And, the ID is rejected only when
                            ' the character is none of B, L or F. For example, "ABCL123456"
                            ' passes.
                            If lgenpan <> "B" And lgenpan <> "L" And lgenpan <> "F" Then

                                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("This ID Must be BOI or BODY or FIRM in CDSL. Kindly Change Basic Info Also ", "")
                                lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()

                                Return


                            End If

                        ElseIf ntxtcdslproduct.Text.Trim = "TRUST" Or ntxtcdslproduct.Text.Trim = "FOREIGN INSTI INVESTOR" Then
                            ' TRUST and FOREIGN INSTI INVESTOR accept only "F".
                            If lgenpan <> "F" Then
                                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("This ID Must be TRUST in CDSL. Kindly Change Basic Info Also ", "")
                                lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Return
                            End If
                        End If

                        ' This prefix test runs after the product test, whatever the product. With
                        ' prefix MR and product TRUST, "F" passes the check above but fails here,
                        ' because this check wants "I".
                        If lfrmclientmaster.loUsrGenInfo.leGenprefix.Text = "MR" Then
                            If lgenpan <> "I" Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("This ID must be INDIVIDUAL in CDSL. Kindly Change Basic Info Also ", "")
                                lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Return
                            End If
                        End If
                    End If
                End If

            ElseIf lecdslcuststatus.Text.Trim = "Pending" Then
                ' In menu mode "E", a sub-status that is not blank is replaced with "Created Sub
                ' Status" and value "1". A blank sub-status stays blank.
                If lfrmclientmaster.cstrmenumode = "E" Then
                    If lecdslcustsubstatus.Text.Trim <> "" Then
                        lecdslcustsubstatus.Text = "Created Sub Status"
                        lecdslcustsubstatus.EditValue = "1"
                    End If

                End If

                ' These four products unlock the names grid and reset the CDSL grids. Every other
                ' Pending product locks the grid.
                If ntxtcdslproduct.Text.Trim = "DEPOSITORY PARTICIPANT" Or ntxtcdslproduct.Text.Trim = "TRADING MEMBER" Or ntxtcdslproduct.Text.Trim = "ASSOCIATE MEMBER" Or ntxtcdslproduct.Text.Trim = "SELF CERTIFIED SYNDICATE" Then
                    grvwcdslboasnames.OptionsBehavior.Editable = True
                    lfrmclientmaster.setCDSLGrids("")
                Else

                    grvwcdslboasnames.OptionsBehavior.Editable = False
                End If

                ' Three of these comparisons use the untrimmed text, so they match only when the
                ' text has no surrounding spaces.
                If ntxtcdslproduct.Text = "ASSOCIATE A C U T" Or ntxtcdslproduct.Text.Trim = "NBFC" Or ntxtcdslproduct.Text = "DEPOSITORY PARTICIPANT" Or ntxtcdslproduct.Text.Trim = "TRADING MEMBER" Or ntxtcdslproduct.Text = "TRUST" Or ntxtcdslproduct.Text.Trim = "FOREIGN INSTI INVESTOR" Then
                    If lfrmclientmaster.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                        lfrmclientmaster.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked

                        grpcdslguardiandetails.Enabled = False
                    End If
                End If

                If lfrmclientmaster.cstrformmode <> "D" Then
                    ' Pending requires exactly ten characters, which is stricter than the
                    ' fewer-than-four test in the branch above. A nine-character ID is sent back
                    ' here but passes there.
                    If lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Length <> 10 Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("You Not Selected Client Id Then Confirm  & Save Basic Info ", "Information")
                        lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                        lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()
                        Exit Sub
                    Else
                        ' The length check above ensures that index 3 exists. Unlike the branch
                        ' above, only two product groups are checked here, and there is no prefix
                        ' test.
                        lgenpan = lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
                        If ntxtcdslproduct.Text.Trim = "DEPOSITORY PARTICIPANT" Or ntxtcdslproduct.Text.Trim = "TRADING MEMBER" Then
                            If lgenpan <> "H" Then

                                DevExpress.XtraEditors.XtraMessageBox.Show("This ID Must be HUF in CDSL. Kindly Change Client Id Also ", "")
                                ' A failure on the Pending path also clears
                                ' ntxtcdsluserdifineddata5 before the client ID is cleared.
                                ntxtcdsluserdifineddata5.Text = ""
                                lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Return
                            End If

                        ElseIf ntxtcdslproduct.Text.Trim = "ASSOCIATE MEMBER" Or ntxtcdslproduct.Text.Trim = "SELF CERTIFIED SYNDICATE" Then
                            ' Accepts the same three letters as the matching check in the branch
                            ' above.
                            If lgenpan <> "B" And lgenpan <> "L" And lgenpan <> "F" Then

                                DevExpress.XtraEditors.XtraMessageBox.Show("This ID Must be either BODY/BOI/FIRM or AOP in CDSL. Kindly Change Client Id Also ", "")
                                ntxtcdsluserdifineddata5.Text = ""
                                lfrmclientmaster.TabControl.SelectedTabPage = lfrmclientmaster.tabgeneralinfo
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                                lfrmclientmaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Return
                            End If
                        End If

                    End If
                End If

            ElseIf lecdslcuststatus.Text.Trim = "Handling Error - Rejected" Then
                ' When setting 16 is "N", the change handler runs again, this time with the
                ' control as sender, and the lookup is reset with a filter. Any other setting
                ' enables the sub-status editor for a manual choice. Either way the grid is
                ' locked.
                If gobjsettings(16) = "N" Then
                    lecdslcuststatus_EditValueChanged(sender, e)
                    lfrmclientmaster.SetRepoGridLookupEdit("LookupSource", "LookupFilter", "LookupColumn", "")
                Else
                    lecdslcustsubstatus.Enabled = True
                End If
                grvwcdslboasnames.OptionsBehavior.Editable = False
            Else
                ' Any other status locks the names grid. Unlike the branches above, a checked
                ' minor flag here enables the guardian group instead of clearing it.
                grvwcdslboasnames.OptionsBehavior.Editable = False

                'ReSetGenFlag
                If lfrmclientmaster.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                    grpcdslguardiandetails.Enabled = True
                End If


            End If
        Catch ex As Exception
            ' Any exception inside the Try goes to Catchex and ends the handler. Control changes
            ' made before the failure stay in place.
            Catchex(ex, Nothing)
            Exit Sub
        End Try
    End Sub

#End Region


#End Region
End Class
