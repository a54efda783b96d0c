' Re-derives, each time the customer sub-status lookup is validated, which CDSL fields, nominee
' groups, the BO names grid and the PMS layout group are enabled, editable or visible. It reads
' the customer status and sub-status lookups, the product code text and a client category read
' from the main form's loUsrLDDetails control. It writes to controls on this user control and on
' other controls reached through objMainForm. The checks run in a fixed order, and later steps
' overwrite grid editability set by earlier ones. Option Compare Text makes every = between
' strings in this file case-insensitive, so "continuing" matches "Continuing".
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Control Validating"

    ''' <summary>
    ''' Runs when focus leaves the sub-status lookup and only toggles control states. It never sets
    ''' e.Cancel, so the user can always move on whatever the combination of status, sub-status and
    ''' product. The final state depends on the status and sub-status lookups and on
    ''' ntxtcdslproduct, so those values should be loaded before this fires.
    ''' </summary>
    Private Sub lecdslcustsubstatus_Validating(sender As Object, e As CancelEventArgs) Handles lecdslcustsubstatus.Validating
        ' Any exception below, such as objMainForm or one of its child controls being Nothing,
        ' ends the whole update part-way through. Toggles already applied stay in place.
        Try
            ' When the main form's selected client code equals "" (in VB a Nothing string also
            ' compares equal to ""), the handler leaves every control as it is.
            If objMainForm.SelectedClientCode = "" Then
            Else
                ' A local alias for the same lookup as Me.lecdslcustsubstatus. The checks below
                ' read the sub-status both through this alias and directly, and both give the same
                ' text.
                Dim leCusSubStatus As LookUpEdit
                leCusSubStatus = Me.lecdslcustsubstatus



                ' Status is matched on its displayed, trimmed text here. The PMS check further
                ' down uses the lookup's EditValue key instead. In the Continuing case the
                ' clearing member group and its three fields are enabled, and nothing else in this
                ' step is touched.
                If Me.lecdslcuststatus.Text.Trim = "Continuing" Then
                    Me.grpcdslclearingmemberdetails.Enabled = True
                    Me.ntxtcdslclearingmembercorpid.Enabled = True
                    Me.ntxtcdslclearingmemberid.Enabled = True
                    Me.lecdslclearingmemberexchid.Enabled = True
                Else
                    ' And and Or in VB evaluate every operand, so the client category text on
                    ' loUsrLDDetails is always read. Rows 1 and 2 need "Site-Bank A/Cs.", "Closed
                    ' A/c" and one of two categories. Row 3 needs status and category both
                    ' "PRODUCT_12". Rows 4 and 5 ignore the category. For example, "Site-Bank
                    ' A/Cs." with "SUBSTATUS_B" enters this branch whatever the category.
                    If (Me.lecdslcuststatus.Text.Trim = "Site-Bank A/Cs." And leCusSubStatus.Text.Trim = "Closed A/c" And objMainForm.loUsrLDDetails.lelduccclientcategory.Text.Trim = "2nd Party Domestic") Or
                       (Me.lecdslcuststatus.Text.Trim = "Site-Bank A/Cs." And leCusSubStatus.Text.Trim = "Closed A/c" And objMainForm.loUsrLDDetails.lelduccclientcategory.Text.Trim = "2nd Party Non-Indian") Or
                       (Me.lecdslcuststatus.Text.Trim = "PRODUCT_12" And leCusSubStatus.Text.Trim = "SUBSTATUS_A" And objMainForm.loUsrLDDetails.lelduccclientcategory.Text.Trim = "PRODUCT_12") Or
                       (Me.lecdslcuststatus.Text.Trim = "Site-Bank A/Cs." And leCusSubStatus.Text.Trim = "SUBSTATUS_B") Or
                       (Trim(Me.lecdslcuststatus.Text) = "Site-Bank A/Cs." And Trim(leCusSubStatus.Text) = "SUBSTATUS_C") Then
                        ' This branch enables the firm name field on the main form's loUsrGenInfo
                        ' control and the BO names grid container. Nothing in this handler
                        ' disables either one again.
                        objMainForm.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = True
                        Me.grConcdslboasnames.Enabled = True
                        grvwcdslboasnames.OptionsBehavior.Editable = True
                        ' Called only in this branch, after the grid has been made editable, with
                        ' a fixed string argument.
                        objMainForm.setCDSLGrids("loUsrLDDetails.vb")
                    Else
                        ' For GBCPSNP and JBCPSNP (any letter case, after trimming) the three
                        ' clearing member fields keep whatever state they already had. Every other
                        ' product has them disabled. The enclosing group itself is not disabled
                        ' here.
                        If Me.ntxtcdslproduct.Text.Trim <> "GBCPSNP" And Me.ntxtcdslproduct.Text.Trim <> "JBCPSNP" Then
                            Me.ntxtcdslclearingmembercorpid.Enabled = False
                            Me.ntxtcdslclearingmemberid.Enabled = False
                            Me.lecdslclearingmemberexchid.Enabled = False
                        End If
                    End If
                End If

                ' The product list is PRODUCT_01 through PRODUCT_91 plus GBCPSNP and JBCPSNP,
                ' compared after trimming. Any editability set by the status branch above is
                ' replaced here. The identical list further down decides the final value again.
                If Me.ntxtcdslproduct.Text.Trim = "PRODUCT_01" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_02" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_03" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_04" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_05" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_06" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_07" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_08" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_09" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_10" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_11" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_12" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_13" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_14" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_15" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_16" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_17" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_18" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_19" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_20" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_21" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_22" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_23" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_24" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_25" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_26" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_27" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_28" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_29" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_30" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_31" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_32" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_33" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_34" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_35" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_36" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_37" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_38" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_39" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_40" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_41" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_42" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_43" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_44" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_45" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_46" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_47" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_48" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_49" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_50" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_51" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_52" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_53" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_54" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_55" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_56" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_57" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_58" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_59" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_60" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_61" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_62" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_63" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_64" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_65" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_66" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_67" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_68" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_69" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_70" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_71" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_72" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_73" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_74" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_75" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_76" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_77" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_78" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_79" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_80" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_81" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_82" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_83" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_84" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_85" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_86" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_87" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_88" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_89" Or
                   Me.ntxtcdslproduct.Text.Trim = "GBCPSNP" Or
                   Me.ntxtcdslproduct.Text.Trim = "JBCPSNP" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_90" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_91" Then
                    grvwcdslboasnames.OptionsBehavior.Editable = True
                Else
                    ' Both guardian address checkboxes are only ever enabled by this handler, and
                    ' only for products outside the list. They stay disabled or enabled from
                    ' earlier.
                    Me.chknmguardiancorreadd.Enabled = True
                    Me.chknmguardianpermeadd.Enabled = True
                    grvwcdslboasnames.OptionsBehavior.Editable = False
                End If

                ' Products 11, 12, 01 and 02 take priority over the sub-status. For them all six
                ' nominee and nominee guardian groups are disabled, whatever the sub-status is.
                If Me.ntxtcdslproduct.Text.Trim = "PRODUCT_11" Or Me.ntxtcdslproduct.Text.Trim = "PRODUCT_12" Or Me.ntxtcdslproduct.Text.Trim = "PRODUCT_01" Or Me.ntxtcdslproduct.Text.Trim = "PRODUCT_02" Then
                    Me.grpcdslnomineedetails.Enabled = False
                    Me.grpcdsl2ndNomineedet.Enabled = False
                    Me.grpcdsl3rdNomineedet.Enabled = False
                    Me.grpcdslnomineeguardian.Enabled = False
                    Me.grpcdsl2ndNmguardiandet.Enabled = False
                    Me.grpcdsl3rdNmguardiandet.Enabled = False
                Else
                    ' Untrimmed sub-status text is compared here, so only the exact display
                    ' strings (in any letter case) disable the six groups. For example, product
                    ' PRODUCT_05 with sub-status "Non-Usability" disables them.
                    If Me.lecdslcustsubstatus.Text = "Non-Allowability" Or Me.lecdslcustsubstatus.Text = "Non-Deployment" Or Me.lecdslcustsubstatus.Text = "Non-Usability" Then
                        Me.grpcdslnomineedetails.Enabled = False
                        Me.grpcdsl2ndNomineedet.Enabled = False
                        Me.grpcdsl3rdNomineedet.Enabled = False
                        Me.grpcdslnomineeguardian.Enabled = False
                        Me.grpcdsl2ndNmguardiandet.Enabled = False
                        Me.grpcdsl3rdNmguardiandet.Enabled = False
                    Else
                        ' Any other sub-status re-enables all six groups, so a group disabled by
                        ' an earlier validation is restored when the sub-status changes.
                        Me.grpcdslnomineedetails.Enabled = True
                        Me.grpcdsl2ndNomineedet.Enabled = True
                        Me.grpcdsl3rdNomineedet.Enabled = True
                        Me.grpcdslnomineeguardian.Enabled = True
                        Me.grpcdsl2ndNmguardiandet.Enabled = True
                        Me.grpcdsl3rdNmguardiandet.Enabled = True
                    End If
                End If
                ' Same product set as the earlier check. Because this runs last, its result is the
                ' editability the BO names grid ends with.
                If Me.ntxtcdslproduct.Text.Trim = "PRODUCT_01" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_02" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_03" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_04" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_05" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_06" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_07" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_08" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_09" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_10" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_11" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_12" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_13" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_14" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_15" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_16" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_17" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_18" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_19" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_20" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_21" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_22" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_23" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_24" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_25" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_26" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_27" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_28" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_29" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_30" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_31" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_32" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_33" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_34" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_35" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_36" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_37" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_38" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_39" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_40" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_41" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_42" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_43" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_44" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_45" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_46" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_47" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_48" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_49" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_50" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_51" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_52" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_53" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_54" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_55" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_56" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_57" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_58" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_59" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_60" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_61" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_62" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_63" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_64" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_65" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_66" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_67" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_68" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_69" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_70" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_71" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_72" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_73" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_74" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_75" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_76" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_77" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_78" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_79" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_80" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_81" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_82" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_83" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_84" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_85" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_86" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_87" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_88" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_89" Or
                   Me.ntxtcdslproduct.Text.Trim = "GBCPSNP" Or
                   Me.ntxtcdslproduct.Text.Trim = "JBCPSNP" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_90" Or
                   Me.ntxtcdslproduct.Text.Trim = "PRODUCT_91" Then
                    ' For listed products the grid container is also enabled, so the grid can be
                    ' edited even if the status branch did not enable it.
                    grConcdslboasnames.Enabled = True
                    grvwcdslboasnames.OptionsBehavior.Editable = True
                Else
                    ' For other products only editing is switched off. The container keeps
                    ' whatever Enabled state it already had.
                    grvwcdslboasnames.OptionsBehavior.Editable = False
                End If


                ' These four products force the allow-SMS box off, and nothing here turns it back
                ' on. The box is reached through the main form's loUsrCDSLDetails reference rather
                ' than through Me.
                If Me.ntxtcdslproduct.Text.Trim = "GBCPSNP" Or Me.ntxtcdslproduct.Text.Trim = "JBCPSNP" Or Me.ntxtcdslproduct.Text.Trim = "PRODUCT_90" Or Me.ntxtcdslproduct.Text.Trim = "PRODUCT_91" Then
                    objMainForm.loUsrCDSLDetails.chkcdslallwsms.Checked = False
                End If

                ' And binds tighter than Or, so this is five alternatives, each of status key AND
                ' sub-status set AND product set. Status is compared by EditValue key, and
                ' products by untrimmed Text. For example, status 24 with "SUBSTATUS_15" and
                ' "PRODUCT_94" shows the group. Status 21 with "PRODUCT_94" hides it, because that
                ' product belongs only to the key-24 row.
                If Me.lecdslcuststatus.EditValue = 21 And (Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_01" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_02" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_03" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_04" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_05" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_06" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_07" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_08") And (Me.ntxtcdslproduct.Text = "PRODUCT_92" Or Me.ntxtcdslproduct.Text = "PRODUCT_93" Or Me.ntxtcdslproduct.Text = "PRODUCT_11" Or Me.ntxtcdslproduct.Text = "PRODUCT_12") Or
                   Me.lecdslcuststatus.EditValue = 24 And (Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_09" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_10" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_11" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_12" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_13" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_14" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_15" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_16" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_17" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_18" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_19" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_20" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_21" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_22" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_23" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_24") And (Me.ntxtcdslproduct.Text = "PRODUCT_94" Or Me.ntxtcdslproduct.Text = "PRODUCT_95") Or
                   Me.lecdslcuststatus.EditValue = 25 And (Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_25" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_26" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_27" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_28" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_29") And (Me.ntxtcdslproduct.Text = "PRODUCT_01" Or Me.ntxtcdslproduct.Text = "PRODUCT_02" Or Me.ntxtcdslproduct.Text = "PRODUCT_54" Or Me.ntxtcdslproduct.Text = "PRODUCT_55") Or
                   Me.lecdslcuststatus.EditValue = 29 And (Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_30" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_31") And (Me.ntxtcdslproduct.Text = "PRODUCT_34" Or Me.ntxtcdslproduct.Text = "PRODUCT_35") Or
                   Me.lecdslcuststatus.EditValue = 30 And (Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_32" Or Me.lecdslcustsubstatus.EditValue = "SUBSTATUS_33") And (Me.ntxtcdslproduct.Text = "PRODUCT_09" Or Me.ntxtcdslproduct.Text = "PRODUCT_10") Then
                    ' The PMS layout group is shown only while one of the five combinations holds.
                    ' Each validation sets it explicitly, so it follows the current values.
                    Me.LayoutControlGrpPMS.Visibility = LayoutVisibility.Always
                Else
                    ' Any other combination, including an empty sub-status, hides the group at
                    ' every validation.
                    Me.LayoutControlGrpPMS.Visibility = LayoutVisibility.Never
                End If


                ' This only clears the local variable. The lookup control itself is left
                ' untouched.
                leCusSubStatus = Nothing
            End If
        Catch ex As Exception
            ' Failures are only logged, with Nothing as the second argument. The user gets no
            ' message, and validation is not cancelled.
            logErrorToDB(ex, Nothing)
        End Try
    End Sub

#End Region


End Class
