' Helpers for the holder-move form that check a client against the database and switch which CDSL,
' NSDL and KRA inputs can be edited. Each query follows one path: the SQL is built with single
' quotes doubled. When gcservicemode is "Y", a random trailing SQL comment is appended, and the
' text is logged and encrypted before it is fetched through getDataTable or ClsOracleDB. Results
' leave through a Boolean return, message boxes, the KRA lookups or the shared gnBalance, while
' lnAccounttype and lccurentstatus are only read here. Option Compare Text makes the string
' comparisons in this file case-insensitive, so "y" or "pf" also match.
Option Compare Text

Imports WindowsApplication1.ClsCdslBoCreation
Imports WindowsApplication1.ClsCdslBoCreationmthod
Imports WindowsApplication1.clsCdslCorpBOCreationMethods
Imports WindowsApplication1.ClassNameES
Imports WindowsApplication1.ClassNSDLDpcreationmethods
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Security.Cryptography
Imports DevExpress.Spreadsheet
Imports WindowsApplication1.loadcombos
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Windows.Forms

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' CDSL status matched against gencomtable.txtcdslstatus in chkdpcbsetc; nothing in this file
    ''' assigns it, so it must hold the wanted status before that call.
    ''' </summary>
    Dim lccurentstatus As String

    ''' <summary>
    ''' Returns False when the client's lnAccounttype clashes with the DP/CP account found for the
    ''' same PAN and status, and True otherwise. A usable row first shows a message, then the Select
    ''' Case decides: lnAccounttype 2 or 4 against intaccountwithcdsl 1 gives False, as does
    ''' lnAccounttype 1 against 2 or 4, while lnAccounttype 3 against 1 still returns True after the
    ''' message.
    ''' </summary>
    Friend Function chkdpcbsetc() As Boolean
        Try
            Dim lnaccountwithcdsl As Integer
            Dim ds As DataTable = New DataTable
            Dim lcSql As String = ""

            lcSql = "select * from gencomtable A INNER JOIN UIACCOUNTTYPE B " & vbLf
            ' NVL lets a gencomtable row with a null intaccountwithcdsl join the UIACCOUNTTYPE row
            ' keyed 0 instead of dropping out of the join.
            lcSql = lcSql & "         on nvl(a.intaccountwithcdsl,0)=b.intaccountwithcdsl  " & vbLf
            lcSql = lcSql & "          and nvl(a.genpan,'ZZZZZZZZZZ')='" & Replace(frmblankform.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
            lcSql = lcSql & "         and a.txtcdslstatus='" & Replace(lccurentstatus, "'", "''") & "'"

            ' In service mode the random number follows "--", so it sits inside a SQL comment and
            ' leaves the query unchanged; it alters the text that is encrypted and is kept in
            ' gcrandomno.
            If gcservicemode = "Y" Then
                gcrandomno = CStr(Rnd())
                lcSql = lcSql & "--" & gcrandomno
                Logger.WriteLog(LogCategory.Debug, "Sql Before Encryption : " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "LDCCMSERVICE")
                Logger.WriteLog(LogCategory.Debug, "Sql After Encryption : " & lcSql)
            End If

            ds = getDataTable(lcSql, gcservicemode)

            If ds IsNot Nothing Then
                If ds.Rows.Count > 0 Then
                    ' Both columns must be non-blank; a DBNull cell becomes an empty string
                    ' through ToString, so a row with either value missing skips the check and the
                    ' function returns True.
                    If ds.Rows(0)("accounttype").ToString.Trim <> "" And ds.Rows(0)("intaccountwithcdsl").ToString.Trim <> "" Then
                        ' CInt throws on a non-numeric value, which sends control to the Catch
                        ' below.
                        lnaccountwithcdsl = CInt(ds.Rows(0)("intaccountwithcdsl").ToString.Trim)
                        XtraMessageBox.Show("Please Block/Debllock The DP/CP Account" & Convert.ToString(ds.Rows(0)("accounttype")).Trim, "Information")
                        Select Case True
                            Case ((lnAccounttype = 2 Or lnAccounttype = 4) And lnaccountwithcdsl = 1)
                                Return False
                            Case (lnAccounttype = 1 And (lnaccountwithcdsl = 2 Or lnaccountwithcdsl = 4))
                                Return False
                        End Select
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            ' After the handler the function ends without a Return, so it yields the Boolean
            ' default False, the same result as a clash.
            CATCHEXCEPTION(ex, Nothing)
        End Try
    End Function

    Friend Sub showsignature()
        Try
            ' The signature lookup runs only for account types 2, 3, 6 and 7; other types skip it
            ' without a message.
            If lnAccounttype = 2 Or lnAccounttype = 3 Or lnAccounttype = 6 Or lnAccounttype = 7 Then
                Dim ds As DataTable = New DataTable
                Dim lcSql As String = ""

                ' Only signature rows whose Tdtcontactdate falls within four months before the
                ' database's current date count; for example, with sysdate in mid-June, rows from
                ' mid-February onward qualify.
                lcSql = "  SELECT * FROM zensatro.dptxn_customerSign WHERE Tdtcontactdate >= ADD_MONTHS(sysdate, -4)  "
                lcSql = lcSql & ""
                lcSql = lcSql & ""
                lcSql = lcSql & "  AND GENPAN='" & Replace(frmblankform.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                ' The BO ID filter is added only when the CDSL BO ID box is filled, so a blank box
                ' matches on PAN alone.
                If frmblankform.loUsrCDSLDetails.ctxtcdslboid.Text.Trim <> "" Then lcSql = lcSql & "  AND CDSLBOID='" & Replace(frmblankform.loUsrCDSLDetails.ctxtcdslboid.Text.Trim, "'", "''") & "'"

                If gcservicemode = "Y" Then
                    gcrandomno = CStr(Rnd())
                    lcSql = lcSql & "--" & gcrandomno
                    Logger.WriteLog(LogCategory.Debug, "Sql Before Encryption : " & lcSql)
                    lcSql = CommonCryptoEngine.EncryptSql(lcSql, "LDCCMSERVICE")
                    Logger.WriteLog(LogCategory.Debug, "Sql After Encryption : " & lcSql)
                End If

                ds = getDataTable(lcSql, gcservicemode)
                ' Only the first returned row is read, and the message names its accounttype.
                If ds.Rows.Count > 0 Then
                    If ds.Rows(0)("accounttype").ToString.Trim <> "" Then
                        Dim confirm As DialogResult = XtraMessageBox.Show("Account Opening Form Of " & _
                                    Convert.ToString(ds.Rows(0)("accounttype")).Trim, "Information")

                    End If
                End If
            End If
        Catch ex As Exception
            CATCHEXCEPTION(ex, Nothing)
        End Try


    End Sub
    ''' <summary>
    ''' Sets the Enabled state of every dividend bank input on the CDSL details control to the same
    ''' flag.
    ''' </summary>
    Public Sub Enablecdslbankdetails(lbenable As Boolean)
        loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = lbenable
        loUsrCDSLDetails.lecdsldivibankactype.Enabled = lbenable
        loUsrCDSLDetails.lblcdsldivibankname.Enabled = lbenable
    End Sub
    ''' <summary>
    ''' Makes the CDSL and NSDL grids editable or read-only together, with two exceptions handled
    ''' below.
    ''' </summary>
    Public Sub EnableDisablegrids(lbenable As Boolean)
        loUsrCDSLDetails.grvwcdslmasterpoa.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslfeesdetails.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslfreeze.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwUCCDetails.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grVwcdslsmsinfo.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslautoemail.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grVwcdslsharinginfo.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grVwcdslindivbrkup.OptionsBehavior.Editable = lbenable
        ' The exchange CM ID grid becomes editable only when the SMS trust box is ticked, but it
        ' is locked on every disable; enabling with the box clear leaves it in its current state.
        If lbenable = True Then
            If loUsrCDSLDetails.chkCDSLSMSTrust.Checked Then
                loUsrCDSLDetails.grvwcdslexchCMID.OptionsBehavior.Editable = lbenable
            End If
        Else
            loUsrCDSLDetails.grvwcdslexchCMID.OptionsBehavior.Editable = lbenable
        End If
        loUsrCDSLDetails.rdgcdslDISFlag.Enabled = lbenable

        ' The NRI multiple-reference and dividend bank grids are only locked here; a call with
        ' True leaves them as they were.
        If lbenable = False Then
            loUsrCDSLDetails.grvwcdslmultiplereffornri.OptionsBehavior.Editable = lbenable
            loUsrCDSLDetails.grvwcdsldividendbankdetails.OptionsBehavior.Editable = lbenable
        End If

        loUsrNSDLDetails.grvwnsdlfeesdetails.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlpoadet.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlsmsdetails.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlcoparcener.OptionsBehavior.Editable = lbenable
    End Sub
    ''' <summary>
    ''' Copies a state chosen on the general-info tab into the matching KRA state lookup: "PF" uses
    ''' the permanent state, "CR" the correspondence state, and any other code does nothing. The
    ''' state's display text is mapped to the KRA lookup's key, which is stored as a three-digit
    ''' string.
    ''' </summary>
    Sub setkrastate(ByRef lcfield As String)
        Select Case lcfield
            Case "PF"
                Dim lcstate As String = Trim(loUsrGenInfo.leGenpermstate.EditValue)
                ' A DBNull key is treated as no match and leaves the KRA editor unchanged.
                If Not IsDBNull(loUsrKRADetails.lefhkrapfrstate.Properties.GetKeyValueByDisplayText(lcstate)) Then
                    Dim lnstate As Integer = loUsrKRADetails.lefhkrapfrstate.Properties.GetKeyValueByDisplayText(lcstate)
                    ' The key is converted to Integer and left-padded with zeros, so key 7 becomes
                    ' "007" and 27 becomes "027".
                    loUsrKRADetails.lefhkrapfrstate.EditValue = lnstate.ToString().PadLeft(3, "0"c)
                End If
            Case "CR"
                Dim lcstate As String = Trim(loUsrGenInfo.leGencorrestate.EditValue)
                If Not IsDBNull(loUsrKRADetails.lefhkracorraddressstate.Properties.GetKeyValueByDisplayText(lcstate)) Then
                    Dim lnstate As Integer = loUsrKRADetails.lefhkracorraddressstate.Properties.GetKeyValueByDisplayText(lcstate)
                    loUsrKRADetails.lefhkracorraddressstate.EditValue = lnstate.ToString().PadLeft(3, "0"c)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Loads the closing balance for the BO ID on the CDSL tab into the shared gnBalance.
    ''' </summary>
    Private Sub chkdpbobalance()
        Try
            Dim lcerrmsg As String = ""
            Dim ds As DataTable = New DataTable
            Dim lcSql As String = ""

            lcSql = "SELECT * FROM " & _
             "   holdings  " & _
             " WHERE cdslboid = '" & Replace(loUsrCDSLDetails.ctxtcdslboid.Text, "'", "''") & "'"
            If gcservicemode = "Y" Then
                gcrandomno = CStr(Rnd())
                lcSql = lcSql & "--" & gcrandomno
                Logger.WriteLog(LogCategory.Debug, "Sql Before Encryption : " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "LDCCMSERVICE")
                Logger.WriteLog(LogCategory.Debug, "Sql After Encryption : " & lcSql)
            End If

            ' Unlike the other methods in this file, this one calls ClsOracleDB directly with the
            ' global connection string, the provider and the first schema in gcschemas.
            ds = ClsOracleDB.GetOracleDataTable(lcSql, gcconstring, gcprovider, gcschemas(0), lcerrmsg, gcservicemode)

            If ds IsNot Nothing Then
                If ds.Rows.Count > 0 Then
                    ' When no row is found, gnBalance keeps its earlier value. CInt rounds a
                    ' fractional balance half to even, so 2.5 becomes 2 and 3.5 becomes 4, and a
                    ' DBNull balance throws into the Catch.
                    gnBalance = CInt(ds.Rows(0)("CLOSING_BALANCE"))
                End If
            End If
            ds = Nothing

        Catch ex As Exception
            CATCHEXCEPTION(ex, Nothing)
        End Try


    End Sub
End Class
