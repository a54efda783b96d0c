' Switches the client master form into edit mode for a chosen account type. It attaches, shows or
' hides the LD, CDSL and NSDL detail pages and sets which fields on each page the user may change.
' EnableDisableTab reads flags held outside the method (one save flag per depository, client
' category, multi-firm, Arc-CDSL and claim flags, and company info index 16) together with the
' user controls the form keeps in fields. All of this goes through one If chain on mnActype and
' then through shared steps that run for every mode. The handled mnActype values behave like sums
' of 1 (LD page), 2 (CDSL page) and 4 (NSDL page), so 5 shows LD and NSDL. Option Compare Text
' makes every string comparison here ignore case, so "corporate" matches "Corporate" and "n" stops
' an edit just like "N".
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports CCMService.Common.Additional_Functions
Imports CCMService.Common.BusinessMapping
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Puts the form into edit mode for mnActype. For the seven handled values, the pages shown are
    ''' the sum parts: 6 = 2 + 4 shows CDSL and NSDL and detaches the LD control. Any other value
    ''' matches no branch, so no depository page changes, but the shared steps after the chain still
    ''' run (NRI setup, multi-firm page, PAN, address lengths). A save flag of "N" for any
    ''' depository in the chosen set makes the method stop with a message before anything in that
    ''' branch changes.
    ''' </summary>
    Public Sub EnableDisableTab(mnActype As Integer)
        Dim objComFunc As New LDcommonFunctions
        Dim objValidate As New clsValidate
        ' These steps run before the Try, so an exception here does not reach
        ' CustomExceptionHandler. They also run even when a save flag later refuses the edit, so
        ' the dummy group and common branch box end up enabled and the confirm button disabled on
        ' every call.
        loUsrGenInfo.grConDummy.Enabled = True
        ' For Corporate clients, the multi-firm bank and DP panels are enabled whatever mnActype
        ' is. The multi-firm page itself is attached further down, and only for modes that include
        ' LD with gstrMultiFirmFlag "Y".
        If gstrClientCategory = "Corporate" Then
            loUsrMultiFirm.pnlMFBankDet.Enabled = True
            loUsrMultiFirm.pnlMFDPDet.Enabled = True
        End If
        loUsrGenInfo.ctxtGenCommonBranch.Enabled = True
        loUsrGenInfo.Btnconfirmdummyrecord.Enabled = False
        ' The NRI account checkbox is disabled unless company info index 16 equals "2"; when it
        ' equals "2", the box keeps its earlier state. For Corporate clients whose category is
        ' Individual or Associate, the step after the mode chain enables the box again whatever
        ' this line did.
        If garrCompanyInfo(16) <> "2" Then
            loUsrLDDetails.chkldnriacflag.Enabled = False
        End If
        Try
            If mnActype = 1 Then
                If gstrLDSaveFlg = "N" Then
                    ' A save flag of "N" refuses the edit before any tab changes. Exit Sub also
                    ' skips every shared step after the If chain (multi-firm page, VELNEDEX page, PAN,
                    ' address lengths), so those keep whatever the previous call set.
                    DevExpress.XtraEditors.XtraMessageBox.Show("Account Already inactived dont allow to modify.", "Information")
                    Exit Sub
                End If
                ' The LD user control is added only when the page is empty, so repeated calls
                ' never add it twice. Both branches then show and enable the page, so the page
                ' ends visible whether or not the control was already there.
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                Else
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                End If
                ' Controls.Remove detaches the user control without disposing it. The form field
                ' still holds the same instance with its entered values, and a later call can add
                ' it back. The page is hidden and disabled whether or not the control was
                ' attached.
                If tabcdsldetails.Controls.Count > 0 Then
                    tabcdsldetails.Controls.Remove(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                Else
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                End If
                If tabnsdldetails.Controls.Count > 0 Then
                    tabnsdldetails.Controls.Remove(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                Else
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                End If
                ' For Corporate clients in this mode, the LD bank grid's data source is cleared
                ' before AddBlankRow is called on the LD control.
                If gstrClientCategory = "Corporate" Then
                    loUsrLDDetails.grConldbankdetails.DataSource = Nothing
                    AddBlankRow(loUsrLDDetails, True)
                End If
                ' Reference, dealer, introducer, team leader and margin-transfer fields are locked
                ' in this mode whatever the client category is.
                loUsrLDDetails.ctxtldreferencename1.Enabled = False
                loUsrLDDetails.ctxtldreferencename2.Enabled = False
                loUsrLDDetails.ctxtldreferencename3.Enabled = False
                loUsrLDDetails.ctxtlddealername.Enabled = False
                loUsrLDDetails.ctxtldintroducername.Enabled = False
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldpostspanmargintomarginac.Enabled = False
                ' The category text decides which name fields open. "Individual" opens the three
                ' individual name boxes and closes the non-individual group, the NRI status grid
                ' and the firm name box on the general info page. Any other text, including an
                ' empty one, opens the non-individual group. The two non-individual boxes are
                ' disabled just below in both cases, so in the non-individual branch the group is
                ' enabled while its client name and contact person boxes stay locked.
                If loUsrLDDetails.lelduccclientcategory.Text = "Individual" Then
                    loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                    loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                    loUsrLDDetails.ctxtldindividualfirstname.Enabled = True
                    loUsrLDDetails.ctxtldindividualmiddlename.Enabled = True
                    loUsrLDDetails.ctxtldindividuallastname.Enabled = True
                    loUsrLDDetails.grVwldnristatus.OptionsBehavior.Editable = False
                    loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = False
                Else
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = True
                End If
                loUsrLDDetails.ntxtvarmarginpercentage.Enabled = False
                loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                loUsrLDDetails.ctxtlddealername.Enabled = False
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldintroducername.Enabled = False
                loUsrCDSLDetails.ntxtcdsluserdifineddata3.Enabled = False
                loUsrLDDetails.ntxtvarmarginpercentage.Enabled = False
                ' In every mode that includes LD, the WAP services and DP groups and the WAP and
                ' client access checkboxes are opened.
                loUsrLDDetails.grpldwapservices.Enabled = True
                loUsrLDDetails.grpldDPDetails.Enabled = True
                loUsrLDDetails.chkenablewapservices.Enabled = True
                loUsrLDDetails.chkldenableclacessflag.Enabled = True
                loUsrLDDetails.ctxtldomgeoacronym.Enabled = False
                loUsrLDDetails.lblldDepositoryname.Enabled = True
                If gstrClientCategory = "Corporate" Then
                    loUsrLDDetails.lblldbranchname.Text = "Branch Code"
                    loUsrLDDetails.lblsubbroker1name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker2name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker3name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker4name.Text = "Sub Broker"
                    loUsrLDDetails.grpldenableclientaccess.Enabled = True
                End If
                ' An empty gstrClientCategory skips all guardian and sub-broker handling, so those
                ' groups keep whatever enabled state an earlier call or the designer gave them.
                If gstrClientCategory <> "" Then
                    ' A checked minor-nominee box opens the guardian group. Otherwise the group is
                    ' closed, and in this mode only its fields are also cleared. Modes 3, 5 and 7
                    ' close the group but keep the values typed into it.
                    If loUsrLDDetails.chkldnomineeminor.CheckState = CheckState.Checked Then
                        loUsrLDDetails.grpldguardiandetails.Enabled = True
                    Else
                        loUsrLDDetails.grpldguardiandetails.Enabled = False
                        ' Layout empty-space items host no control and are skipped. Every other
                        ' item is matched on the runtime type name of its control. Date pickers of
                        ' the two named types are disabled and lose their text. ComboBox controls
                        ' are only disabled and keep their selection. CustomTextBox controls are
                        ' disabled and lose both Text and EditValue. Controls of any other type
                        ' are left as they are.
                        For Each objControl In loUsrLDDetails.grpldguardiandetails.Items
                            If Not TypeOf objControl Is DevExpress.XtraLayout.EmptySpaceItem Then
                                Dim strType As String = objControl.Control.GetType().Name
                                If strType = "DateTimePicker" OrElse strType = "dtOrThreeYearsV4" Then
                                    objControl.Control.Enabled = False
                                    objControl.Control.Text = ""
                                ElseIf strType = "ComboBox" Then
                                    objControl.Control.Enabled = False
                                ElseIf strType = "CustomTextBox" Then
                                    objControl.Control.Enabled = False
                                    objControl.Control.Text = ""
                                    objControl.Control.EditValue = ""
                                End If
                            End If
                        Next
                    End If
                    ' The four sub-broker groups open only when the validity date box holds other
                    ' text. An empty box, or the exact text 01-01-1800, keeps all four closed. The
                    ' two sub-broker grids are made read-only in either case.
                    If loUsrLDDetails.ddpldsubbrokvaliddate.Text = "" Or loUsrLDDetails.ddpldsubbrokvaliddate.Text = "01-01-1800" Then
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = False
                    Else
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = True
                    End If
                    loUsrLDDetails.grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    loUsrLDDetails.grVwldsubbrk3and4.OptionsBehavior.Editable = False
                End If
                If gstrClientCategory <> "" Then
                    ' Blank-row filling runs on the LD DP and bank grids only when the category is
                    ' non-empty. The two multi-firm grids are included only when gstrMultiFirmFlag
                    ' is "Y".
                    FillBlankRows(loUsrLDDetails.grVwdpdetails)
                    FillBlankRows(loUsrLDDetails.grVwldbankdetails)
                    If gstrMultiFirmFlag = "Y" Then
                        FillBlankRows(loUsrMultiFirm.grVwMFDpDetails)
                        FillBlankRows(loUsrMultiFirm.grVwMFBankDetails)
                    End If
                End If
            ElseIf mnActype = 2 Then
                ' Only the CDSL save flag is checked in this mode, and its refusal text differs
                ' from the text the other modes show.
                If gstCDSLSaveFlg = "N" Then
                    Dim ldResult = DevExpress.XtraEditors.XtraMessageBox.Show("Account Already processed and authorized", "Information")
                    Exit Sub
                End If
                ' Unlike the other modes, PageVisible is set only when the control is first added.
                ' If the page already holds the control, its visibility stays as it was, and only
                ' PageEnabled is forced on by the next line.
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                End If
                tabcdsldetails.PageEnabled = True
                If tablddetails.Controls.Count > 0 Then
                    tablddetails.Controls.Remove(loUsrLDDetails)
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                Else
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                End If
                If tabnsdldetails.Controls.Count > 0 Then
                    tabnsdldetails.Controls.Remove(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                Else
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                End If
                ' For Corporate clients, both CDSL branch and family labels read "Branch Code" and
                ' the initiated-by option moves to index 1. This runs before the field locks
                ' below.
                If gstrClientCategory = "Corporate" Then
                    AddBlankRow(loUsrCDSLDetails, True)
                    loUsrCDSLDetails.lblcdslbranchname.Text = "Branch Code"
                    loUsrCDSLDetails.lblcdslfamilyname.Text = "Branch Code"
                    SetCDSLDpText()
                    loUsrCDSLDetails.Optcdslinitiatedby.SelectedIndex = 1
                End If
                ' On the CDSL page, account dates, BO ID, status, POA and holder fields are
                ' locked, while the three nominee setup dates stay editable. Several of these
                ' settings are repeated in the next block with the same values, so removing one
                ' copy does not change the result.
                loUsrCDSLDetails.ddpcdslaccountclosingdate.Enabled = False
                loUsrCDSLDetails.ddpcdslaccountopeningdate.Enabled = False
                loUsrCDSLDetails.ctxtcdslboid.Enabled = False
                loUsrCDSLDetails.ctxtcdslclstatus.Enabled = False
                loUsrCDSLDetails.ddpcdslpoaeffectivefrom.Enabled = False
                loUsrCDSLDetails.ddpcdslnomineesetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl2ndnomsetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl3rdnomsetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdslpoaeffectiveupto.Enabled = False
                loUsrCDSLDetails.ctxtcdslsetuppoaid.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoagpabpaflag.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoremarks.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoperatoracflag.Enabled = False
                loUsrCDSLDetails.grvwcdslmasterpoa.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslholder.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslholderdt.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslnominee.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslnmguardian.OptionsBehavior.Editable = False
                loUsrCDSLDetails.ctxtcdslbrcode.Enabled = False

                loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Enabled = False
                loUsrCDSLDetails.ctxtcdslclstatus.Enabled = False
                loUsrCDSLDetails.ddpcdslpoaeffectivefrom.Enabled = False
                loUsrCDSLDetails.ddpcdslnomineesetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl2ndnomsetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl3rdnomsetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdslpoaeffectiveupto.Enabled = False
                loUsrCDSLDetails.ddpcdslaccountclosingdate.Enabled = False
                loUsrCDSLDetails.ctxtcdslsetuppoaid.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoagpabpaflag.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoremarks.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoperatoracflag.Enabled = False
                ' The three CDSL nominee guardian groups are closed here. The shared block after
                ' the chain opens them again when leAcType.EditValue is 2, 3, 6 or 7, so their
                ' final state follows leAcType, not mnActype.
                loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = False
                loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = False
                loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = False
                ' With gstCDSLTmpFlag "Arc-CDSL", ResetForArc is called for CDSL before the grid
                ' setup below, so the setCDSLGrids calls run after it.
                If gstCDSLTmpFlag = "Arc-CDSL" Then
                    ResetForArc("CDSL", "")
                End If

                ' setCDSLGrids is called once per grid, with the grid named by string. This mode
                ' passes all fifteen names, as modes 3 and 7 do; mode 6 passes ten.
                setCDSLGrids("dgvcdslbankdetails")
                setCDSLGrids("dgvcdslpanmasterdetails")
                setCDSLGrids("dgvcdslDemataccholdersdetails")
                setCDSLGrids("dgvcdslclientbankdetails")
                setCDSLGrids("dgvcdslnominee")
                setCDSLGrids("grVwcdslguardian")
                setCDSLGrids("dgvcdlsrelationshippersondetails")
                setCDSLGrids("dgvcdlssetupspersondet")
                setCDSLGrids("grdcdslassignedpoa")
                setCDSLGrids("dgvcdslcontactpersondet")
                setCDSLGrids("dgVwcdslFATCADetails")
                setCDSLGrids("dgVwcdsl2ndNmguardiandet")
                setCDSLGrids("dgVwcdsl3rdNmguardiandet")
                setCDSLGrids("dgvcdslsignatorydetails")
                setCDSLGrids("dgVwcdslTaxResidencyDetails")

            ElseIf mnActype = 3 Then
                ' An LD or a CDSL save flag of "N" refuses the edit. For example, gstrLDSaveFlg
                ' "Y" with gstCDSLSaveFlg "N" still shows the message and exits.
                If gstrLDSaveFlg = "N" Or gstCDSLSaveFlg = "N" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Account Already inactived dont allow to modify.", "Information")
                    Exit Sub
                End If
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                Else
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                End If
                ' The CDSL page is attached alongside LD, and the NSDL control is detached just
                ' below. Only those two depository pages remain.
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                Else
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                End If
                If tabnsdldetails.Controls.Count > 0 Then
                    tabnsdldetails.Controls.Remove(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                Else
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                End If
                ' For Corporate clients, both controls get AddBlankRow first, and only then is the
                ' LD bank grid's data source set to Nothing. This is the reverse of the order in
                ' mode 1.
                If gstrClientCategory = "Corporate" Then
                    AddBlankRow(loUsrLDDetails, True)
                    AddBlankRow(loUsrCDSLDetails, True)
                    loUsrLDDetails.grConldbankdetails.DataSource = Nothing
                    loUsrLDDetails.grpldenableclientaccess.Enabled = True
                    loUsrLDDetails.lblldbranchname.Text = "Branch Code"
                    loUsrLDDetails.lblsubbroker1name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker2name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker3name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker4name.Text = "Sub Broker"
                    loUsrCDSLDetails.lblcdslbranchname.Text = "Branch Code"
                    loUsrCDSLDetails.lblcdslfamilyname.Text = "Branch Code"
                    SetCDSLDpText()
                    loUsrCDSLDetails.Optcdslinitiatedby.SelectedIndex = 1
                End If
                ' Only this mode sets the CDSL opening date, and only for Corporate clients.
                ' Today's date is formatted as text and converted back to a Date on assignment,
                ' using the current culture. The box is then locked on the following lines, so the
                ' user cannot change it.
                If gstrClientCategory = "Corporate" Then
                    loUsrCDSLDetails.ddpcdslaccountopeningdate.DateTime = Format(Today, "dd-MMM-yyyy")
                End If
                loUsrCDSLDetails.ddpcdslaccountclosingdate.Enabled = False
                loUsrCDSLDetails.ddpcdslaccountopeningdate.Enabled = False
                ' For one particular value of company info index 16, the CDSL bank details are
                ' disabled through Enablecdslbankdetails. Mode 7 does the same; the other modes
                ' leave them as they were.
                If garrCompanyInfo(16) = "Northfield" Then
                    Enablecdslbankdetails(False)
                End If
                loUsrLDDetails.ctxtldreferencename1.Enabled = False
                loUsrLDDetails.ctxtldreferencename2.Enabled = False
                loUsrLDDetails.ctxtldreferencename3.Enabled = False
                loUsrLDDetails.ctxtlddealername.Enabled = False
                loUsrLDDetails.ctxtldintroducername.Enabled = False
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldpostspanmargintomarginac.Enabled = False
                If loUsrLDDetails.lelduccclientcategory.Text = "Individual" Then
                    loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                    loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                    loUsrLDDetails.ctxtldindividualfirstname.Enabled = True
                    loUsrLDDetails.ctxtldindividualmiddlename.Enabled = True
                    loUsrLDDetails.ctxtldindividuallastname.Enabled = True
                    loUsrLDDetails.grVwldnristatus.OptionsBehavior.Editable = False
                    loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = False
                Else
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = True
                End If
                loUsrLDDetails.ntxtvarmarginpercentage.Enabled = False
                loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                loUsrLDDetails.ctxtlddealername.Enabled = False
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldintroducername.Enabled = False
                loUsrLDDetails.lblldDepositoryname.Enabled = True
                loUsrCDSLDetails.ntxtcdsluserdifineddata3.Enabled = False
                ' Identity document dates are locked in modes 3, 5 and 7. Mode 1 leaves them as an
                ' earlier state had them.
                loUsrLDDetails.ddpldpassportexpirydate.Enabled = False
                loUsrLDDetails.ddpldpassportissueddate.Enabled = False
                loUsrLDDetails.ddplddrivinglicenseexpirydate.Enabled = False
                loUsrLDDetails.ddplddrivinglicenseissueddate.Enabled = False
                loUsrLDDetails.ddpldvoteridissueddate.Enabled = False
                loUsrLDDetails.ddpldregistrationdate.Enabled = False
                loUsrLDDetails.ddpldrationcardissueddate.Enabled = False
                loUsrLDDetails.ntxtvarmarginpercentage.Enabled = False
                loUsrLDDetails.grpldwapservices.Enabled = True
                loUsrLDDetails.grpldDPDetails.Enabled = True
                loUsrLDDetails.chkenablewapservices.Enabled = True
                loUsrLDDetails.chkldenableclacessflag.Enabled = True
                loUsrCDSLDetails.ctxtcdslbrcode.Enabled = False
                loUsrCDSLDetails.ctxtcdslboid.Enabled = False


                loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Enabled = False
                loUsrCDSLDetails.ctxtcdslclstatus.Enabled = False
                loUsrCDSLDetails.ddpcdslpoaeffectivefrom.Enabled = False
                loUsrCDSLDetails.ddpcdslnomineesetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl2ndnomsetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl3rdnomsetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdslpoaeffectiveupto.Enabled = False
                loUsrCDSLDetails.ddpcdslaccountclosingdate.Enabled = False
                loUsrCDSLDetails.ctxtcdslsetuppoaid.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoagpabpaflag.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoremarks.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoperatoracflag.Enabled = False


                loUsrLDDetails.ctxtldomgeoacronym.Enabled = False
                loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = False
                loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = False
                loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = False

                loUsrCDSLDetails.grvwcdslholder.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslholderdt.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslnominee.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslnmguardian.OptionsBehavior.Editable = False
                ' In this mode ResetForArc runs after the CDSL field locks and before the LD
                ' guardian handling and the grid setup.
                If gstCDSLTmpFlag = "Arc-CDSL" Then
                    ResetForArc("CDSL", "")
                End If

                ' The guardian and sub-broker rules are the same as in mode 1, except that an
                ' unchecked minor box only closes the guardian group and clears none of its
                ' fields.
                If gstrClientCategory <> "" Then
                    If loUsrLDDetails.chkldnomineeminor.CheckState = CheckState.Checked Then
                        loUsrLDDetails.grpldguardiandetails.Enabled = True
                    Else
                        loUsrLDDetails.grpldguardiandetails.Enabled = False
                    End If
                    If loUsrLDDetails.ddpldsubbrokvaliddate.Text = "" Or loUsrLDDetails.ddpldsubbrokvaliddate.Text = "01-01-1800" Then
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = False
                    Else
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = True
                    End If
                    loUsrLDDetails.grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    loUsrLDDetails.grVwldsubbrk3and4.OptionsBehavior.Editable = False
                End If
                ' The block after the If chain repeats this Corporate NRI setup for every mode, so
                ' in this mode SetNRISetup is called a second time later. That later block also
                ' enables the checkbox itself, which this one does not.
                If gstrClientCategory = "Corporate" Then
                    If loUsrLDDetails.lelduccclientcategory.EditValue = "Individual" OrElse loUsrLDDetails.lelduccclientcategory.EditValue = "Associate" Then
                        loUsrLDDetails.grpldnriacflag.Enabled = True
                        loUsrLDDetails.chkldnriacflag.CheckState = CheckState.Checked
                        SetNRISetup("Y")
                    Else
                        SetNRISetup("N")
                    End If
                End If
                ' Blank-row filling on the LD and multi-firm grids happens before the CDSL grid
                ' setup in this mode.
                If gstrClientCategory <> "" Then
                    FillBlankRows(loUsrLDDetails.grVwdpdetails)
                    FillBlankRows(loUsrLDDetails.grVwldbankdetails)
                    If gstrMultiFirmFlag = "Y" Then
                        FillBlankRows(loUsrMultiFirm.grVwMFDpDetails)
                        FillBlankRows(loUsrMultiFirm.grVwMFBankDetails)
                    End If
                End If

                setCDSLGrids("dgvcdslbankdetails")
                setCDSLGrids("dgvcdslpanmasterdetails")
                setCDSLGrids("dgvcdslDemataccholdersdetails")
                setCDSLGrids("dgvcdslclientbankdetails")
                setCDSLGrids("dgvcdslnominee")
                setCDSLGrids("grVwcdslguardian")
                setCDSLGrids("dgvcdlsrelationshippersondetails")
                setCDSLGrids("dgvcdlssetupspersondet")
                setCDSLGrids("grdcdslassignedpoa")
                setCDSLGrids("dgvcdslcontactpersondet")
                setCDSLGrids("dgVwcdslFATCADetails")
                setCDSLGrids("dgVwcdsl2ndNmguardiandet")
                setCDSLGrids("dgVwcdsl3rdNmguardiandet")
                setCDSLGrids("dgvcdslsignatorydetails")
                setCDSLGrids("dgVwcdslTaxResidencyDetails")

            ElseIf mnActype = 4 Then
                ' Only the NSDL save flag gates this mode.
                If gstrNSSaveFlg = "N" Then
                    Dim ldResult = DevExpress.XtraEditors.XtraMessageBox.Show("Account Already inactived dont allow to modify.", "Information")
                    Exit Sub
                End If
                ' The NSDL control is attached only if the page is empty. The CDSL and LD controls
                ' are detached below, so the NSDL page is the only depository page left.
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                Else
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                End If
                If tabcdsldetails.Controls.Count > 0 Then
                    tabcdsldetails.Controls.Remove(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                Else
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                End If
                If tablddetails.Controls.Count > 0 Then
                    tablddetails.Controls.Remove(loUsrLDDetails)

                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                Else
                    tablddetails.PageVisible = False

                    tablddetails.PageEnabled = False
                End If
                ' The signature count is reset to 1 each time this mode is entered, replacing any
                ' earlier value. The integer is converted to the text "1".
                loUsrNSDLDetails.ntxtnsdlnoofsigns.Text = 1
                If gstrClientCategory = "Corporate" Then
                    AddBlankRow(loUsrNSDLDetails, True)
                    SetNsdlDpText()
                    loUsrNSDLDetails.chknsdladdresssameascorre.CheckState = CheckState.Unchecked
                End If
                ' The NSDL guardian group follows the minor box as it stands now. The box itself
                ' is disabled near the end of the method, so the user cannot toggle it after this
                ' call.
                If loUsrNSDLDetails.chknsdlnomineeminor.CheckState = CheckState.Checked Then
                    loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True
                Else
                    loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False
                End If
                loUsrNSDLDetails.ctxtnsdlboid.Enabled = False
                loUsrNSDLDetails.ctxtnsdldpid.Enabled = False
                ' The NSDL status text is set to "Corporate" and locked in modes 4 and 5, whatever
                ' gstrClientCategory holds.
                loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text = "Corporate"
                loUsrNSDLDetails.ctxtnsdlotherdetstatus.Enabled = False
                loUsrNSDLDetails.ddpnsdlacopeningdt.Enabled = False
                loUsrNSDLDetails.ddpnsdlacclosingdt.Enabled = False
                loUsrNSDLDetails.grvwnsdlholderdt.OptionsBehavior.Editable = False
                loUsrNSDLDetails.grvwnsdlclnomineedt.OptionsBehavior.Editable = False
                loUsrNSDLDetails.grvwnsdlnmguardian.OptionsBehavior.Editable = False

                ' setNSDLGrids receives the same eight grid names here and in modes 5, 6 and 7.
                ' Mode 5 passes them in a different order.
                setNSDLGrids("dgvnsdlbankdetail")
                setNSDLGrids("dgvnsdlholderdetails")
                setNSDLGrids("dgvnsdlnriaccbankdet")
                setNSDLGrids("dgvnsdlpanmst")
                setNSDLGrids("dgnsdlnomdetl")
                setNSDLGrids("dgnsdlholddetl")
                setNSDLGrids("grVwnsdlguardian")
                setNSDLGrids("dgvnsdlsignatorydet")


            ElseIf mnActype = 5 Then
                ' Both the LD and the NSDL save flags have to be other than "N" for this mode to
                ' go on.
                If gstrLDSaveFlg = "N" Or gstrNSSaveFlg = "N" Then
                    Dim ldResult = DevExpress.XtraEditors.XtraMessageBox.Show("Account Already inactived dont allow to modify.", "Information")
                    Exit Sub
                End If
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                Else
                    tablddetails.PageVisible = True


                    tablddetails.PageEnabled = True
                End If
                ' The NSDL page is attached alongside LD, and the CDSL control is detached just
                ' below.
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                Else
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                End If
                If tabcdsldetails.Controls.Count > 0 Then
                    tabcdsldetails.Controls.Remove(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                Else
                    tabcdsldetails.PageVisible = False


                    tabcdsldetails.PageEnabled = False
                End If
                ' This Corporate setup covers LD and NSDL together. The NSDL DP text is set later
                ' in this branch, after the LD fields are locked, not here.
                If gstrClientCategory = "Corporate" Then
                    AddBlankRow(loUsrLDDetails, True)
                    AddBlankRow(loUsrNSDLDetails, True)
                    loUsrLDDetails.grConldbankdetails.DataSource = Nothing
                    loUsrLDDetails.grpldenableclientaccess.Enabled = True
                    loUsrLDDetails.grpldwapservices.Enabled = True
                    loUsrLDDetails.lblldbranchname.Text = "Branch Code"
                    loUsrLDDetails.lblsubbroker1name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker2name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker3name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker4name.Text = "Sub Broker"
                    loUsrNSDLDetails.chknsdladdresssameascorre.CheckState = CheckState.Unchecked

                End If
                loUsrNSDLDetails.ntxtnsdlnoofsigns.Text = 1
                loUsrLDDetails.ctxtldreferencename1.Enabled = False
                loUsrLDDetails.ctxtldreferencename2.Enabled = False
                loUsrLDDetails.ctxtldreferencename3.Enabled = False
                loUsrLDDetails.ctxtlddealername.Enabled = False
                loUsrLDDetails.ctxtldintroducername.Enabled = False
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldpostspanmargintomarginac.Enabled = False
                loUsrLDDetails.lblldDepositoryname.Enabled = True
                If loUsrLDDetails.lelduccclientcategory.Text = "Individual" Then
                    loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                    loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                    loUsrLDDetails.ctxtldindividualfirstname.Enabled = True
                    loUsrLDDetails.ctxtldindividualmiddlename.Enabled = True
                    loUsrLDDetails.ctxtldindividuallastname.Enabled = True
                    loUsrLDDetails.grVwldnristatus.OptionsBehavior.Editable = False
                    loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = False
                Else
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = True
                End If
                loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                loUsrLDDetails.ctxtlddealername.Enabled = False
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldintroducername.Enabled = False
                loUsrLDDetails.ctxtldomgeoacronym.Enabled = False
                loUsrCDSLDetails.ntxtcdsluserdifineddata3.Enabled = False
                loUsrLDDetails.ddpldpassportexpirydate.Enabled = False
                loUsrLDDetails.ddpldpassportissueddate.Enabled = False
                loUsrLDDetails.ddplddrivinglicenseexpirydate.Enabled = False
                loUsrLDDetails.ddplddrivinglicenseissueddate.Enabled = False
                loUsrLDDetails.ddpldvoteridissueddate.Enabled = False
                loUsrLDDetails.ddpldregistrationdate.Enabled = False
                loUsrLDDetails.ddpldrationcardissueddate.Enabled = False
                loUsrLDDetails.ntxtvarmarginpercentage.Enabled = False
                loUsrLDDetails.grpldwapservices.Enabled = True
                loUsrLDDetails.grpldDPDetails.Enabled = True
                loUsrLDDetails.chkenablewapservices.Enabled = True
                loUsrLDDetails.chkldenableclacessflag.Enabled = True
                If gstrClientCategory = "Corporate" Then
                    SetNsdlDpText()
                End If
                loUsrNSDLDetails.ctxtnsdlboid.Enabled = False
                loUsrNSDLDetails.ctxtnsdldpid.Enabled = False
                loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text = "Corporate"
                loUsrNSDLDetails.ctxtnsdlotherdetstatus.Enabled = False
                loUsrNSDLDetails.ddpnsdlacopeningdt.Enabled = False
                loUsrNSDLDetails.ddpnsdlacclosingdt.Enabled = False
                If gstrClientCategory <> "" Then
                    If loUsrLDDetails.chkldnomineeminor.CheckState = CheckState.Checked Then
                        loUsrLDDetails.grpldguardiandetails.Enabled = True
                    Else
                        loUsrLDDetails.grpldguardiandetails.Enabled = False
                    End If
                    If loUsrLDDetails.ddpldsubbrokvaliddate.Text = "" Or loUsrLDDetails.ddpldsubbrokvaliddate.Text = "01-01-1800" Then
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = False
                    Else
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = True
                    End If
                    loUsrLDDetails.grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    loUsrLDDetails.grVwldsubbrk3and4.OptionsBehavior.Editable = False
                End If
                ' The NSDL guardian group follows the minor box, as in mode 4.
                If loUsrNSDLDetails.chknsdlnomineeminor.CheckState = CheckState.Checked Then
                    loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True
                Else
                    loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False
                End If
                If gstrClientCategory <> "" Then
                    FillBlankRows(loUsrLDDetails.grVwdpdetails)
                    FillBlankRows(loUsrLDDetails.grVwldbankdetails)
                    If gstrMultiFirmFlag = "Y" Then
                        FillBlankRows(loUsrMultiFirm.grVwMFDpDetails)
                        FillBlankRows(loUsrMultiFirm.grVwMFBankDetails)
                    End If

                End If
                loUsrNSDLDetails.grvwnsdlholderdt.OptionsBehavior.Editable = False
                loUsrNSDLDetails.grvwnsdlclnomineedt.OptionsBehavior.Editable = False
                loUsrNSDLDetails.grvwnsdlnmguardian.OptionsBehavior.Editable = False

                setNSDLGrids("dgvnsdlbankdetail")
                setNSDLGrids("dgvnsdlholderdetails")
                setNSDLGrids("dgvnsdlpanmst")
                setNSDLGrids("dgnsdlnomdetl")
                setNSDLGrids("dgvnsdlnriaccbankdet")
                setNSDLGrids("dgnsdlholddetl")
                setNSDLGrids("grVwnsdlguardian")
                setNSDLGrids("dgvnsdlsignatorydet")

            ElseIf mnActype = 6 Then
                ' The NSDL and CDSL save flags both gate this mode. It sets no LD fields. Unlike
                ' modes 4, 5 and 7, it also leaves the NSDL signature count, BO ID, DP ID, status
                ' and account dates as an earlier state had them.
                If gstrNSSaveFlg = "N" Or gstCDSLSaveFlg = "N" Then
                    Dim ldResult = DevExpress.XtraEditors.XtraMessageBox.Show("Account Already inactived dont allow to modify.", "Information")
                    Exit Sub
                End If
                ' The CDSL and NSDL pages are attached if empty and shown, and the LD control is
                ' detached with its page hidden.
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                Else
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                End If
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                Else
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                End If
                If tablddetails.Controls.Count > 0 Then
                    tablddetails.Controls.Remove(loUsrLDDetails)
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                Else
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                End If
                ' Only the CDSL account dates are locked in this mode. The POA, BO ID, status and
                ' holder-grid locks of modes 2 and 3 are not applied.
                loUsrCDSLDetails.ddpcdslaccountclosingdate.Enabled = False
                loUsrCDSLDetails.ddpcdslaccountopeningdate.Enabled = False
                If gstrClientCategory = "Corporate" Then
                    AddBlankRow(loUsrCDSLDetails, True)
                    AddBlankRow(loUsrNSDLDetails, True)
                    loUsrCDSLDetails.lblcdslbranchname.Text = "Branch Code"
                    loUsrCDSLDetails.lblcdslfamilyname.Text = "Branch Code"
                    SetNsdlDpText()
                    SetCDSLDpText()
                    loUsrCDSLDetails.Optcdslinitiatedby.SelectedIndex = 1
                    loUsrNSDLDetails.chknsdladdresssameascorre.CheckState = CheckState.Unchecked
                End If
                ' ResetForArc runs before the grid setup here, as it does in modes 2, 3 and 7.
                If gstCDSLTmpFlag = "Arc-CDSL" Then
                    ResetForArc("CDSL", "")
                End If
                setNSDLGrids("dgvnsdlbankdetail")
                setNSDLGrids("dgvnsdlholderdetails")
                setNSDLGrids("dgvnsdlnriaccbankdet")
                setNSDLGrids("dgvnsdlpanmst")
                setNSDLGrids("dgnsdlnomdetl")
                setNSDLGrids("dgnsdlholddetl")
                setNSDLGrids("grVwnsdlguardian")
                setNSDLGrids("dgvnsdlsignatorydet")
                ' Ten CDSL grid names are passed here. The PAN master, demat holders, guardian,
                ' setup person and assigned POA grids are left out, although the shared block
                ' below sets the PAN master grid again when leAcType.EditValue is 6.
                setCDSLGrids("dgvcdslbankdetails")
                setCDSLGrids("dgvcdslclientbankdetails")
                setCDSLGrids("dgvcdslnominee")
                setCDSLGrids("dgvcdslcontactpersondet")
                setCDSLGrids("dgvcdlsrelationshippersondetails")
                setCDSLGrids("dgVwcdslFATCADetails")
                setCDSLGrids("dgVwcdsl2ndNmguardiandet")
                setCDSLGrids("dgVwcdsl3rdNmguardiandet")
                setCDSLGrids("dgvcdslsignatorydetails")
                setCDSLGrids("dgVwcdslTaxResidencyDetails")
            ElseIf mnActype = 7 Then
                ' All three save flags must be other than "N". Any single "N" stops the edit; for
                ' example, CDSL "N" with LD and NSDL "Y" still exits.
                If gstrLDSaveFlg = "N" Or gstrNSSaveFlg = "N" Or gstCDSLSaveFlg = "N" Then
                    Dim ldResult = DevExpress.XtraEditors.XtraMessageBox.Show("Account Already inactived dont allow to modify.", "Information")
                    Exit Sub
                End If
                ' All three depository pages are attached if empty and shown, so no page is
                ' detached in this mode.
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                Else
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                End If
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                Else
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                End If
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                Else
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                End If
                ' For Corporate clients, all three controls get AddBlankRow here. The labels, DP
                ' texts, initiated-by option and address checkbox are set later in this branch,
                ' after the grid setup.
                If gstrClientCategory = "Corporate" Then
                    AddBlankRow(loUsrLDDetails, True)
                    AddBlankRow(loUsrCDSLDetails, True)
                    AddBlankRow(loUsrNSDLDetails, True)
                End If
                loUsrCDSLDetails.ddpcdslaccountclosingdate.Enabled = False
                loUsrCDSLDetails.ddpcdslaccountopeningdate.Enabled = False
                loUsrNSDLDetails.ntxtnsdlnoofsigns.Text = 1
                If garrCompanyInfo(16) = "Northfield" Then
                    Enablecdslbankdetails(False)
                End If
                ' This mode locks fewer CDSL fields than mode 3. BO ID, branch code, status,
                ' demise date and three of the four holder and guardian grids are not touched
                ' here.
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldpostspanmargintomarginac.Enabled = False
                loUsrLDDetails.grpldwapservices.Enabled = True
                loUsrLDDetails.grpldDPDetails.Enabled = True
                loUsrCDSLDetails.ddpcdslpoaeffectivefrom.Enabled = False
                loUsrCDSLDetails.ddpcdslnomineesetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl2ndnomsetupdt.Enabled = True
                loUsrCDSLDetails.ddpcdsl3rdnomsetupdt.Enabled = True
                loUsrCDSLDetails.ctxtcdslsetuppoaid.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoagpabpaflag.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoremarks.Enabled = False
                loUsrCDSLDetails.ctxtcdslpoaoperatoracflag.Enabled = False
                loUsrLDDetails.ctxtldomgeoacronym.Enabled = False
                loUsrCDSLDetails.grvwcdslholder.OptionsBehavior.Editable = False
                loUsrLDDetails.lblldDepositoryname.Enabled = True
                If gstCDSLTmpFlag = "Arc-CDSL" Then
                    ResetForArc("CDSL", "")
                End If
                If gstrClientCategory <> "" Then
                    If loUsrLDDetails.chkldnomineeminor.CheckState = CheckState.Checked Then
                        loUsrLDDetails.grpldguardiandetails.Enabled = True
                    Else
                        loUsrLDDetails.grpldguardiandetails.Enabled = False
                    End If
                    If loUsrLDDetails.ddpldsubbrokvaliddate.Text = "" Or loUsrLDDetails.ddpldsubbrokvaliddate.Text = "01-01-1800" Then
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = False
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = False
                    Else
                        loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = True
                        loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = True
                    End If
                    loUsrLDDetails.grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    loUsrLDDetails.grVwldsubbrk3and4.OptionsBehavior.Editable = False
                End If
                If loUsrNSDLDetails.chknsdlnomineeminor.CheckState = CheckState.Checked Then
                    loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True
                Else
                    loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False
                End If

                setNSDLGrids("dgvnsdlbankdetail")
                setNSDLGrids("dgvnsdlholderdetails")
                setNSDLGrids("dgvnsdlnriaccbankdet")
                setNSDLGrids("dgvnsdlpanmst")
                setNSDLGrids("dgnsdlnomdetl")
                setNSDLGrids("dgnsdlholddetl")
                setNSDLGrids("grVwnsdlguardian")
                setNSDLGrids("dgvnsdlsignatorydet")

                setCDSLGrids("dgvcdslbankdetails")
                setCDSLGrids("dgvcdslpanmasterdetails")
                setCDSLGrids("dgvcdslDemataccholdersdetails")
                setCDSLGrids("dgvcdslclientbankdetails")
                setCDSLGrids("dgvcdslnominee")
                setCDSLGrids("grVwcdslguardian")
                setCDSLGrids("dgvcdlsrelationshippersondetails")
                setCDSLGrids("dgvcdlssetupspersondet")
                setCDSLGrids("grdcdslassignedpoa")
                setCDSLGrids("dgvcdslcontactpersondet")
                setCDSLGrids("dgVwcdslFATCADetails")
                setCDSLGrids("dgVwcdsl2ndNmguardiandet")
                setCDSLGrids("dgVwcdsl3rdNmguardiandet")
                setCDSLGrids("dgvcdslsignatorydetails")
                setCDSLGrids("dgVwcdslTaxResidencyDetails")

                ' In this mode the category handling runs after the grid setup; the rule is the
                ' same as in mode 1.
                If loUsrLDDetails.lelduccclientcategory.Text = "Individual" Then
                    loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                    loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                    loUsrLDDetails.ctxtldindividualfirstname.Enabled = True
                    loUsrLDDetails.ctxtldindividualmiddlename.Enabled = True
                    loUsrLDDetails.ctxtldindividuallastname.Enabled = True
                    loUsrLDDetails.grVwldnristatus.OptionsBehavior.Editable = False
                    loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = False
                Else
                    loUsrLDDetails.grpldnonindividualclientdetails.Enabled = True
                End If
                If gstrClientCategory = "Corporate" Then
                    loUsrLDDetails.lblldbranchname.Text = "Branch Code"
                    loUsrLDDetails.lblsubbroker1name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker2name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker3name.Text = "Sub Broker"
                    loUsrLDDetails.lblsubbroker4name.Text = "Sub Broker"
                    loUsrCDSLDetails.lblcdslbranchname.Text = "Branch Code"
                    loUsrCDSLDetails.lblcdslfamilyname.Text = "Branch Code"
                    SetNsdlDpText()
                    SetCDSLDpText()
                    loUsrCDSLDetails.Optcdslinitiatedby.SelectedIndex = 1
                    loUsrNSDLDetails.chknsdladdresssameascorre.CheckState = CheckState.Unchecked
                End If
                loUsrLDDetails.ctxtldintroducername.Enabled = False
                loUsrLDDetails.ctxtldteamleadername.Enabled = False
                loUsrLDDetails.ctxtldreferencename1.Enabled = False
                loUsrLDDetails.ctxtldreferencename2.Enabled = False
                loUsrLDDetails.ctxtldreferencename3.Enabled = False
                loUsrLDDetails.ntxtvarmarginpercentage.Enabled = False
                loUsrLDDetails.ctxtldnonindividualclientname.Enabled = False
                loUsrLDDetails.ctxtldcontactpersonfornonindclient.Enabled = False
                loUsrCDSLDetails.ntxtcdsluserdifineddata3.Enabled = False
                loUsrLDDetails.ddpldpassportexpirydate.Enabled = False
                loUsrLDDetails.ddpldpassportissueddate.Enabled = False
                loUsrLDDetails.ddplddrivinglicenseexpirydate.Enabled = False
                loUsrLDDetails.ddplddrivinglicenseissueddate.Enabled = False
                loUsrLDDetails.ddpldvoteridissueddate.Enabled = False
                loUsrLDDetails.ddpldregistrationdate.Enabled = False
                loUsrLDDetails.ddpldrationcardissueddate.Enabled = False
                loUsrLDDetails.ntxtvarmarginpercentage.Enabled = False
                loUsrLDDetails.grpldwapservices.Enabled = True
                loUsrLDDetails.chkenablewapservices.Enabled = True
                loUsrLDDetails.chkldenableclacessflag.Enabled = True
            End If

            ' This block runs for every mode that passed its save-flag check and also for
            ' unhandled values. For Corporate clients, an Individual or Associate category enables
            ' and ticks the NRI flag and calls SetNRISetup with "Y". Any other category calls it
            ' with "N" and leaves the checkbox as it was.
            If gstrClientCategory = "Corporate" Then
                If loUsrLDDetails.lelduccclientcategory.EditValue = "Individual" OrElse loUsrLDDetails.lelduccclientcategory.EditValue = "Associate" Then
                    loUsrLDDetails.grpldnriacflag.Enabled = True
                    loUsrLDDetails.chkldnriacflag.Enabled = True
                    loUsrLDDetails.chkldnriacflag.CheckState = CheckState.Checked
                    SetNRISetup("Y")
                Else
                    SetNRISetup("N")
                End If
            End If

            ' From here the LD, CDSL and NSDL sections test leAcType.EditValue rather than
            ' mnActype, so they follow the combo's current value if the two differ. The three
            ' value sets are the modes whose sum includes 1, 2 and 4. An empty EditValue compares
            ' as zero and matches none of them.
            If leAcType.EditValue = 1 Or leAcType.EditValue = 3 Or leAcType.EditValue = 5 Or leAcType.EditValue = 7 Then
                If gstCDSLTmpFlag = "Arc-CDSL" Then
                    ' With the Arc-CDSL flag, the LD own and branch codes are locked. The terminal
                    ' ID is also locked unless company info index 16 is "2". The family code is
                    ' also locked unless that value is "4" or "2".
                    loUsrLDDetails.ctxtldowncode.Enabled = False
                    If garrCompanyInfo(16) <> "2" Then
                        loUsrLDDetails.ctxtldterminalID.Enabled = False
                    End If
                    loUsrLDDetails.ctxtldbranchcode.Enabled = False
                    If garrCompanyInfo(16) <> "4" And garrCompanyInfo(16) <> "2" Then
                        loUsrLDDetails.ctxtldfamilycode.Enabled = False
                    End If
                End If
            End If

            ' Three CDSL grids are set up again here, even in modes that already set them. This
            ' also covers mode 6, whose own list leaves out the PAN master grid.
            If leAcType.EditValue = 2 Or leAcType.EditValue = 3 Or leAcType.EditValue = 6 Or leAcType.EditValue = 7 Then
                setCDSLGrids("dgvcdslbankdetails")
                setCDSLGrids("dgvcdslpanmasterdetails")
                setCDSLGrids("dgvcdslclientbankdetails")

                ' For Arc-CDSL with company info index 16 not "2", the CDSL branch and family
                ' codes are locked.
                If gstCDSLTmpFlag = "Arc-CDSL" And garrCompanyInfo(16) <> "2" Then
                    loUsrCDSLDetails.ctxtcdslbranchcode.Enabled = False
                    loUsrCDSLDetails.ctxtcdslfamilycode.Enabled = False
                End If
                ' The freeze reason and SMS email boxes follow their checkboxes as they stand when
                ' this runs.
                If loUsrCDSLDetails.chkcdslbackofffreez.Checked Then
                    loUsrCDSLDetails.ctxtcdslbackofffreezreason.Enabled = True
                Else
                    loUsrCDSLDetails.ctxtcdslbackofffreezreason.Enabled = False
                End If
                If loUsrCDSLDetails.chkcdslallwsms.Checked Then
                    loUsrCDSLDetails.ctxtcdslEmailforSMS.Enabled = True
                Else
                    loUsrCDSLDetails.ctxtcdslEmailforSMS.Enabled = False
                End If
                loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = True
                loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = True
                loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = True
            End If
            ' In NSDL modes, the second and third nominee guardian groups are always closed. With
            ' Arc-CDSL and company info index 16 not "2", the NSDL branch and family codes are
            ' also locked.
            If leAcType.EditValue = 4 Or leAcType.EditValue = 5 Or leAcType.EditValue = 6 Or leAcType.EditValue = 7 Then
                If gstCDSLTmpFlag = "Arc-CDSL" And garrCompanyInfo(16) <> "2" Then
                    loUsrNSDLDetails.ctxtnsdlbranch.Enabled = False
                    loUsrNSDLDetails.ctxtnsdlfamily.Enabled = False
                End If
                loUsrNSDLDetails.grpnsdl2ndNmguardetails.Enabled = False
                loUsrNSDLDetails.grpnsdl3rdNmguardetails.Enabled = False
                loUsrNSDLDetails.grpnsdl2ndNmguardetails.Enabled = False
                loUsrNSDLDetails.grpnsdl3rdNmguardetails.Enabled = False
            End If
            ' The client password pair and the NSDL minor-nominee box are locked on every call
            ' that gets past the save-flag check, including unhandled mnActype values.
            loUsrLDDetails.ctxtldclientpassword.Enabled = False
            loUsrLDDetails.ctxtldconfirmationpassword.Enabled = False
            loUsrNSDLDetails.chknsdlnomineeminor.Enabled = False

            ' The multi-firm page is detached and hidden on every call first. For modes that
            ' include LD with gstrMultiFirmFlag "Y", it is attached again below. If loUsrMultiFirm
            ' was the page's only control, Count is 0 at that point, so the add branch runs and
            ' AddBlankRow is called on each such call.
            If tbPageMultifirm.Controls.Count > 0 Then
                tbPageMultifirm.Controls.Remove(loUsrMultiFirm)
                tbPageMultifirm.PageVisible = False
            Else
                tbPageMultifirm.PageVisible = False
            End If

            If mnActype = 1 Or mnActype = 3 Or mnActype = 5 Or mnActype = 7 Then
                If gstrMultiFirmFlag = "Y" Then
                    If tbPageMultifirm.Controls.Count = 0 Then
                        tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                        tbPageMultifirm.PageVisible = True
                        AddBlankRow(loUsrMultiFirm, True)
                    Else
                        tbPageMultifirm.PageVisible = True
                    End If
                    loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior.Editable = True
                    loUsrMultiFirm.pnlMFBankDet.Enabled = True
                    loUsrMultiFirm.pnlMFDPDet.Enabled = True
                End If
                ' The round-off amount box opens for "Y" and closes for "N". Any other text,
                ' including empty, leaves it in its earlier state.
                If loUsrLDDetails.ctxtbrokerageroundoff.Text = "N" Then
                    loUsrLDDetails.ntxtroundoffby.Enabled = False
                ElseIf loUsrLDDetails.ctxtbrokerageroundoff.Text = "Y" Then
                    loUsrLDDetails.ntxtroundoffby.Enabled = True
                End If
            End If

            ' When the claim flag is not "Y", the VELNEDEX page is left untouched, neither shown nor
            ' hidden.
            If gstrClaimagainstmarginact = "Y" Then
                ' Here mnActype, not leAcType, decides. Modes that include LD attach and show the
                ' page; every other value detaches and hides it.
                If mnActype = 1 Or mnActype = 3 Or mnActype = 5 Or mnActype = 7 Then
                    If tabpageVELNEDEXDetails.Controls.Count = 0 Then
                        tabpageVELNEDEXDetails.Controls.Add(loUsrJVDetails)
                        tabpageVELNEDEXDetails.PageVisible = True
                    Else


                        tabpageVELNEDEXDetails.PageVisible = True
                    End If
                Else
                    If tabpageVELNEDEXDetails.Controls.Count > 0 Then
                        tabpageVELNEDEXDetails.Controls.Remove(loUsrJVDetails)
                        tabpageVELNEDEXDetails.PageVisible = False
                    Else


                        tabpageVELNEDEXDetails.PageVisible = False
                    End If
                End If
            End If


            ' An exempted value of "Y" opens the PAN ID field. Otherwise, for every company info
            ' index 16 value but one, both EditValue and Text are set to "PAN Not Allocated" and
            ' the field is locked. For that one value, the field keeps its content and enabled
            ' state.
            If loUsrKRADetails.lefhkrapanexempted.EditValue = "Y" Then
                loUsrKRADetails.lefhkrapanID.Enabled = True
            Else
                If garrCompanyInfo(16) <> "Northfield" Then
                    loUsrKRADetails.lefhkrapanID.EditValue = "PAN Not Allocated"
                    loUsrKRADetails.lefhkrapanID.Text = "PAN Not Allocated"
                    loUsrKRADetails.lefhkrapanID.Enabled = False
                End If
            End If

            ' For one particular company info value, the five third-party fields on the
            ' loUsrDalveZoDet control open only while the authorisation box is checked; for other
            ' values they are left as they were.
            If garrCompanyInfo(16) = "Harbourline" Then

                If loUsrDalveZoDet.chkrgThirdPartyAuth.Checked = True Then
                    loUsrDalveZoDet.ctxtRgThirdPartyMobile.Enabled = True
                    loUsrDalveZoDet.ctxtRgThirdPartyName.Enabled = True
                    loUsrDalveZoDet.ctxtRgThirdPartyPhone.Enabled = True
                    loUsrDalveZoDet.ctxtThirdPartyRelation.Enabled = True
                    loUsrDalveZoDet.ctxtRgThirdPartyPan.Enabled = True


                Else
                    loUsrDalveZoDet.ctxtRgThirdPartyMobile.Enabled = False
                    loUsrDalveZoDet.ctxtRgThirdPartyName.Enabled = False
                    loUsrDalveZoDet.ctxtRgThirdPartyPhone.Enabled = False
                    loUsrDalveZoDet.ctxtThirdPartyRelation.Enabled = False
                    loUsrDalveZoDet.ctxtRgThirdPartyPan.Enabled = False
                End If


            End If

            ' The address line limits follow leAcType. Values 4 and 5 cap all six lines at 36
            ' characters. Every other value, including 6 and 7 that also show the NSDL page, caps
            ' them at 50.
            If leAcType.EditValue = 4 Or leAcType.EditValue = 5 Then

                loUsrGenInfo.ctxtGenpermline1.Properties.MaxLength = 36
                loUsrGenInfo.ctxtGenpermline2.Properties.MaxLength = 36
                loUsrGenInfo.ctxtGenpermline3.Properties.MaxLength = 36
                loUsrGenInfo.ctxtGencorreline1.Properties.MaxLength = 36
                loUsrGenInfo.ctxtGencorreline2.Properties.MaxLength = 36
                loUsrGenInfo.ctxtGencorreline3.Properties.MaxLength = 36

            Else

                loUsrGenInfo.ctxtGenpermline1.Properties.MaxLength = 50
                loUsrGenInfo.ctxtGenpermline2.Properties.MaxLength = 50
                loUsrGenInfo.ctxtGenpermline3.Properties.MaxLength = 50
                loUsrGenInfo.ctxtGencorreline1.Properties.MaxLength = 50
                loUsrGenInfo.ctxtGencorreline2.Properties.MaxLength = 50
                loUsrGenInfo.ctxtGencorreline3.Properties.MaxLength = 50

            End If

        Catch ex As Exception
            ' Any exception inside the Try skips every remaining step and is passed to
            ' CustomExceptionHandler, so pages and fields can be left partly switched.
            CustomExceptionHandler(ex, Nothing)
        End Try
    End Sub

End Class
