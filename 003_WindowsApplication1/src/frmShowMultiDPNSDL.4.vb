' Writes one comma-separated record, built from the controls of UsrNSDLDetails1 and a few
' form-level values (sdpid, sdpname, TransCode, strNomineeFlag, strAuthSignCode, ddpGenDOB), to a
' new timestamped CSV file under ImportDataPath. The file name is kept in the form fields
' strFileTimeStamp and strDPFileName, and the record text in strRecordDPData, so these still hold
' the last values after the method returns. The file gets exactly two lines: the record, then the
' literal text "filler". Any exception is closed off locally and handed to HandleException
' together with the form. Option Compare Text makes string "=" tests case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports System.IO
Imports DevExpress.Spreadsheet
Imports System.Text
Imports DevExpress.Utils

Partial Public Class frmShowMultiDPNSDL
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Column position is the record layout. Every value is appended with a trailing comma,
    ''' including the last one, so the line ends with a comma. Empty slots are written as bare
    ''' commas, so adding, removing or reordering an append shifts every later column.
    ''' </summary>
    Private Sub WriteNSDLCSVFile()
        ' Declared before the Try so the Catch block can close the writer if it was opened before
        ' the failure.
        Dim sw As System.IO.StreamWriter = Nothing
        Try

            Dim strWriteDPData As String = ""
            ' The name has the form day, month, four-digit year, underscore, then 24-hour hours,
            ' minutes and seconds, all from local time. Two calls within the same second produce
            ' the same name, and the second call overwrites the first file because append is
            ' False.
            strFileTimeStamp = Now.ToString("ddMMyyyy_HHmmss") & ".csv"
            strWriteDPData = "DPNSDLCSV_" & strFileTimeStamp
            ' Same value as strWriteDPData. It is stored in form-level state rather than in a
            ' local.
            strDPFileName = "DPNSDLCSV_" & strFileTimeStamp

            ' ImportDataPath is joined by plain concatenation, so it must already end with a path
            ' separator. Passing False truncates any existing file. Encoding.Default writes in the
            ' system's default encoding.
            sw = New System.IO.StreamWriter(ImportDataPath & strWriteDPData, False, System.Text.Encoding.Default)
            ' Reset because the field is form-level and would otherwise still hold the previous
            ' record.
            strRecordDPData = ""

            strRecordDPData &= sdpid & ","
            strRecordDPData &= sdpname & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbranch.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlboid.Text & ","
            ' EditValue.ToString throws if the lookup has no value. The Catch then takes over, and
            ' the file already created on disk is left without a record.
            strRecordDPData &= DirectCast(UsrNSDLDetails1.lensdlcategorytype, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString.Trim & ","
            strRecordDPData &= DirectCast(UsrNSDLDetails1.lensdlcategorysubtype, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString.Trim & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlshortname.Text & ","
            strRecordDPData &= DirectCast(UsrNSDLDetails1.lensdlcategory, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString.Trim & ","
            strRecordDPData &= DirectCast(UsrNSDLDetails1.lensdloccupation, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString.Trim & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlprimaryname.Text & ","
            strRecordDPData &= "," 'SDPRFlgName1
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlfatherhusbandname.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdladdress1.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdladdress2.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdladdress3.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlcity.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlpin.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdltelephone.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlfax.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlshname.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlshfatherhusband.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlthname.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlthfatherhusband.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbpid.Text & ","
            strRecordDPData &= TransCode & ","
            strRecordDPData &= UsrNSDLDetails1.ddpnsdlacopeningdt.Text & "," 'OpeningDate
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlaltemailid.Text & ","
            ' A Checked state gives "Y". Unchecked and Indeterminate both give "N". IIf evaluates
            ' both arms and returns Object, which is then joined to the comma.
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlEstatement.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlshpan.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlthpan.Text & ","
            ' A blank nominee name (after Trim) writes "NO" and fills the nominee slots with
            ' guardian data. Otherwise the slots get strNomineeFlag and the nominee fields. Each
            ' branch writes eight columns, so the columns after it stay in the same place either
            ' way.
            If UsrNSDLDetails1.ctxtnsdlnomineename.Text.Trim = "" Then
                strRecordDPData &= "NO,"
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianname.Text & ","
                ' Both branches take this date from the form-level ddpGenDOB, not from a control
                ' on UsrNSDLDetails1.
                strRecordDPData &= ddpGenDOB.Text & "," 'GuardianDOB
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text & ","

            Else
                strRecordDPData &= strNomineeFlag & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnomineename.Text & ","
                strRecordDPData &= ddpGenDOB.Text & "," 'NomineeDOB
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnomineeaddress1.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnomineeaddress2.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnomineeaddress3.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnomineecity.Text & ","
                strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnomineepin.Text & ","

            End If
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlinstructionflag.CheckState = CheckState.Checked, "Y", "N") + ","
            ' Two empty columns.
            strRecordDPData &= ",,"
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlifsccode.Text & "," 'IFSCCODE
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlcommodityflag.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= DirectCast(UsrNSDLDetails1.lensdlbankactype, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString.Trim & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankname.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankaddress1.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankaddress2.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankaddress3.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankcity.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankpin.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankmicr.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlrbirefno.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ddpnsdlrbiapprdt.Text & "," 'RBIApprovalDate
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlsebiregno.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlitdeductionstatus.Text & ","
            ' Two more empty columns before the change reason.
            strRecordDPData &= ",,"
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlchangereason.Text & "," 'changereason
            ' The opening date is written a second time, from the same control as the earlier
            ' column.
            strRecordDPData &= UsrNSDLDetails1.ddpnsdlacopeningdt.Text & "," 'OpeningDate
            strRecordDPData &= UsrNSDLDetails1.ddpnsdlshdob.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlforeignaddress1.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlforeignaddress2.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlforeignaddress3.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlforeigncity.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlforeignpin.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlforeignphone.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlforeignfax.Text & ","
            ' The minor flag and the guardian block are written whatever the nominee branch chose.
            ' When the nominee name is blank, the guardian name, address, city and pin therefore
            ' appear twice in the record.
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlnomineeminor.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= UsrNSDLDetails1.ddpnsdlnomineeDOB.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianname.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlbankacnumber.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlemail.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlmobile.Text & ","
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlrecannlreport.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlsmsflag.CheckState = CheckState.Checked, "Y", "N") + ","
            ' Two empty columns between the first holder's flags and the authorisation flag.
            strRecordDPData &= ",,"
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlauthoflag.CheckState = CheckState.Checked, "Y", "N") + ","
            ' Taken from form-level state rather than from a control.
            strRecordDPData &= strAuthSignCode & ","
            strRecordDPData &= ",,"
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlshemail.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlshmobile.Text & ","
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlshreceiveannualrpt.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlshsmsflag.CheckState = CheckState.Checked, "Y", "N") + ","
            ' A single empty column precedes the second holder's authorised-signatory count.
            strRecordDPData &= ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlshnoofauthsign.Text & "," 'NoOfAuthSign
            strRecordDPData &= ",,"
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlthemail.Text & ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlthmobile.Text & ","
            strRecordDPData &= IIf(UsrNSDLDetails1.Chknsdlthreceiveannualrpt.CheckState = CheckState.Checked, "Y", "N") + "," ' THRcvAnlRepr
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlthsmsflag.CheckState = CheckState.Checked, "Y", "N") + "," 'THSMS
            ' The third-holder block mirrors the second-holder block: email, mobile, two flags,
            ' one empty column, then the signatory count.
            strRecordDPData &= ","
            strRecordDPData &= UsrNSDLDetails1.ctxtnsdlthnoofauthsign.Text & "," 'ThNoAuthother
            ' Three consecutive empty columns before the family flags.
            strRecordDPData &= ","
            strRecordDPData &= ","
            strRecordDPData &= ","
            ' The family flags are written in the order first holder email, first holder mobile,
            ' second holder email, second holder mobile. The third holder's pair then comes mobile
            ' first and email second.
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlemailfamflag.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= IIf(UsrNSDLDetails1.chkNSDLMobFamFlag.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlshemailfamflag.CheckState = CheckState.Checked, "Y", "N") + "," 'ShEmailFamFlg
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlshmobilefamflag.CheckState = CheckState.Checked, "Y", "N") + "," 'ShMobFamFlg
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlthmobilefamflag.CheckState = CheckState.Checked, "Y", "N") + ","
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlthemailfamflag.CheckState = CheckState.Checked, "Y", "N") + "," 'THEmailFamFlg
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlsaral.CheckState = CheckState.Checked, "Y", "N") + "," 'SARAL
            strRecordDPData &= IIf(UsrNSDLDetails1.Chknsdlproofaddsub.CheckState = CheckState.Checked, "Y", "N") + "," 'ProofAddSub
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlposconf.CheckState = CheckState.Checked, "Y", "N") + "," 'PosConf
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlregssflag.CheckState = CheckState.Checked, "Y", "N") + "," 'REGSSFLAG
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlbsdaflag.CheckState = CheckState.Checked, "Y", "N") + "," 'BSDAFLAG
            strRecordDPData &= IIf(UsrNSDLDetails1.chknsdlautopledge.CheckState = CheckState.Checked, "Y", "N") + "," 'AutoPAYIN
            strRecordDPData &= UsrNSDLDetails1.ddpnsdlthdob.Text & "," 'THDOB
            ' The last value of the record; its trailing comma ends the line. An empty lookup
            ' throws here, as for the other lookups.
            strRecordDPData &= DirectCast(UsrNSDLDetails1.LeNSDLModifyCloReas, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString.Trim & "," 'CloRsn Code
            ' WriteLine adds the line terminator after the record.
            sw.WriteLine(strRecordDPData)
            sw.WriteLine("filler")
            ' Close flushes the buffered text to disk; without it the record may never reach the
            ' file.
            sw.Close()

        Catch ex As Exception
            ' The exception is not rethrown, so callers continue as though the write finished.
            ' strDPFileName and strFileTimeStamp keep the new name even when the file is empty.
            If sw IsNot Nothing Then sw.Close()
            HandleException(ex, Me)
        End Try
    End Sub
End Class
