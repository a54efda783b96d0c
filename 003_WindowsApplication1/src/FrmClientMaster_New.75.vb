' Resets and locks or unlocks the input controls of several detail panels hosted on the client
' master form. clearControlValues unbinds every multi-firm grid and makes its view read-only.
' Outside SIMU mode it also blanks the bank lookups and disables the bank and DP panels.
' enableordisableUserSpec flips the Enabled state of one detail control, chosen by the sender's
' tabPageType, to a single flag. Option Compare Text makes every string comparison in this partial
' class ignore case, so the SIMU check and the tab-type checks match regardless of letter case.
Option Compare Text

Imports CCMS.BL
Imports CCMS.CL
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports CCMS.DL
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Charts.Native
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.XtraNavBar

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode flag read by clearControlValues and compared with LDCUtilityConstants.SIMU. It is
    ''' Friend, so other parts of the form set it before the clear runs, and its value decides
    ''' whether the bank and DP controls are reset.
    ''' </summary>
    Friend lsClientMasterFlag As String

    ''' <summary>
    ''' Returns the multi-firm grids to an empty, read-only state. Grids are unbound first, then
    ''' their views are locked, then bank and DP inputs are reset unless the form is in SIMU mode.
    ''' An exception at any step stops the remaining steps, but the steps already done stay applied.
    ''' </summary>
    Friend Sub clearControlValues()

        Dim lsClientid As String = ""
        Dim lsClientaltcode As String = ""
        Dim lsSchemeCode As String = ""
        Dim lsExchange As String = ""
        Dim liseqno As Integer = 0
        Dim litranseq As Integer = 0
        Try
            ' Setting DataSource to Nothing only detaches each grid, so it shows no rows. Whatever
            ' data was bound is not cleared here, and rebinding a grid shows its rows again.
            loUsrMultiFirm.grConMFBankDetails.DataSource = Nothing
            loUsrMultiFirm.grConMFCarry.DataSource = Nothing
            loUsrMultiFirm.grConMFDelivery.DataSource = Nothing
            loUsrMultiFirm.grConMFDpDetails.DataSource = Nothing
            loUsrMultiFirm.grConMFExchRelatedsett.DataSource = Nothing
            loUsrMultiFirm.grConMFExtra.DataSource = Nothing
            loUsrMultiFirm.grConMFProduct.DataSource = Nothing
            loUsrMultiFirm.grConMFJobbing.DataSource = Nothing
            loUsrMultiFirm.grConMFSegment.DataSource = Nothing
            loUsrMultiFirm.grConMFTurn.DataSource = Nothing
            loUsrMultiFirm.grConMFExchbase.DataSource = Nothing
            loUsrMultiFirm.grconmfSubbrk1and2.DataSource = Nothing
            loUsrMultiFirm.grconMFSubbrk3and4.DataSource = Nothing
            loUsrMultiFirm.grconMFUserDefine.DataSource = Nothing

            ' Locks every grid view, regardless of mode. Any later step that lets the user edit
            ' one of these grids must set Editable back to True on that view.
            loUsrMultiFirm.grVwMFJobbing.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFExchRelatedsett.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFBankDetails.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFCarry.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFProduct.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFDpDetails.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFExtra.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFSegment.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFTurn.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFExchbase.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = False
            loUsrMultiFirm.grVwMFUserDefine.OptionsBehavior.Editable = False

            loUsrMultiFirm.grconmfotherdet.DataSource = Nothing

            ' Runs only when the flag differs from SIMU, compared without regard to case. In SIMU
            ' mode the bank and DP lookups keep their current values and their panels keep their
            ' enabled state.
            If lsClientMasterFlag <> LDCUtilityConstants.SIMU Then

                loUsrMultiFirm.grVwMFDpDetails.OptionsBehavior.Editable = False
                ' This reset also reaches into the loUsrLDDetails control, not only the multi-firm
                ' one.
                loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = False
                ' The lookups are cleared by assigning an empty string to EditValue. The POA flag
                ' editor on the LD control is cleared through Text instead.
                loUsrMultiFirm.leMFbankproduct.EditValue = ""
                loUsrMultiFirm.leMFbankactype.EditValue = ""
                loUsrLDDetails.leldbankpoaflag.Text = ""
                loUsrMultiFirm.leMFBankdefaultmode.EditValue = ""
                ' Disabling the two panels blocks all input inside them, whatever the Enabled
                ' state of their child editors.
                loUsrMultiFirm.pnlMFBankDet.Enabled = False
                loUsrMultiFirm.pnlMFDPDet.Enabled = False
            End If
        Catch ex As Exception
            ' The exception goes to errhandler and is not rethrown, so the caller carries on as if
            ' the clear had finished.
            Call errhandler(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' enable disable entire user spec controls based on the value of booenable boolean flag
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="booEnable"></param>
    Private Sub enableordisableUserSpec(ByVal sender As Object, ByVal booEnable As Boolean)
        ' Only one detail control is touched per call, selected by the sender's tabPageType. A tab
        ' type matching none of the three branches leaves every control unchanged.
        Dim lstockctrl As System.Windows.Forms.Control = Nothing
        Dim ldteffectivedt As Object = Nothing
        Dim lcstatus As Object = Nothing
        Dim lcFlag As Object = Nothing
        Dim lcStatus2 As Object = Nothing
        Dim MatrurityDate As Object = Nothing
        Try

            ' sender is typed Object, so tabPageType is resolved by late binding at run time. A
            ' sender without that member raises an error. A Nothing value makes ToString throw.
            ' Both end in errhandler. The JVDETAILS branch compares without ToUpper, but Option
            ' Compare Text still makes it ignore case.
            If sender.tabPageType.ToString.ToUpper = "USERSPECDETAILS" Then
                'to enable disable the controls on form load and unload
                loUsrSpecDetails.ctxtAgentcode.Enabled = booEnable
                loUsrSpecDetails.ctxtEmployeeCode.Enabled = booEnable
                loUsrSpecDetails.ctxtProductcode.Enabled = booEnable
                loUsrSpecDetails.ctxtSubProductCode.Enabled = booEnable
                loUsrSpecDetails.ctxtPromoCode.Enabled = booEnable
                loUsrSpecDetails.ctxtRMCode.Enabled = booEnable
                loUsrSpecDetails.ctxtchannelcode.Enabled = booEnable

                loUsrSpecDetails.ctxtSCBCode.Enabled = booEnable
                loUsrSpecDetails.ctxtSCBName.Enabled = booEnable
                loUsrSpecDetails.ctxtBankCity.Enabled = booEnable
                loUsrSpecDetails.ctxtLeadCode.Enabled = booEnable
                loUsrSpecDetails.ctxtSOCode.Enabled = booEnable
                loUsrSpecDetails.ctxtChannelPartner.Enabled = booEnable
                loUsrSpecDetails.ctxtEmployerName.Enabled = booEnable
                loUsrSpecDetails.ctxtAddress1.Enabled = booEnable
                loUsrSpecDetails.ctxtAddress2.Enabled = booEnable
                loUsrSpecDetails.ctxtAddress3.Enabled = booEnable
                loUsrSpecDetails.ctxtCity.Enabled = booEnable
                loUsrSpecDetails.ctxtPinCode.Enabled = booEnable
                loUsrSpecDetails.lestatelookup.Enabled = booEnable
                loUsrSpecDetails.ccboProfile.Enabled = booEnable
                loUsrSpecDetails.ccboSchemeType.Enabled = booEnable

                loUsrSpecDetails.ccboCDSILBilling.Enabled = booEnable
                loUsrSpecDetails.ccboBillCategory.Enabled = booEnable
                loUsrSpecDetails.leOccupation.Enabled = booEnable
                loUsrSpecDetails.ddputistatusdate.Enabled = booEnable
                loUsrSpecDetails.ccboStatus.Enabled = booEnable
                loUsrSpecDetails.ccboAccountCategory.Enabled = booEnable
                loUsrSpecDetails.ctxtBankCityName.Enabled = booEnable
                loUsrSpecDetails.ccBoScheme.Enabled = booEnable

                loUsrSpecDetails.ccboLineofBusiness.Enabled = booEnable
                loUsrSpecDetails.ccboeduqualification.Enabled = booEnable
                loUsrSpecDetails.ntxttotalportfolioper.Enabled = booEnable
                loUsrSpecDetails.ntxtinvstduration.Enabled = booEnable

                loUsrSpecDetails.ccborisktolerence.Enabled = booEnable
                loUsrSpecDetails.ccbooverallinvstgoals.Enabled = booEnable
                loUsrSpecDetails.ctxtutisecondaryemail.Enabled = booEnable
                loUsrSpecDetails.chkutisuitabilitycheck.Enabled = booEnable
                loUsrSpecDetails.spnedutisutabilityrating.Enabled = booEnable
                ' The POA checkbox follows booEnable like the other fields. Its checked state then
                ' decides whether the POA detail fields below can be enabled.
                loUsrSpecDetails.chkutipoaflag.Enabled = booEnable
                loUsrSpecDetails.cboutimarketvalueportfolio.Enabled = booEnable

                loUsrSpecDetails.ntxtutiinvexpinotherfields.Enabled = booEnable
                loUsrSpecDetails.ntxtutiinvexpinmf.Enabled = booEnable
                loUsrSpecDetails.ntxtutiinvexpinderivative.Enabled = booEnable
                loUsrSpecDetails.ntxtutiinvexpinstock.Enabled = booEnable
                loUsrSpecDetails.ctxtutiotherresstatus.Enabled = booEnable
                loUsrSpecDetails.ccboutiactype.Enabled = booEnable
                loUsrSpecDetails.ccbouticlienttype.Enabled = booEnable

                ' The POA detail fields are handled asymmetrically. When enabling, they are
                ' switched on only if the POA checkbox is checked. For example, booEnable True
                ' with the box unchecked leaves those fields in whatever state they already had.
                ' When disabling, they are all forced off whatever the checkbox shows.
                If booEnable = True Then

                    If loUsrSpecDetails.chkutipoaflag.Checked = True Then
                        loUsrSpecDetails.ctxtutipoaname.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoacontact.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoamobile.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoapan.Enabled = booEnable
                        loUsrSpecDetails.ddputipoadob.Enabled = booEnable
                        loUsrSpecDetails.ccboutipoarelation.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoaemailid.Enabled = booEnable
                        loUsrSpecDetails.ddputipoadate.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoaaddress1.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoaaddress2.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoaaddress3.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoafinalstatus.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoastate.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoacity.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoacountry.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoastdno.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoaisdno.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoabirthplace.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipincode.Enabled = booEnable
                        loUsrSpecDetails.ctxtutipoaOtherRelation.Enabled = booEnable
                    End If

                Else

                    loUsrSpecDetails.ctxtutipoaname.Enabled = False
                    loUsrSpecDetails.ctxtutipoacontact.Enabled = False
                    loUsrSpecDetails.ctxtutipoamobile.Enabled = False
                    loUsrSpecDetails.ctxtutipoapan.Enabled = False
                    loUsrSpecDetails.ddputipoadob.Enabled = False
                    loUsrSpecDetails.ccboutipoarelation.Enabled = False
                    loUsrSpecDetails.ctxtutipoaemailid.Enabled = False
                    loUsrSpecDetails.ddputipoadate.Enabled = False
                    loUsrSpecDetails.ctxtutipoaaddress1.Enabled = False
                    loUsrSpecDetails.ctxtutipoaaddress2.Enabled = False
                    loUsrSpecDetails.ctxtutipoaaddress3.Enabled = False
                    loUsrSpecDetails.ctxtutipoafinalstatus.Enabled = False
                    loUsrSpecDetails.ctxtutipoastate.Enabled = False
                    loUsrSpecDetails.ctxtutipoacity.Enabled = False
                    loUsrSpecDetails.ctxtutipoacountry.Enabled = False
                    loUsrSpecDetails.ctxtutipoastdno.Enabled = False
                    loUsrSpecDetails.ctxtutipoaisdno.Enabled = False
                    loUsrSpecDetails.ctxtutipoabirthplace.Enabled = False
                    loUsrSpecDetails.ctxtutipincode.Enabled = False
                    loUsrSpecDetails.ctxtutipoaOtherRelation.Enabled = False

                End If

                ' Editing in the bank detail grid and the proof grid follows the same flag as the
                ' editors above.
                loUsrSpecDetails.grvwUTIBankdetails.OptionsBehavior.Editable = booEnable

                loUsrSpecDetails.grvwutiproof.OptionsBehavior.Editable = booEnable

            ElseIf sender.tabPageType.ToString.ToUpper = "IDBIDETAILS" Then

                ' The IDBIDETAILS tab type drives the loUsrNORBENODetails control, not a control
                ' named after NORBENO.
                loUsrNORBENODetails.geSourceBranch.Enabled = booEnable
                ' Every editor and code picker on this control follows booEnable directly, with no
                ' dependency on other field values.
                loUsrNORBENODetails.geProfileCode.Enabled = booEnable
                loUsrNORBENODetails.geDSACode.Enabled = booEnable
                loUsrNORBENODetails.geBankDSTCode.Enabled = booEnable
                loUsrNORBENODetails.geAccessBranch.Enabled = booEnable
                loUsrNORBENODetails.geDealerCode.Enabled = booEnable
                loUsrNORBENODetails.geAgentCode.Enabled = booEnable
                loUsrNORBENODetails.geICMSDSTCode.Enabled = booEnable
                loUsrNORBENODetails.geSourceBankBranch.Enabled = booEnable
                loUsrNORBENODetails.geFranchiseeCode.Enabled = booEnable
                loUsrNORBENODetails.geTeamLeaderAgentCode.Enabled = booEnable
                loUsrNORBENODetails.geTeamLeaderDSTCode.Enabled = booEnable
                loUsrNORBENODetails.ctxtidbiaccountno.Enabled = booEnable
                loUsrNORBENODetails.ctxtDrawnonBank.Enabled = booEnable
                loUsrNORBENODetails.ddpidbichequedate.Enabled = booEnable
                loUsrNORBENODetails.ntxtidbichqamount.Enabled = booEnable
                loUsrNORBENODetails.ccboPayMentMode.Enabled = booEnable
                loUsrNORBENODetails.ctxtidbichqno.Enabled = booEnable

                ' The document proof grid's editability tracks the same flag, so disabling the tab
                ' also locks its rows.
                loUsrNORBENODetails.grvwidbidocumentproof.OptionsBehavior.Editable = booEnable

                ' The corporate name and address fields are toggled together with the rest of this
                ' control.
                loUsrNORBENODetails.ctxtCorporateName.Enabled = booEnable
                loUsrNORBENODetails.ctxtCorporateAddress.Enabled = booEnable

            ElseIf sender.tabPageType = "JVDETAILS" Then

                'Enable or Disable loUsrJVDetails.chkclearjvdetails checkbox
                loUsrJVDetails.chkclearjvdetails.CheckState = False
                ' The clear checkbox is reset to unchecked on every call, both when enabling and
                ' when disabling. The Boolean False becomes the Unchecked state, and only then
                ' does the checkbox's Enabled follow booEnable.
                loUsrJVDetails.chkclearjvdetails.Enabled = booEnable

                loUsrJVDetails.geSchemeDescription.Enabled = booEnable
                loUsrJVDetails.ntxtJrgjvAmt.Enabled = booEnable
                loUsrJVDetails.mnoVelnedexJvNarration.Enabled = booEnable
                loUsrJVDetails.cboVelnedexJVSeries.Enabled = booEnable
                ' The exchange and firm number selectors are disabled whatever booEnable is, so
                ' the user can never change them from here.
                loUsrJVDetails.cboVelnedexJVExchange.Enabled = False
                loUsrJVDetails.cboVelnedexFirmNumber.Enabled = False

                ' The bank details grid becomes editable or read-only along with the other JV
                ' inputs.
                loUsrJVDetails.grVwVelnedexBankDetails.OptionsBehavior.Editable = booEnable
            End If

            lcstatus = Nothing
            lcFlag = Nothing
            lcStatus2 = Nothing
            ldteffectivedt = Nothing
            MatrurityDate = Nothing

        Catch ex As Exception
            ' The error is routed to errhandler and swallowed. Controls toggled before the failure
            ' keep their new state, and the rest keep their old one.
            Call errhandler(ex, Nothing)
        End Try
    End Sub

End Class
