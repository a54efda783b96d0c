' Option Compare Text makes every string comparison here ignore case, so "y", "in" or a lowercase
' PAN letter match "Y", "IN" and "P". The Validated handler below runs once the category lookup
' loses focus with a valid value. It first checks the firm PAN through gFrmClientMaster. It then
' enables, disables and fills this control's fields according to the category code. When the
' residence country is not "IN", it also checks the PAN's fourth character against the category
' and adjusts the KRA tab. All of this reads and writes controls on the shared master form and its
' child controls.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports CCMService.Common
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraCharts.Drawing
Imports clientlevel.Usr_Address
Imports DevExpress.XtraReports.Serialization
Imports ClientReport.USRCLIENTTYPE
Imports System.Configuration.ConfigurationManager
Imports CCMSentMail
Imports DevExpress.Office
Imports System.Security.Cryptography
Imports TORVEDOR
Imports DevExpress.UnitConversion
Imports DevExpress.CharacterMapping
Imports DevExpress.Office.History
Imports DevExpress.Pdf.Xmp
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Private Sub lelduccclientcategory_Validated(sender As Object, e As EventArgs) Handles lelduccclientcategory.Validated
        ' Starts empty and stays empty when the PAN has fewer than four characters or the non-IN
        ' branch is not taken, so it fails every letter check below.
        Dim lcpannoninddownerchk As String = String.Empty

        ' With no stored PAN number on the master form the handler does nothing: no validation, no
        ' field toggling.
        If gFrmClientMaster.cdslpanno = "" Then
        Else
            Try
                ' The PAN check runs before any field is touched, so a failure here leaves the
                ' form exactly as it was.
                If gFrmClientMaster.Checkpaninld(leldfirmname.EditValue) = False Then
                    XtraMessageBox.Show("Please enter valid ld Pan Number" & " - " & sender.ToString(), "Information")
                    Exit Sub
                End If
                ' The category code is compared as text, so a code such as "01" would match none
                ' of the branches and fall into the final Else.
                If lelduccclientcategory.Text = "1" Then
                    ctxtldnonindividualclientname.Enabled = False
                    ctxtldcontactpersonfornonindclient.Enabled = False
                    ctxtldindividualfirstname.Enabled = True
                    ctxtldindividualmiddlename.Enabled = True
                    ctxtldindividuallastname.Enabled = True
                    grVwldnristatus.OptionsBehavior.Editable = False
                    gFrmClientMaster.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                ElseIf lelduccclientcategory.Text = "2" Or lelduccclientcategory.Text = "8" Or lelduccclientcategory.Text = "18" Then
                    If gUserCategory = 3 Then
                        gFrmClientMaster.SetNRISetup("CDSL")
                    Else
                        gFrmClientMaster.SetNRISetup("CDSL")
                    End If
                    ' The NRI flag controls are only switched on when setting 16 is not "Y", "y"
                    ' included; otherwise they keep whatever enabled state they already had.
                    If gSettings(16) <> "Y" Then
                        chkldnriacflag.Enabled = True
                        grpldnriacflag.Enabled = True
                    End If
                    grpldnonindividualclientdetails.Enabled = True
                    gFrmClientMaster.loUsrCDSLDetails.ddpcdsldateofincorpn.Enabled = True
                    ' The date of incorporation is taken verbatim from the general-info date of
                    ' birth text, with no format conversion.
                    gFrmClientMaster.loUsrCDSLDetails.ddpcdsldateofincorpn.Text = gFrmClientMaster.loUsrGenInfo.ddpgendob.Text
                Else
                    chkldnriacflag.Enabled = False
                    grpldnriacflag.Enabled = False
                    gFrmClientMaster.SetNRISetup("CDSL")
                    ' The change handler is called directly here, so whatever it does runs first,
                    ' and the assignments that follow override any of the same fields it sets.
                    lelduccclientcategory_EditValueChanged(sender, e)
                    grpldnonindividualclientdetails.Enabled = True
                    ctxtldnonindividualclientname.Enabled = True
                    ' The address and contact fields below are copied from the general-info
                    ' correspondence fields and trimmed, overwriting anything typed here earlier.
                    ctxtldnonindividualclientname.Text = gFrmClientMaster.ctxtclientname.Text
                    ctxtldnonindividualcladd1.Text = gFrmClientMaster.loUsrGenInfo.ctxtGencorreline1.Text.ToString.Trim()
                    ctxtldnonindividualcladd2.Text = gFrmClientMaster.loUsrGenInfo.ctxtGencorreline2.Text.ToString.Trim()
                    ctxtldnonindividualcladd3.Text = gFrmClientMaster.loUsrGenInfo.ctxtGencorreline3.Text.ToString.Trim()
                    ctxtldnonindividualclcity.Text = gFrmClientMaster.loUsrGenInfo.ctxtGencorrecity.Text.ToString.Trim()
                    ' The state lookup needs both EditValue and Text copied so that its key and
                    ' its display agree.
                    leldnonindividualclstate.EditValue = gFrmClientMaster.loUsrGenInfo.leGencorrestate.EditValue
                    leldnonindividualclstate.Text = gFrmClientMaster.loUsrGenInfo.leGencorrestate.Text
                    ctxtldnonindividualclcountry.Text = gFrmClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text.ToString.Trim()
                    ctxtldnonindividualclpin.Text = gFrmClientMaster.loUsrGenInfo.ctxtGencorrepin.Text.ToString.Trim()
                    ctxtldnonindividualclfax.Text = gFrmClientMaster.loUsrGenInfo.ctxtGenfax.Text.ToString.Trim()
                    ctxtldnonindividualclemail.Text = gFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Text.ToString.Trim()
                    ctxtldnonindividualclemail.Properties.AccessibleDescription = gFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim
                    ctxtldnonindividualclmobile.Text = gFrmClientMaster.loUsrGenInfo.ctxtGenmobileno.Text.ToString.Trim()
                    ' The PAN comes from the general-info editor's AccessibleDescription, the same
                    ' source the NRI check reads, rather than from its visible Text.
                    ctxtldnonindividualclpangir.Text = gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim
                    ctxtldnonindividualcltelephone.Text = gFrmClientMaster.loUsrGenInfo.ctxtGenresidence.Text.ToString.Trim()
                    ctxtldcontactpersonfornonindclient.Enabled = True
                    ctxtldindividualfirstname.Enabled = False
                    ctxtldindividualmiddlename.Enabled = False
                    ctxtldindividuallastname.Enabled = False
                    gFrmClientMaster.loUsrCDSLDetails.ddpcdsldateofincorpn.Enabled = True
                    gFrmClientMaster.loUsrCDSLDetails.ddpcdsldateofincorpn.Text = gFrmClientMaster.loUsrGenInfo.ddpgendob.Text
                    gFrmClientMaster.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = True
                End If
                ' The CIN controls are only touched when the KRA entity already reads "CDSL".
                ' Category "4" enables and ticks them; any other category just unticks the box.
                ' The entity can be set to "CDSL" further down, which only affects this check on
                ' the next validation.
                If gFrmClientMaster.loUsrKRADetails.ctxtfhkraentity.Text.Trim = "CDSL" Then
                    If lelduccclientcategory.Text = "4" Then
                        chkldcorporatewitncin.Enabled = True
                        ctxtldcincode.Enabled = True
                        chkldcorporatewitncin.Checked = True
                    Else
                        chkldcorporatewitncin.Checked = False
                    End If

                End If
                ' Everything from here on runs only when the residence country is not "IN".
                If gFrmClientMaster.cdslresicountry <> "IN" Then
                    ' The PAN letter check is limited to user categories 1, 3, 5 and 7. The KRA
                    ' block after it runs for any user category.
                    If gUserCategory = 1 Or gUserCategory = 3 Or gUserCategory = 5 Or gUserCategory = 7 Then 'NRI
                        ' This reads the fourth character of the stored PAN (index 3). For "ABCDE"
                        ' it gives "D". A value shorter than four characters leaves it empty, so
                        ' the checks below reject it.
                        Dim lcgenpanvalue As String = DirectCast(gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription
                        If Len(lcgenpanvalue) > 3 Then lcpannoninddownerchk = lcgenpanvalue.Substring(3, 1)


                        ' Categories 1, 2 and 18 accept P, F or H as the fourth character, so
                        ' "ABCPE" passes and "ABCTE" is rejected. Categories not named in this
                        ' chain, such as "4", get no letter check at all.
                        If lelduccclientcategory.Text = "1" Or lelduccclientcategory.Text = "2" Or lelduccclientcategory.Text = "18" Then 'Individual
                            If lcpannoninddownerchk <> "P" And lcpannoninddownerchk <> "F" And lcpannoninddownerchk <> "H" Then
                                XtraMessageBox.Show("Please Enter Proper PAN.", "Information")
                                ' On rejection, user-defined data 5 and the PAN, both its text and
                                ' its AccessibleDescription, are cleared. Focus moves to the PAN
                                ' box on the general tab, and Exit Sub skips the KRA block below.
                                ' The later branches repeat the same steps.
                                gFrmClientMaster.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                                gFrmClientMaster.TabControl.SelectedTabPage = gFrmClientMaster.tabgeneralinfo
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                DirectCast(gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = ""
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        ElseIf lelduccclientcategory.Text = "8" Then 'partnership
                            ' Category "8" accepts only "F"; a PAN that suits categories "1", "2"
                            ' and "18" with "P" or "H" is rejected here.
                            If lcpannoninddownerchk <> "F" Then
                                XtraMessageBox.Show("Please Enter Proper PAN.", "Information")
                                gFrmClientMaster.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                                gFrmClientMaster.TabControl.SelectedTabPage = gFrmClientMaster.tabgeneralinfo
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                DirectCast(gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = ""
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If

                        ElseIf lelduccclientcategory.Text = "11" Then
                            ' Category "11" accepts only "H".
                            If lcpannoninddownerchk <> "H" Then
                                Dim resultroleacess1 As DialogResult = XtraMessageBox.Show("Please Enter Proper PAN.", "Information")
                                gFrmClientMaster.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                                gFrmClientMaster.TabControl.SelectedTabPage = gFrmClientMaster.tabgeneralinfo
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                DirectCast(gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = ""
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        ElseIf lelduccclientcategory.Text = "9" Then
                            ' Category "9" accepts only "T".
                            If lcpannoninddownerchk <> "T" Then
                                Dim resultroleacess2 As DialogResult = XtraMessageBox.Show("Please Enter Proper PAN.", "Information")
                                gFrmClientMaster.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                                gFrmClientMaster.TabControl.SelectedTabPage = gFrmClientMaster.tabgeneralinfo
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Text = ""
                                DirectCast(gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = ""
                                gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        End If

                    End If


                    ' The KRA adjustments are skipped entirely for institution clients, leaving
                    ' the KRA fields as they were.
                    If gFrmClientMaster.loUsrGenInfo.chkInstitutionClient.Checked = False Then
                        ' A category absent from this list, such as "4" or "9", enables the CIN
                        ' fields, sets the KRA entity to "CDSL" and opens the commencement group
                        ' and the director grid. A listed one, such as "1" or "8", takes the Else
                        ' branch and resets them.
                        If lelduccclientcategory.Text <> "1" And lelduccclientcategory.Text <> "2" And lelduccclientcategory.Text <> "2" And lelduccclientcategory.Text <> "18" And lelduccclientcategory.Text <> "38" And lelduccclientcategory.Text <> "11" And lelduccclientcategory.Text <> "12" And lelduccclientcategory.Text <> "13" And lelduccclientcategory.Text <> "18" And lelduccclientcategory.Text <> "66" And lelduccclientcategory.Text <> "5" And lelduccclientcategory.Text <> "23" And lelduccclientcategory.Text <> "36" And lelduccclientcategory.Text <> "8" And lelduccclientcategory.Text <> "24" And lelduccclientcategory.Text <> "25" And lelduccclientcategory.Text <> "26" Then
                            chkldcorporatewitncin.Enabled = True
                            ctxtldcincode.Enabled = True
                            If gFrmClientMaster.loUsrGenInfo.chkInstitutionClient.Checked = False Then gFrmClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "CDSL"
                            gFrmClientMaster.loUsrKRADetails.grpfhkracostatuscommendet.Enabled = True
                            gFrmClientMaster.loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = True
                        Else
                            chkldcorporatewitncin.Enabled = False
                            ctxtldcincode.Enabled = False
                            ' The reset writes "N/A" as the entity, blanks the registration,
                            ' place, status and commencement date, and locks the director grid.
                            ' The commencement group's enabled state is left unchanged.
                            gFrmClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "N/A"
                            gFrmClientMaster.loUsrKRADetails.ctxtfhkraregno.Text = ""
                            gFrmClientMaster.loUsrKRADetails.ctxtfhkraincorpoplace.Text = ""
                            gFrmClientMaster.loUsrKRADetails.lefhkracompanystatus.EditValue = ""
                            gFrmClientMaster.loUsrKRADetails.lefhkracompanystatus.Text = ""
                            gFrmClientMaster.loUsrKRADetails.ddpfhkracommencementdate.Text = ""
                            gFrmClientMaster.loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = False
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Exceptions are logged and shown to the user; any field changes made
                ' before the failure remain.
                Writeerrorlogtotextfile(ex, Nothing)
                ' Only the exception message is shown to the user; the full exception goes to the
                ' log file first.
                XtraMessageBox.Show(ex.Message, "Information")
            End Try
        End If
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

End Class
