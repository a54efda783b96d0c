' Resets the client master form to a blank new-client entry when the form raises CancelClicked,
' and Option Compare Text makes string comparisons with = and <> in this file case-insensitive, so
' a check such as garrFirmInfo(16) = "S" also matches "s". The handler runs its guards first, in
' order: it quits for the institutional segment, when ACLD_sendkdrcd is "Y", when the user
' declines the confirmation, or when a non-super user fails the rights lookup. Inside one Try
' block it then calls DisableControlRecursive on the form, re-enables the main tabs and clears
' module-level state. It then writes default values into the general, LD, CDSL, NSDL, multi-firm,
' KRA, FATCA and stock-holding user controls. Later steps branch on the firm type in
' garrFirmInfo(16), the account type in leAcType and the user level, and some of them overwrite
' defaults set earlier, so the order of assignments decides each field's final value.
Option Compare Text

Imports System.Windows.Forms
Imports CCMService.Entity
Imports System.Drawing.Imaging
Imports CCMService.Common
Imports TORVEDOR
Imports System.ServiceModel
Imports CCMService.Authentication
Imports WindowsApplication1.clientdetails
Imports DevExpress.Data.Mask
Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
  Inherits DevExpress.XtraEditors.XtraForm
  Implements IMenuDetails

  ''' <summary>
  ''' Handles the form's own CancelClicked event rather than a toolbar click directly; it takes no
  ''' arguments and returns nothing, so callers see its effect only through the form's controls and
  ''' the shared module state it resets.
  ''' </summary>
  Private Sub barbtncancel_ItemClick() Handles Me.CancelClicked

    Dim lcFuncs As New LDcommonFunctions()
    Dim loToolBar As New LDToolBar

    Dim sqlstr As String = ""
    Dim dt As DataTable = Nothing

    Dim errStr As String = ""

    ' With text comparison this matches gstrInstitutional in any letter case, and the
    ' institutional segment leaves the form untouched.
    If gstrSegment = gstrInstitutional Then
      Exit Sub
    End If

    ' Validation is switched off before any of the guards below, so it stays off even when a later
    ' check exits without resetting the form.
    loUsrGenInfo.DxValidationProvider1.DisableValidation()

    ' A client flagged "Y" for locker KDR blocks the reset entirely; the user only sees the
    ' warning and the current record stays on screen.
    If ACLD_sendkdrcd = "Y" Then
      Dim msgres As DialogResult = XtraMessageBox.Show("Client Locker KDR set as Y for this Client/Company. ReCheck-Clear Locker KDR if you Edit this Company.")

      Exit Sub
    End If

    Dim strMessage As String = "Do you really want to cancel this action?"
    Dim strReturn As String = ""
    ' The reset goes ahead only when MessageBoxShow returns True; any other answer leaves the form
    ' as it was.
    If (MessageBoxShow(strMessage, strReturn) = False) Then
      Exit Sub
    End If

    ' The rights lookup is skipped for the login "O" and for any user whose gstrSuperUser equals
    ' YesFlag; everyone else must pass it before the form is cleared.
    If gstrLoginName <> "O" Then
      If gstrSuperUser <> YesFlag Then
        sqlstr = String.Empty
        ' The login name is upper-cased and each single quote doubled so it can sit inside a SQL
        ' string literal, for example O'Neil becomes O''NEIL.
        sqlstr = sqlstr & "" & Replace(UCase(gstrLoginName), "'", "''") & ""

        ' When gblnFromWindow converts to 1, a fresh Rnd() value is appended to the query and kept
        ' in the shared gstrRandomKey, the plain query is logged, and only then is the text
        ' encrypted with TableNamePR, so the log holds the readable form.
        If CDbl(gblnFromWindow) = 1 Then
          gstrRandomKey = CStr(Rnd())
          sqlstr = sqlstr & "" & gstrRandomKey
          Logger.WriteLog(LogCategory.Query, "" & sqlstr)
          sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, TableNamePR)
        End If

        ' The lookup always runs against the first firm database, gstrFirmDBs(0); any error text
        ' comes back through errStr, which this method does not inspect.
        dt = mGetDataTable(sqlstr, gstrLoginName, gProviderKey, gstrFirmDBs(0), errStr, gblnFromWindow)
        If Not dt Is Nothing Then
          If dt.Rows.Count > 0 Then
            ' Only the first row decides access: its value is trimmed and upper-cased before the
            ' test, so " a " passes as "A" while any other value shows the no-rights message and
            ' exits after disposing the table.
            If UCase(dt.Rows(0).Item("").ToString.Trim) <> "A" Then
              Dim msgres1 As DialogResult = XtraMessageBox.Show("" & UCase(gstrLoginName) & "You do not have rights for this Type of Client Entry.", Tital & Text)
              dt.Dispose()
              Exit Sub
            End If
          Else
            ' No rows for this login is treated as a refusal, like a wrong rights value.
            XtraMessageBox.Show("" & UCase(gstrLoginName) & "", Tital & Text)
            dt.Dispose()
            Exit Sub
          End If
        Else
          ' A Nothing table from mGetDataTable also refuses the reset, and there is nothing to
          ' dispose on this path.
          XtraMessageBox.Show("" & UCase(gstrLoginName) & "", Tital & Text)
          Exit Sub
        End If
      End If
    End If

    ' Clears the reference before the Try block so the auto-code lookup below starts from Nothing
    ' whichever path the rights check took.
    dt = Nothing
    Try

      ' Everything is disabled first and then the five tab pages are re-enabled; reversing the
      ' order would leave those tabs disabled.
      DisableControlRecursive(Me)

      EnableControl(tabgeneralinfo, True)
      EnableControl(tbpgkradetails, True)
      EnableControl(tbpagFatcaDetails, True)
      EnableControl(tabpageUTIDetails, True)
      EnableControl(tbpagStkHoldPg, True)

      EnableDisablegrids(True)
      ' Client number, client code, CombiID, ActionStatus and the last client code are zeroed or
      ' blanked so that nothing of the previous record drives the next save.
      mnpcommonclientnumber = 0
      mstrclientcode = ""
      CombiID = ""
      ActionStatus = 0
      mstrLastClientCode = ""

      ctxtClientCode.Text = ""

      mstrFormCaption = AppMainTitleName
      pnlformdetails.Enabled = True

      ' The account type starts at EditValue 1 with the caption "New", and the Select Case on
      ' leAcType.EditValue further down depends on this value.
      With leAcType
        .Text = "New"
        .Focus()
        .EditValue = 1
      End With
      leAcType.Enabled = True
      ' DisableTextEditor stops typing in the account type box, so a value can only be chosen from
      ' its list.
      leAcType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor

      ctxtclientname.Enabled = False

      ' The save buttons are disabled after LD_EnableDisableToolBar has run, so they end up
      ' disabled whatever that helper set; the name test is case-insensitive under Option Compare
      ' Text.
      loToolBar.LD_EnableDisableToolBar(barmgrclmast, ActiveMDISpaceID)

      For Each d In barmgrclmast.Items
        If d.Name = "barbtnSave" Or d.Name = "barbtnsaveexit" Then
          d.enabled = False
        End If
      Next

      With loUsrGenInfo
        .ddpgendob.Text = ""
      End With

      ' The status bar shows the current time, the trimmed operator name and "New Mode", and the
      ' last-modified caption is blanked.
      barsubitemmodifiedon.Caption = Now
      barsubitemoperatorname.Caption = gstrLoginName.Trim
      barsubitemstatus.Caption = "New Mode"
      barsubitemlastmodidate.Caption = ""

      loUsrGenInfo.chkselectdummyrecord.Enabled = True
      ' Creating a dummy record is disabled only when the firm type is "S" and the user level is
      ' Restricted; every other combination leaves it enabled.
      If garrFirmInfo(16) = "S" Then
        If gUserLevel = UserLevel.Restricted Then
          loUsrGenInfo.chkcreatedummyrecord.Enabled = False
        Else
          loUsrGenInfo.chkcreatedummyrecord.Enabled = True
        End If
      Else
        loUsrGenInfo.chkcreatedummyrecord.Enabled = True
      End If


      lcFuncs = Nothing
      ' When automatic client codes follow the ledger setting, the first row of the lookup is
      ' converted with CLng into ColClientCode3; CLng rounds to the nearest even number at halves,
      ' so 41.5 gives 42 and 42.5 gives 42.
      If gstrAutoClientCode = gstrLedger Then
        sqlstr = String.Empty
        sqlstr = sqlstr & ""

        If CDbl(gblnFromWindow) = 1 Then
          gstrRandomKey = CStr(Rnd())
          sqlstr = sqlstr & "" & gstrRandomKey
          Logger.WriteLog(LogCategory.Query, "" & sqlstr)
          sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, TableNamePR)
        End If

        dt = mGetDataTable(sqlstr, gstrLoginName, gProviderKey, gstrFirmDBs(0), errStr, gblnFromWindow)
        If Not dt Is Nothing Then
          ColClientCode3 = CLng(dt.Rows(0).Item(""))
          dt.Dispose()
        End If
      End If
      dt = Nothing

      ' These date pickers default to today, written out as day/month/year text and converted back
      ' to a Date.
      loUsrNSDLDetails.ddpnsdlacopeningdt.DateTime = CType(Format(Today, "dd/MM/yyyy"), Date)
      loUsrCDSLDetails.ddpcdslaccountopeningdate.DateTime = CType(Format(Today, "dd/MM/yyyy"), Date)
      loUsrLDDetails.ddpldauthorizationdate.DateTime = CType(Format(Today, "dd/MM/yyyy"), Date)
      loUsrCDSLDetails.ddpCDSLConsentBSDAOptOut.DateTime = CType(Format(Today, "dd/MM/yyyy"), Date)
      loUsrNSDLDetails.ddpNSDLConsentdateBSDAoptout.DateTime = CType(Format(Today, "dd/MM/yyyy"), Date)

      ' Ledger firms get blank agreement and closure dates; other firms get today as the agreement
      ' date and a fixed closure date entered as text.
      If garrFirmInfo(16) = gstrLedger Then
        loUsrLDDetails.ddpldclosuredate.Text = ""
        loUsrLDDetails.ddplddateofagreement.Text = ""
      Else
        loUsrLDDetails.ddplddateofagreement.DateTime = CType(Format(Today, "dd/MM/yyyy"), Date)
        loUsrLDDetails.ddpldclosuredate.Text = "31/12/2078"
      End If

      loUsrCDSLDetails.ddpcdslrbidate.Text = "31/12/2078"

      mstrClientSegment = "N"

      loUsrCDSLDetails.ntxtcdslproduct.Text = "DP"

      loUsrLDDetails.leldNBFCfinancialpickup.Text = "NO"
      loUsrLDDetails.leldNBFCfinancialpickup.EditValue = "NO"


      loUsrLDDetails.leldclientpaycategory.Text = "New"
      loUsrLDDetails.leldclientpaycategory.EditValue = "New"

      loUsrLDDetails.leldinterestfreq.Text = "Select"
      loUsrLDDetails.leldinterestfreq.EditValue = "Select"

      ' Most lookups below are given both an EditValue key and a display Text, and the two can
      ' differ, as with staff relative "1" shown as "None" or mandatory phone "N" shown as "No".
      loUsrLDDetails.leldclientriskprofile.EditValue = "--Select--"
      loUsrLDDetails.leldclientriskprofile.Text = "--Select--"
      loUsrLDDetails.leldbuytrades.Text = "No"
      loUsrLDDetails.leldbuytrades.EditValue = "No"
      loUsrLDDetails.leldsalestrades.Text = "No"
      loUsrLDDetails.leldsalestrades.EditValue = "No"

      loUsrLDDetails.lelddematstatusquo.EditValue = "Pro"
      loUsrLDDetails.lelddematstatusquo.Text = "Pro"

      loUsrLDDetails.lelduccclientcategory.Text = "Normal"
      loUsrLDDetails.lelduccclientcategory.EditValue = "Normal"
      loUsrLDDetails.leldbankname.Text = ""
      loUsrLDDetails.leldbankname.EditValue = ""

      loUsrLDDetails.leldbankpoaflag.Text = ""
      loUsrLDDetails.leldbankpoaflag.EditValue = ""

      loUsrLDDetails.leldbankproddesc.EditValue = "--Select--"
      loUsrLDDetails.leldbankproddesc.Text = "--Select--"

      loUsrLDDetails.leldbankactype.Text = ""
      loUsrLDDetails.leldbankactype.EditValue = ""

      loUsrLDDetails.lblldDepositoryname.Visible = False
      loUsrLDDetails.leldbankdefaultmode.EditValue = "-"
      loUsrLDDetails.leldbankdefaultmode.Text = "-"

      loUsrLDDetails.leldauthorizationtype.Text = "RGM"
      loUsrLDDetails.leldauthorizationtype.EditValue = "RGM"
      loUsrLDDetails.leldatuthoclientstatus.Text = "Active"
      loUsrLDDetails.leldatuthoclientstatus.EditValue = "Active"

      loUsrCDSLDetails.lecdslcustsubstatus.EditValue = "Single"
      loUsrCDSLDetails.lecdslcustsubstatus.Text = "Single"
      loUsrCDSLDetails.lecdslcustcategory.EditValue = "Normal"
      loUsrCDSLDetails.lecdslcustcategory.Text = "Normal"

      loUsrCDSLDetails.lecdslstaffrelative.EditValue = "1"
      loUsrCDSLDetails.lecdslstaffrelative.Text = "None"

      loUsrCDSLDetails.lecdslnationality.EditValue = "1"
      loUsrCDSLDetails.lecdslnationality.Text = "Indian"

      loUsrCDSLDetails.lecdsleducation.EditValue = "6"
      loUsrCDSLDetails.lecdsleducation.Text = "Others"

      loUsrCDSLDetails.lecdslsex.EditValue = "0"
      loUsrCDSLDetails.lecdslsex.Text = "Male"

      loUsrCDSLDetails.lecdsloccupation.EditValue = "C"
      loUsrCDSLDetails.lecdsloccupation.Text = "Others"

      loUsrCDSLDetails.lecdsldivibankactype.EditValue = "1"
      loUsrCDSLDetails.lecdsldivibankactype.Text = "Saving"

      loUsrCDSLDetails.lecdslcurrency.EditValue = "INR"
      loUsrCDSLDetails.lecdslcurrency.Text = "INR"

      loUsrCDSLDetails.lecdslmandatoryphone.Text = "No"
      loUsrCDSLDetails.lecdslmandatoryphone.EditValue = "N"

      ' These "Select" defaults for billing and statement frequency are replaced further down when
      ' the firm type is "S".
      loUsrCDSLDetails.lecdslbillingfrequency.Text = "Select"
      loUsrCDSLDetails.lecdslbillingfrequency.EditValue = "0"

      loUsrCDSLDetails.lecdslstatementfrequency.Text = "Select"
      loUsrCDSLDetails.lecdslstatementfrequency.EditValue = "0"

      loUsrNSDLDetails.lensdlcategorytype.Text = "--Select--"
      loUsrNSDLDetails.lensdlcategorytype.EditValue = "-"
      loUsrNSDLDetails.lensdlcategorysubtype.Text = "--Select--"
      loUsrNSDLDetails.lensdlcategorysubtype.EditValue = "-"

      loUsrNSDLDetails.lensdlcategory.EditValue = "-"
      loUsrNSDLDetails.lensdlcategory.Text = "--Select--"

      loUsrNSDLDetails.lensdlbankactype.Text = "Saving"
      loUsrNSDLDetails.lensdlbankactype.EditValue = "1"

      loUsrNSDLDetails.lensdlforeignpreference.Text = "--Select--"
      loUsrNSDLDetails.lensdlforeignpreference.EditValue = "-"

      loUsrNSDLDetails.lensdlbillingfrequency.EditValue = "-"
      loUsrNSDLDetails.lensdlbillingfrequency.Text = "Select"

      loUsrNSDLDetails.lensdloccupation.Text = "--Select--"
      loUsrNSDLDetails.lensdloccupation.EditValue = "-"

      loUsrNSDLDetails.lensdlomitbill.Text = ""
      loUsrNSDLDetails.lensdlomitholdstmt.Text = ""
      loUsrNSDLDetails.lensdlomittranstmt.Text = ""
      loUsrNSDLDetails.lensdlfintranftold.Text = ""
      loUsrNSDLDetails.lensdlspeedesmartcarduser.Text = ""
      loUsrNSDLDetails.lensdlspeedeuserpsw.Text = ""
      loUsrLDDetails.ctxtldpostspanmargintomarginac.Text = ""
      loUsrLDDetails.ctxtonesidebrokerage.Text = ""
      loUsrLDDetails.ctxtinstbackofficecode.Text = ""
      loUsrLDDetails.ctxtprintbill.Text = YesFlag
      loUsrLDDetails.ctxtldprintbranchcontractatho.Text = YesFlag
      loUsrLDDetails.ctxtldprintbranchbillatho.Text = YesFlag
      loUsrLDDetails.ctxtldenableexchangemarginrules.Text = ""
      loUsrLDDetails.ctxtdeliverybrokerage.Text = YesFlag
      loUsrCDSLDetails.ctxtcdsldivibankid.Text = ""
      loUsrLDDetails.ctxtldinternettradingclient.Text = ""
      loUsrLDDetails.ctxtchargeservicetax.Text = ""
      loUsrLDDetails.ctxtcarryforwardbrokerage.Text = ""
      loUsrLDDetails.ctxtchargeturnovertax.Text = ""
      loUsrLDDetails.ctxtchargeothercharges.Text = ""
      loUsrLDDetails.ctxtchargestampcharges.Text = ""
      loUsrLDDetails.ctxtturnoverbrokerage.Text = ""
      loUsrLDDetails.ctxtfoturnoverbrokerage.Text = ""
      loUsrLDDetails.ctxtparentbroker.Text = ""
      loUsrLDDetails.ctxtbrokerageroundoff.Text = ""
      loUsrLDDetails.ctxtmailinglistincl.Text = ""
      loUsrLDDetails.ctxtowntradingac.Text = ""
      loUsrLDDetails.ctxtinstitutionalclient.Text = ""
      loUsrLDDetails.ctxtfiiclient.Text = ""
      loUsrLDDetails.ctxtwarehousingclient.Text = ""
      loUsrLDDetails.ctxtconsolidatebill.Text = ""
      loUsrLDDetails.ctxtchgcfmargininbill.Text = ""
      loUsrLDDetails.ctxtshowmarginseperately.Text = ""
      loUsrLDDetails.ctxtshowbadlaseperately.Text = ""
      loUsrLDDetails.ctxtchargedailymargininbill.Text = ""
      loUsrLDDetails.ctxtchargevolatilitymargininbill.Text = ""
      loUsrLDDetails.ctxtscripwisebill.Text = ""

      loUsrCDSLDetails.lblcdslbranchname.Visible = False
      loUsrCDSLDetails.lblcdslfamilyname.Visible = False
      loUsrLDDetails.lblldbranchname.Visible = False
      loUsrLDDetails.lblldfamilyname.Visible = False
      loUsrLDDetails.lblldsubgroupname.Visible = False
      loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text = "NA"
      loUsrNSDLDetails.ctxtnsdlotherdetstatus.Enabled = False

      ' The LD branch code always starts as "99" on a new entry.
      loUsrLDDetails.ctxtldbranchcode.Text = "99"
      ' Firm type "S" sets the CDSL annual report key to "1"; any other firm type uses "No".
      If garrFirmInfo(16) = "S" Then
        loUsrCDSLDetails.lecdslannualrpt.EditValue = "1"
      Else
        loUsrCDSLDetails.lecdslannualrpt.EditValue = "No"
      End If

      'tab 6 controles
      loUsrLDDetails.lblsubbroker1name.Enabled = False
      loUsrLDDetails.lblsubbroker2name.Enabled = False
      loUsrLDDetails.lblsubbroker3name.Enabled = False
      loUsrLDDetails.lblsubbroker4name.Enabled = False

      loUsrLDDetails.grpldsubbrokerdetailes1.Enabled = False
      loUsrLDDetails.grpldsubbrokerdetailes2.Enabled = False
      loUsrLDDetails.grpldsubbrokerdetailes3.Enabled = False
      loUsrLDDetails.grpldsubbrokerdetailes4.Enabled = False

      loUsrCDSLDetails.ntxtcdsluserdifineddata5.Enabled = False

      loUsrGenInfo.ctxtGenpermcountry.Text = "0"
      loUsrGenInfo.ctxtGencorrecountry.Text = "0"

      loUsrMultiFirm.ctxtmfdummycode.Enabled = True

      ' Placed after the "Select" defaults above, so for firm type "S" the final values are Daily
      ' with key 1 and M-Monthly with key 4.
      If garrFirmInfo(16) = "S" Then
        loUsrCDSLDetails.lecdslbillingfrequency.EditValue = 1
        loUsrCDSLDetails.lecdslbillingfrequency.Text = "Daily"
        loUsrCDSLDetails.lecdslstatementfrequency.EditValue = 4
        loUsrCDSLDetails.lecdslstatementfrequency.Text = "M-Monthly"
      End If

      ' A firm type of "S" or "s" takes the Else branch, which blanks the address state and city
      ' fields and ticks in-person verification; other set firm types show "None" in those fields
      ' instead.
      If garrFirmInfo(16) <> "" And garrFirmInfo(16) <> "S" And garrFirmInfo(16) <> "S" Then
        loUsrGenInfo.leGenpermstate.EditValue = "None"
        loUsrGenInfo.leGenpermstate.Text = "None"
        loUsrGenInfo.leGencorrestate.EditValue = "None"
        loUsrGenInfo.leGencorrestate.Text = "None"
        loUsrGenInfo.ctxtGencorrecity.Text = "None"
        loUsrGenInfo.ctxtGenpermcity.Text = "None"
      Else
        loUsrGenInfo.leGenpermstate.EditValue = ""
        loUsrGenInfo.leGenpermstate.Text = ""
        loUsrGenInfo.leGencorrestate.EditValue = ""
        loUsrGenInfo.leGencorrestate.Text = ""
        loUsrGenInfo.ctxtGencorrecity.Text = ""
        loUsrGenInfo.ctxtGenpermcity.Text = ""
        loUsrLDDetails.chkldinpersonverification.CheckState = CheckState.Checked
      End If

      loUsrGenInfo.leGenprefix.EditValue = "None"
      loUsrGenInfo.leGenprefix.Text = "None"

      'Deny Trading
      loUsrLDDetails.ntxtturnoverlimit.Text = 0
      loUsrLDDetails.ntxtnetexposure.Text = 0
      loUsrLDDetails.ntxtmarktomarket.Text = 0
      loUsrLDDetails.ntxtturnovermarginper.Text = 0
      loUsrLDDetails.ntxtnetmarginperc.Text = 0
      loUsrLDDetails.ntxtnetworth.Text = 0
      loUsrLDDetails.ntxtturnovertimes.Text = 0
      loUsrLDDetails.ctxtfinancialmarginac.Text = 0

      loUsrLDDetails.ctxtwappassword.Text = ""
      loUsrLDDetails.ctxtreconfirmwappassword.Text = ""
      loUsrLDDetails.ctxtincomiingno1.Text = ""
      loUsrLDDetails.ctxtincomiingno2.Text = ""
      loUsrLDDetails.ctxtincomiingno3.Text = ""
      loUsrNSDLDetails.ctxtnsdldprefno.Text = ""
      ' Both WAP password boxes are blanked and then disabled, so a new entry cannot set them
      ' until other code enables them.
      loUsrLDDetails.ctxtwappassword.Enabled = False
      loUsrLDDetails.ctxtreconfirmwappassword.Enabled = False

      loUsrLDDetails.ctxtldclientpassword.Text = ""
      loUsrLDDetails.ctxtldconfirmationpassword.Text = ""
      loUsrCDSLDetails.ctxtcdslclstatus.Text = "E-Signed DIS"
      loUsrCDSLDetails.ctxtcdslconfwaived.Text = "Yes"
      loUsrCDSLDetails.ctxtcdsldividendflag.Text = YesFlag
      loUsrCDSLDetails.ctxtcdsldivibankecsflag.Text = YesFlag
      loUsrCDSLDetails.ntxtcdsluserdifineddata3.Text = 0


      'Old variables resetting 
      OldClientCode3 = 0
      mnOldjob2 = 0
      mnOldjob3 = 0
      mnOldjob4 = 0
      mnOlddel1 = 0
      mnOlddel2 = 0
      mnOlddel3 = 0
      mnOlddel4 = 0
      mnOldfut1 = 0
      mnOldfut2 = 0
      mnOldfut3 = 0
      mnOldfut4 = 0
      mnOldopt1 = 0
      mnOldopt2 = 0
      mnOldopt3 = 0
      mnOldopt4 = 0
      mnOldSLBM1 = 0
      mnOldSLBM2 = 0
      mnOldSLBM3 = 0
      mnOldSLBM4 = 0
      mnFocusrow = 0

      'set unchecked
      loUsrGenInfo.chkGenSameasCorresp.CheckState = CheckState.Unchecked
      loUsrLDDetails.chkldcontactinfoactiveclient.CheckState = CheckState.Checked
      loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
      loUsrGenInfo.chkGenclminorflag.Enabled = False
      loUsrGenInfo.chkselectdummyrecord.CheckState = CheckState.Unchecked
      loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdsldeletepoa.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdslinstakyc.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdslshaddraspercorre.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdslshaddrasperpermnt.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdslthaddraspercorre.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdslthaddrasperpermnt.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdslnomineeminorflag.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdsl2ndnomminor.CheckState = CheckState.Unchecked
      loUsrCDSLDetails.chkcdsl3rdnomminor.CheckState = CheckState.Unchecked
      loUsrNSDLDetails.chknsdladdresssameascorre.CheckState = CheckState.Unchecked
      loUsrNSDLDetails.chknsdladdresssameaspermanent.CheckState = CheckState.Unchecked
      loUsrLDDetails.chkldnmguardsameaspermanan.CheckState = CheckState.Unchecked
      loUsrLDDetails.chkldnmguardsameascorres.CheckState = CheckState.Unchecked
      loUsrLDDetails.chkldnmsameascorresp.CheckState = CheckState.Unchecked
      loUsrLDDetails.chkldnmsameaspermanan.CheckState = CheckState.Unchecked

      ' Each of the four brokerage percentage slots per category starts at FlagNA; the jobbing,
      ' options, futures and delivery percentage boxes and every numeric brokerage box are also
      ' disabled.
      loUsrLDDetails.lejobbing1per.Text = FlagNA
      loUsrLDDetails.lejobbing2per.Text = FlagNA
      loUsrLDDetails.lejobbing3per.Text = FlagNA
      loUsrLDDetails.lejobbing4per.Text = FlagNA

      loUsrLDDetails.leoptions1per.Text = FlagNA
      loUsrLDDetails.leoptions2per.Text = FlagNA
      loUsrLDDetails.leoptions3per.Text = FlagNA
      loUsrLDDetails.leoptions4per.Text = FlagNA

      loUsrLDDetails.lefutures1per.Text = FlagNA
      loUsrLDDetails.lefutures2per.Text = FlagNA
      loUsrLDDetails.lefutures3per.Text = FlagNA
      loUsrLDDetails.lefutures4per.Text = FlagNA

      loUsrLDDetails.ledelivery1per.Text = FlagNA
      loUsrLDDetails.ledelivery2per.Text = FlagNA
      loUsrLDDetails.ledelivery3per.Text = FlagNA
      loUsrLDDetails.ledelivery4per.Text = FlagNA

      loUsrLDDetails.leSLBM1per.Text = FlagNA
      loUsrLDDetails.leSLBM2per.Text = FlagNA
      loUsrLDDetails.leSLBM3per.Text = FlagNA
      loUsrLDDetails.leSLBM4per.Text = FlagNA

      loUsrLDDetails.lejobbing1per.Enabled = False
      loUsrLDDetails.lejobbing2per.Enabled = False
      loUsrLDDetails.lejobbing3per.Enabled = False
      loUsrLDDetails.lejobbing4per.Enabled = False

      loUsrLDDetails.leoptions1per.Enabled = False
      loUsrLDDetails.leoptions2per.Enabled = False
      loUsrLDDetails.leoptions3per.Enabled = False
      loUsrLDDetails.leoptions4per.Enabled = False

      loUsrLDDetails.lefutures1per.Enabled = False
      loUsrLDDetails.lefutures2per.Enabled = False
      loUsrLDDetails.lefutures3per.Enabled = False
      loUsrLDDetails.lefutures4per.Enabled = False

      loUsrLDDetails.ledelivery1per.Enabled = False
      loUsrLDDetails.ledelivery2per.Enabled = False
      loUsrLDDetails.ledelivery3per.Enabled = False
      loUsrLDDetails.ledelivery4per.Enabled = False


      loUsrLDDetails.ntxtjobbing1.Enabled = False
      loUsrLDDetails.ntxtjobbing2.Enabled = False
      loUsrLDDetails.ntxtjobbing3.Enabled = False
      loUsrLDDetails.ntxtjobbing4.Enabled = False
      loUsrLDDetails.ntxtdelivery1.Enabled = False
      loUsrLDDetails.ntxtdelivery2.Enabled = False
      loUsrLDDetails.ntxtdelivery3.Enabled = False
      loUsrLDDetails.ntxtdelivery4.Enabled = False
      loUsrLDDetails.ntxtoptions1.Enabled = False
      loUsrLDDetails.ntxtoptions2.Enabled = False
      loUsrLDDetails.ntxtoptions3.Enabled = False
      loUsrLDDetails.ntxtoptions4.Enabled = False
      loUsrLDDetails.ntxtfutures1.Enabled = False
      loUsrLDDetails.ntxtfutures2.Enabled = False
      loUsrLDDetails.ntxtfutures3.Enabled = False
      loUsrLDDetails.ntxtfutures4.Enabled = False


      loUsrLDDetails.ntxtSLBM1.Enabled = False
      loUsrLDDetails.ntxtSLBM2.Enabled = False
      loUsrLDDetails.ntxtSLBM3.Enabled = False
      loUsrLDDetails.ntxtSLBM4.Enabled = False

      ' Signature and photo images are cleared so an image from the previous client cannot be
      ' saved with the new one.
      loUsrCDSLDetails.PictureEdit1.Image = Nothing
      loUsrLDDetails.picldsign.Image = Nothing
      loUsrNSDLDetails.imgnsdlbosign.Image = Nothing
      loUsrCDSLDetails.picCDSLPOASign.Image = Nothing

      loUsrNSDLDetails.ctxtnsdlprimaryname.Enabled = False
      loUsrLDDetails.ctxtldrelationshipname.Enabled = False

      ' The validity and change flags are reset to True and the CDSL and bill setup flags to
      ' False, together with the last client code counters, before the grids are cleared.
      mbValidDOB = True
      mbjobbbrok = True
      flgOptions = True
      flgFutures = True
      flgjobbin = True
      flgdelivar = True
      flgextraBrok = True
      flgJVdetails = True
      flgNameChanged = True
      flgSLBM = True
      flgturnoverbrok = True

      flgstrcdsl = False
      flgstrbillldsetup = False
      CYLastClientCode = 0
      CLLastClientCode = 0
      EnableDisablegrids(True)
      ClearGrids()

      grClear()

      grOtherdetailsClear()


      With loUsrMultiFirm
        .leMFbankname.EditValue = ""
        .leMFbankname.Text = ""
        .leMFbankproduct.EditValue = ""
        .leMFbankproduct.Text = ""
        .leMFbankactype.EditValue = ""
        .leMFbankactype.Text = ""
        .leMFbankpoa.EditValue = ""
        .leMFbankpoa.Text = ""
        .ctxtMFbankacno.Text = ""
        .ctxtMFbankbrcode.Text = ""
        .ctxtMFbankmicr.Text = ""
        .ctxtMFDPCode.Text = ""
        .ctxtMFDPID.Text = ""
        .ctxtMFBenaccount.Text = ""
        .lblmfdpname.Text = ""
      End With

      loUsrLDDetails.lblldDepositoryname.Text = ""

      SetRepoGridLookupEdit("", "-", "", "")
      SetRepoGridLookupEdit("", "-", "", "")
      SetRepoGridLookupEdit("", "-", "", "")
      SetRepoGridLookupEdit("", "-", "", "")

      setkradetails()

      ' Only one firm-specific tab is enabled, chosen by comparing the firm type with
      ' gstrIDBCDSLDBF, gstrUTIICLDBF, gstrDalvezoDBF and gstrESpecDBF in that order.
      If garrFirmInfo(16) = gstrIDBCDSLDBF Then
        EnableControl(loUsrNORBENODetails, True)
        tabpageNORBENODetails.PageEnabled = True
      ElseIf garrFirmInfo(16) = gstrUTIICLDBF Then
        EnableControl(loUsrSpecDetails, True)
        tabpageUTIDetails.PageEnabled = True

      ElseIf garrFirmInfo(16) = gstrDalvezoDBF Then
        EnableControl(loUsrDalveZoDet, True)
        tbpagDalvezoSpecific.PageEnabled = True

      ElseIf garrFirmInfo(16) = gstrESpecDBF Then
        EnableControl(loUsrStockHolding, True)
        tbpagStkHoldPg.PageEnabled = True


        ' The stock-holding firm type also gets the key "0" shown as "D-Delivery" and has margin
        ' trading disabled, which is disabled again for all firm types further down.
        loUsrStockHolding.lestockkaf.EditValue = "0"
        loUsrStockHolding.lestockkaf.Text = "D-Delivery"
        loUsrStockHolding.chkMarginTrading.Enabled = False

      End If

      ' The JV details tab is enabled only when gstrjrg is the text "1".
      If gstrjrg = "1" Then
        EnableControl(loUsrJVDetails, True)
        tabpageVELNEDEXDetails.PageEnabled = True
      End If

      Dim strwhere As String = ""
      ' The client relationship list is filled for every account type before the
      ' account-type-specific lists below.
      strwhere = "1 = 1 AND ALE_TYPE = " & "'NTC_CLIENTRELATIONSHIP'"
      FillGridLookEditValues(strwhere)

      ' With EditValue set to 1 earlier in this method, this selects Case 1 unless code run in
      ' between changes it; as an example, Case 3 would fill the POA, bank name, bank product and
      ' account type lists in turn.
      Select Case leAcType.EditValue
        Case 1
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_poa'"
          FillGridLookEditValues(strwhere)

        Case 2
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankname'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankproduct'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_actype'"
          FillGridLookEditValues(strwhere)

        Case 3
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_poa'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankname'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankproduct'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_actype'"
          FillGridLookEditValues(strwhere)

        Case 4
          strwhere = ""
          FillGridLookEditValues(strwhere)

        Case 5
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_poa'"
          FillGridLookEditValues(strwhere)
          strwhere = ""
          FillGridLookEditValues(strwhere)

        Case 6
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankname'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankproduct'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_actype'"
          FillGridLookEditValues(strwhere)
          strwhere = ""
          FillGridLookEditValues(strwhere)

        Case 7
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_poa'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankname'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_bankproduct'"
          FillGridLookEditValues(strwhere)
          strwhere = "ALE_TYPE = " & "'NTC_Multi_firmo_actype'"
          FillGridLookEditValues(strwhere)
          strwhere = ""
          FillGridLookEditValues(strwhere)
      End Select

      dt = Nothing

      loUsrLDDetails.chkldcorporatewitncin.Enabled = False
      loUsrLDDetails.ctxtldcincode.Enabled = False
      loUsrCDSLDetails.cmbcdslbsdaflag.Enabled = False
      loUsrCDSLDetails.ctxtcdslboid.Enabled = False
      loUsrCDSLDetails.ctxtcdslboid.Properties.ReadOnly = True
      loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Enabled = False
      loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Properties.ReadOnly = True

      ' The freeze reason box follows the current state of the freeze checkbox, which this method
      ' does not reset.
      If loUsrCDSLDetails.chkcdslbackofffreez.Checked Then
        loUsrCDSLDetails.ctxtcdslbackofffreezreason.Enabled = True
      Else
        loUsrCDSLDetails.ctxtcdslbackofffreezreason.Enabled = False
      End If

      ' The KRA lookups get the key "1" with blank display text.
      loUsrKRADetails.lefhkraresstatus.EditValue = "1"
      loUsrKRADetails.lefhkraresstatus.Text = ""
      loUsrKRADetails.lefhkrapoliticalconn.EditValue = "1"
      loUsrKRADetails.lefhkrapoliticalconn.Text = ""
      loUsrKRADetails.lefhkradocsubmproof.EditValue = "1"
      loUsrKRADetails.lefhkradocsubmproof.Text = ""
      loUsrKRADetails.ddpfhkranetworthdt.Text = ""

      ' This blanks the authorization type that was set to "RGM" earlier, so the field ends empty
      ' on a new entry.
      loUsrLDDetails.leldauthorizationtype.EditValue = ""
      loUsrLDDetails.leldauthorizationtype.Text = ""

      loUsrKRADetails.lefhkraAppType.EditValue = "--Select--"
      loUsrKRADetails.lefhkraAppType.Text = ""

      '=========='Fatca Details------------------
      If gstrFatcaEnabled = YesFlag Then
        loUsrFATCADet.ctxtFatcaTaxpay1remark.Enabled = False
        loUsrFATCADet.ctxtFatcaTaxpay2remark.Enabled = False
        loUsrFATCADet.ctxtFatcaTaxpay3remark.Enabled = False
        loUsrFATCADet.ctxtFatcaTaxpay4remark.Enabled = False
        loUsrFATCADet.ctxtSHFatcaTaxpay1remark.Enabled = False
        loUsrFATCADet.ctxtSHFatcaTaxpay2remark.Enabled = False
        loUsrFATCADet.ctxtSHFatcaTaxpay3remark.Enabled = False
        loUsrFATCADet.ctxtSHFatcaTaxpay4remark.Enabled = False
        loUsrFATCADet.ctxtTHFatcaTaxpay1remark.Enabled = False
        loUsrFATCADet.ctxtTHFatcaTaxpay2remark.Enabled = False
        loUsrFATCADet.ctxtTHFatcaTaxpay3remark.Enabled = False
        loUsrFATCADet.ctxtTHFatcaTaxpay4remark.Enabled = False
        loUsrFATCADet.leFatcaUccCategory.Properties.DataSource = Nothing
        loUsrFATCADet.leFatcaSHUccCategory.Properties.DataSource = Nothing
        loUsrFATCADet.leFatcaTHUccCategory.Properties.DataSource = Nothing
      End If

      Dim strQuery, strNewCode As String
      ' For the stock-holding firm type with no manual client code set, a new code comes from
      ' mobjClientCodeGenerator using the same random-key and encryption steps, and the code box
      ' is locked so the generated value cannot be edited.
      If garrFirmInfo(16) = gstrESpecDBF And gstrManualClientCode = "" Then
        strQuery = ""
        strQuery = ""

        If CDbl(gblnFromWindow) = 1 Then
          gstrRandomKey = CStr(Rnd())
          strQuery = strQuery & "" & gstrRandomKey
          Logger.WriteLog(LogCategory.Query, "" & strQuery)
          strQuery = CommonCryptoEngine.EncryptSql(strQuery, TableNamePR)
        End If

        strNewCode = mobjClientCodeGenerator.GetRecord(strQuery, CInt(gblnFromWindow))
        ctxtClientCode.Text = strNewCode
        ctxtClientCode.Enabled = False
      End If

      ' Restricted users on the stock-holding firm type get read-only jobbing, delivery, extra and
      ' turnover brokerage grids.
      If gUserLevel = UserLevel.Restricted Then
        If garrFirmInfo(16) = gstrESpecDBF Then
          loUsrLDDetails.grvwldjobbingbrokerage.OptionsBehavior.Editable = False
          loUsrLDDetails.grvwlddeliverybrokerage.OptionsBehavior.Editable = False
          loUsrLDDetails.grvwextrabrokerage.OptionsBehavior.Editable = False
          loUsrLDDetails.grvwldturnoverbrokerage.OptionsBehavior.Editable = False
        End If
      End If

      loUsrStockHolding.chkMarginTrading.Enabled = False

      If garrFirmInfo(16) = gstrESpecDBF Then
        loUsrGenInfo.chkalbkclient.Enabled = False
      End If

      loUsrCDSLDetails.lecdslclearingmemberexchid.Properties.DataSource = Nothing

      ' Segment and exchange rights are reset with 0 only for module types 1, 3, 5 and 7; type 2,
      ' for example, leaves them unchanged.
      Select Case glngModuleType
        Case 1, 3, 5, 7
          SetSegmentRights(0)
          SetExchangeRights(0)
      End Select

    Catch ex As Exception
      ' Anything thrown during the reset goes to mshowerror, and the remaining steps are skipped,
      ' so the form can be left partly reset.
      mshowerror(ex, Nothing)

    End Try

  End Sub


End Class
