' Drives the SIP client details form: on entry it checks access, clears the controls, fills a
' default SIP reference number and locks several fields, then the browse handler lists records in
' a picker dialog and passes the chosen reference to loadBrowseForm. loadBrowseForm runs two
' queries for that reference, the first filling the header fields and the second feeding the
' details grid. When gcEncryptDecrypt equals ctsEncrypt, each SQL text is encrypted with
' gcSymmetricKey before it is sent, and on entry and in loadBrowseForm it is first suffixed with a
' salt from GetSecureRandom. The methods share the globals gcRandomSalt and giSIPRefno. Option
' Compare Text makes every = and <> on strings here case-insensitive, including the "6042",
' ctsEncrypt and ctsNOMESSAGE checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraNavBar
Imports CCMService.Common
Imports CCMService.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Security

Partial Public Class frmSIPclientDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Private events of this form; of these, only OnBrowse is handled in this part, through the
    ''' Handles clause below.
    ''' </summary>
    Private Event FormOpen As FormOpenEventHandler
    Private Event Initialize As InitializeEventHandler
    Private Event OnBrowse As OnBrowseEventHandler
    Private Event OnExit As OnExitEventHandler

    ''' <summary>
    ''' Closing is refused while blnCancel is False, so the window stays open until that flag
    ''' becomes True.
    ''' </summary>
    Private Sub frmSIPclientDetails_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnCancel = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmSIPclientDetails_OnEntry() Handles Me.OnEntry
        'emulate ON ENTRY

        Dim lcSQL, lcBrowseSQL As String

        Try
            ' If verification fails, the handler leaves before any control is cleared or filled.
            If LDEVENTS.NV_Verification(gcSysMainCode, CC_SIPClientdetails) = False Then Exit Sub

            LD_ClearControls(Me)
            tcSystemcode = CC_SIPClientdetails ' new connection code

            lcSQL = ""
            lcBrowseSQL = ""
            lcSQL = ctsSELECT & ctsSIPClientdetails.ccSIPRefno

            ' The salt goes after ctsSaltSeparator and is stored in gcRandomSalt, and the plain
            ' and encrypted text are both written to the debug log.
            If gcEncryptDecrypt = ctsEncrypt Then
                gcRandomSalt = CStr(GetSecureRandom())
                lcSQL = lcSQL & ctsSaltSeparator & gcRandomSalt
                Logger.WriteLog(LogCategory.Debug, ctsLogPlainSql & lcSQL)
                lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, gcSymmetricKey)
                Logger.WriteLog(LogCategory.Debug, ctsLogEncryptedSql & lcSQL)
            End If

            ' gcEncryptDecrypt is passed through CInt, so it must hold numeric text or the
            ' conversion throws into the Catch below.
            ctxtSIPrefno.Text = ldComboBrowse.GetRecord(lcSQL, CInt(gcEncryptDecrypt))

            LD_EnableChange(Me, True)    ' new connection code added
            LD_EnableDisableToolBar(brMainMenu, NV)

            ' Every toolbar item is checked late-bound as Object, and the one whose Name is "6042"
            ' is hidden.
            For Each itm As Object In brMainMenu.Items
                If itm.Name = "6042" Then
                    itm.Visibility = False

                End If
            Next itm

            ctxtFreqauncy.Text = CC_None

            ' Launcher users get the SIP status fixed to lib_SipStatus and cannot edit it.
            If giuserLevelno = user_level.launcher Then
                cmbSIPstatus.Text = lib_SipStatus
                cmbSIPstatus.Enabled = False
            End If
            ' The authorising user is always the logged-in user and cannot be changed here.
            ctxtAuthoUser.Text = gcUserid
            ctxtAuthoUser.Enabled = False
            dPeriodfrom.Enabled = False
            dPeriodTo.Enabled = False

            ' The grid source is unbound and both period dates are blanked before LoadDetailsgrid
            ' runs.
            grconSIPclientdet.DataSource = Nothing
            dPeriodfrom.Text = ""
            dPeriodTo.Text = ""
            Call LoadDetailsgrid()

            'emulate END ON ENTRY


        Catch ex As Exception
            ' The exception is passed as Object so LD_ErrorTrapping can replace it, but it is not
            ' rethrown, so an error simply ends the handler.
            Dim obj As Object
            obj = ex
            LD_ErrorTrapping(obj, Me)
            ex = CType(obj, Exception)
        End Try

    End Sub

    Private Sub frmSIPclientDetails_OnBrowse() Handles Me.OnBrowse
        Dim lcOnerror As String
        Dim frmBrowse As FrmCommonBrowse = New FrmCommonBrowse
        Dim brRecord As DialogResult
        Dim lcBrowseSQL As String

        Try

            lcOnerror = LDEVENTS.OnErrorGoto(WEB_BROWSE_WORKERBASKET_FILTER)
            '
            lcBrowseSQL = ""
            ' ctsAND acts as the column separator here, giving three columns (ref no, branch name,
            ' UCC code) that match the three widths set below.
            lcBrowseSQL = lcBrowseSQL + ctsSELECT & ctsSIPClientdetails.ccSIPRefno
            lcBrowseSQL = lcBrowseSQL + ctsAND & ctsSIPClientdetails.ccBranchname
            lcBrowseSQL = lcBrowseSQL + ctsAND & ctsSIPClientdetails.ccUccCode
            lcBrowseSQL = lcBrowseSQL + ctsFROM & CC_SIPClientdetails
            lcBrowseSQL = lcBrowseSQL + ctsWHERE & ctsSIPClientdetails.ccBranchname & CtsIsNull
            ' Only launcher users in the LD_Contracts system get an extra SIP-status condition
            ' built by LD_CatsAdd from gcUserSpecCodes.
            If gcSysMainCode = LD_Contracts Then
                If giuserLevelno = user_level.launcher Then
                    lcBrowseSQL = lcBrowseSQL & _
                                  LD_CatsAdd(ctsSIPClientdetails.ccSIPStatus, gcUserSpecCodes)
                End If
            End If

            lcBrowseSQL = lcBrowseSQL & ctsORDERBY & ctsSIPClientdetails.ccSIPRefno
            '
            If gcEncryptDecrypt = ctsEncrypt Then
                LD_DebugPrint(lcBrowseSQL)
                lcBrowseSQL = CommonCryptoEngine.EncryptSql(lcBrowseSQL, gcSymmetricKey)
                LD_DebugPrint(lcBrowseSQL)
            End If

            frmBrowse.pcBrowFormCap = Text
            frmBrowse.pcColWidth = "1.3,2.5,1.3"
            WaitForm.Instance.IsClosed = False
            frmBrowse.pcBrowQuery = lcBrowseSQL
            frmBrowse.pcBrowseInputString = vbNullString
            brRecord = frmBrowse.ShowDialog(Me)

            ' An empty return string means nothing was picked, so the dialog is disposed and no
            ' record is loaded.
            If frmBrowse.pcBrowRetString = String.Empty Then
                frmBrowse.Dispose()
                Exit Sub
            End If
            '
            frmBrowse.Dispose()
            '
            loadBrowseForm(frmBrowse.pcBrowRetString)


        Catch ex As Exception
            Dim obj As Object
            obj = ex
            LD_ErrorTrapping(obj, Me)
            ex = CType(obj, Exception)
        End Try

    End Sub

    ''' <summary>
    ''' Loads one record by SIP reference: the header query fills the fields from row 0, then a
    ''' second query fills the grid.
    ''' </summary>
    Private Sub loadBrowseForm(ByVal lcEnteredValue As String)

        Dim lcSQL As String
        Dim ds As DataTable
        Dim lcoutMessage As System.String

        Try
            ' The grid is reset even when no value is given.
            LoadDetailsgrid()
            lcSQL = ""
            lcoutMessage = ""

            ' In VB, = Nothing on a String is also True for an empty string, so "" exits here too.
            If lcEnteredValue = Nothing Then
                Exit Sub
            End If

            lcSQL = ctsSELECT & ctsAPI & ctsROWNUM
            lcSQL = lcSQL & ctsAND & ctsSIPClientdetails.ccSIPRefno & ctsAND & ctsSynonymPortfmngement.ccfield3
            lcSQL = lcSQL & ctsAND & ctsSIPClientdetails.ccBranchname & ctsAND & ctsSIPClientdetails.ccBranchRegion
            lcSQL = lcSQL & ctsAND & ctsSIPClientdetails.ccUccCode & ctsAND & ctsSynonymClientDetails.ccLongName
            lcSQL = lcSQL & ctsAND & ctsSIPClientdetails.ccperiodfrom & ctsAND & ctsSIPClientdetails.ccperiodto
            lcSQL = lcSQL & ctsAND & ctsSIPClientdetails.ccFrequency & ctsAND & ctsSIPClientdetails.ccSIPStatus
            lcSQL = lcSQL & ctsAND & ctsSIPClientdetails.ccAuthoStatus & ctsAND & ctsSIPClientdetails.ccAuthorisedby
            lcSQL = lcSQL & ctsAND & ctsSIPClientdetails.ccTenure & ctsAND & ctsSIPClientdetails.ccTriggerDate & ctsAND & ctsSIPClientdetails.ccDaterange
            lcSQL = lcSQL & ctsFROM & ctsSIPClientdetails.ccTableName
            ' The value is trimmed and its single quotes doubled, e.g. O'Brien becomes O''Brien,
            ' before the closing quote is appended.
            lcSQL = lcSQL & ctsWHERE & ctsSIPClientdetails.ccSIPRefno & ctsEQUAL & lcEnteredValue.Trim.Replace("'", "''") & ctsSingleQuote

            If gcEncryptDecrypt = ctsEncrypt Then
                gcRandomSalt = CStr(GetSecureRandom())
                lcSQL = lcSQL & ctsSaltSeparator & gcRandomSalt
                Logger.WriteLog(LogCategory.Debug, ctsLogPlainSql & lcSQL)
                lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, gcSymmetricKey)
                Logger.WriteLog(LogCategory.Debug, ctsLogEncryptedSql & lcSQL)
            End If

            ds = LD_ExecuteAdapter(lcSQL, gcUserid, gcbrowsecon, DownloadedData(0), lcoutMessage, gcEncryptDecrypt)
            ' The message must begin with a two-character code; any code other than ctsNOMESSAGE
            ' is shown without its first two characters, e.g. "XXNo data" shows "No data".
            If lcoutMessage.Trim.Substring(0, 2) <> ctsNOMESSAGE Then
                Dim mBoxResult As System.Windows.Forms.DialogResult
                mBoxResult = XtraMessageBox.Show(lcoutMessage.Substring(2).Trim, ctsMessageCaption & Text, MessageBoxButtons.OK)
            End If
            '
            If ds.Rows.Count > 0 Then
                ' Only the first row is used, and its ln_sipno column goes into the global
                ' giSIPRefno.
                giSIPRefno = Trim(ds.Rows(0)("ln_sipno").ToString)

                ctxtSIPrefno.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccSIPRefno).ToString)

                cmbSIPstatus.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccSIPStatus).ToString)
                ctxtBranchname.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccBranchname).ToString)
                ctxtUCCcode.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccUccCode).ToString)
                ctxtClientname.Text = Trim(ds.Rows(0)(ctsSynonymClientDetails.ccLongName).ToString)
                ctxtBranchregion.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccBranchRegion).ToString)
                ' The trimmed text is assigned to DateTime through VB's implicit string-to-date
                ' conversion, so unparsable text throws into the Catch.
                dPeriodfrom.DateTime = ds.Rows(0)(ctsSIPClientdetails.ccperiodfrom).ToString.Trim
                dPeriodTo.DateTime = ds.Rows(0)(ctsSIPClientdetails.ccperiodto).ToString.Trim
                ctxtFreqauncy.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccFrequency).ToString)
                ctxtAuthoStatus.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccAuthoStatus).ToString)
                ctxtAuthoUser.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccAuthorisedby).ToString)
                ctxtTenure.Text = Trim(ds.Rows(0)(ctsSIPClientdetails.ccTenure).ToString)
                leTriggerDate.EditValue = Trim(ds.Rows(0)(ctsSIPClientdetails.ccTriggerDate).ToString)

                ' The grid query is built only when the header query returned a row; otherwise the
                ' method exits and leaves the grid as LoadDetailsgrid left it.
                lcSQL = ""
                lcSQL = ctsSELECT & ctsAPI & ctsROWNUM
                lcSQL = lcSQL & ctsAND & ctsSynonymnot_details.ccfield2
                lcSQL = lcSQL & ctsFROM & ctsSIPClientdetails.ccTableName
                lcSQL = lcSQL & ctsWHERE & ctsSIPClientdetails.ccSIPRefno & ctsEQUAL & lcEnteredValue.Trim.Replace("'", "''") & ctsSingleQuote
            Else
                Exit Sub
            End If

            If gcEncryptDecrypt = ctsEncrypt Then
                gcRandomSalt = CStr(GetSecureRandom())
                lcSQL = lcSQL & ctsSaltSeparator & gcRandomSalt
                Logger.WriteLog(LogCategory.Debug, ctsLogPlainSql & lcSQL)
                lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, gcSymmetricKey)
                Logger.WriteLog(LogCategory.Debug, ctsLogEncryptedSql & lcSQL)
            End If

            ' lcoutMessage from this call is not checked.
            ds = LD_ExecuteAdapter(lcSQL, gcUserid, gcbrowsecon, DownloadedData(0), lcoutMessage, gcEncryptDecrypt)

            ' The grid is bound only when rows come back, so an empty result keeps the earlier
            ' state.
            If ds IsNot Nothing Then
                If ds.Rows.Count > 0 Then
                    grconSIPclientdet.DataSource = ds.DefaultView
                End If
            End If

        Catch ex As Exception
            Dim obj As Object

            obj = ex
            LD_ErrorTrapping(obj, Me)
            ex = CType(obj, Exception)
        End Try


    End Sub

    ''' <summary>
    ''' Takes four random bytes, shifts right by 8 to keep the top 24 bits (0 to 16777215) and
    ''' divides by 2^24, giving a value in [0, 1), e.g. 0x80000000 &gt;&gt; 8 = 8388608, and 8388608
    ''' / 16777216 = 0.5; the result fits exactly in a Single's 24-bit mantissa.
    ''' </summary>
    Private Function GetSecureRandom() As Single
        Dim lbBytes(3) As Byte
        Using loRng As RandomNumberGenerator = RandomNumberGenerator.Create()
            loRng.GetBytes(lbBytes)
        End Using
        Return CSng((BitConverter.ToUInt32(lbBytes, 0) >> 8) / 16777216.0)
    End Function

End Class
