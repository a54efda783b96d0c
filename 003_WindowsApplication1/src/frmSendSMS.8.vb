' Option Compare Text makes every string comparison in this file case-insensitive. The code reads
' the active default SMS provider's gateway settings into shared fields, fills the provider
' lookup, and resolves the chosen provider's ID when the lookup loses focus. It also writes the
' message grid to a text file, sends one record per call to the server's InsertSMSData, and sets
' or clears the selection cells of the two grids. Each query follows the same steps: an optional
' nonce, debug logging, then encryption before it is run.
Option Compare Text

Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid.Views
Imports CCMService.Common

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Set only in leSMSProvider_Leave, from the matching row's SMS_PROV_ID_INT, or from EditValue
    ''' itself when no row matches.
    ''' </summary>
    Dim mSMSProviderID As Int32
    ''' <summary>
    ''' File name only, without folder, of the file last written by subWriteSmsFile.
    ''' </summary>
    Dim mSMSFile As String

    ''' <summary>
    ''' Runs two queries. The first finds the name of the active default provider. The second reads
    ''' that provider's gateway columns, with the name appended to its text.
    ''' </summary>
    Private Sub subLoadSMSGate()
        Dim v_Query As String = ""
        Dim v_DT As DataTable
        Dim v_SQLConnString As String = ""
        Dim v_Criteria As String = ""
        Try
            v_Query = ""
            v_Query += "SELECT SMS_PROV_NAME_CHR FROM TBLSMSPROVS WHERE" + vbCrLf
            v_Query += "SMS_PROV_ACTIVE_CHR = '1' AND SMS_PROV_DEFLT_CHR = '1'" + vbCrLf
            v_Query += ""
            v_Query += ""
            v_Query += ""
            If gConnectionType = "" Then
                ' The random value is stored in the shared gQueryNonce and appended before
                ' encryption. The query text is logged both before and after encryption.
                gQueryNonce = CStr(Rnd())
                v_Query = v_Query + "" + gQueryNonce
                Logger.WriteLog(LogCategory.Debug, "" + v_Query)
                v_Query = CommonCryptoEngine.EncryptSql(v_Query, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" + v_Query)
            End If
            v_DT = mURFGetDataTable(v_Query, gConnectionType)
            ' If no provider is active and default, the method returns and every gateway field
            ' keeps its previous value.
            If v_DT.Rows.Count = 0 Then Exit Sub
            mSMSProvider = v_DT.Rows(0).Item("SMS_PROV_NAME_CHR").ToString
            v_DT = Nothing
            v_Query = ""
            v_Query += "SELECT SMS_PROV_NAME_CHR,SMS_PROV_GATEALIAS_CHR,SMS_PROV_GATEUSER_CHR, "
            v_Query += "SMS_PROV_GATEPASS_CHR,SMS_PROV_GATECUSTID_CHR,SMS_PROV_SMSID_CHR,SMS_PROV_BRANCHNAME_CHAR,"
            v_Query += "SMS_PROV_MOBILE_CHAR,SMS_PROV_Entity_CHR FROM TBLSMSPROVS WHERE" + vbCrLf
            v_Query += "SMS_PROV_ACTIVE_CHR = '1' AND SMS_PROV_DEFLT_CHR = '1'" + vbCrLf
            v_Query += ""
            v_Query += ""
            v_Query += ""
            v_Query += ""
            v_Query += ""
            v_Query += ""
            ' The name found by the first query is appended directly to the second query's text.
            v_Query = v_Query + "" + mSMSProvider
            If gConnectionType = "" Then
                gQueryNonce = CStr(Rnd())
                v_Query = v_Query + "" + gQueryNonce
                Logger.WriteLog(LogCategory.Debug, "" + v_Query)
                v_Query = CommonCryptoEngine.EncryptSql(v_Query, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" + v_Query)
            End If
            v_DT = mURFGetDataTable(v_Query, gConnectionType)

            ' An empty second result leaves mSMSProvider set by the first query, but all other
            ' fields keep their old values.
            If v_DT.Rows.Count = 0 Then Exit Sub

            ' Only the first row is used. Every field except the name is trimmed.
            mSMSProvider = v_DT.Rows(0).Item("SMS_PROV_NAME_CHR").ToString
            mSMSGateAlias = Trim(v_DT.Rows(0).Item("SMS_PROV_GATEALIAS_CHR").ToString)

            mAliasName = Trim(v_DT.Rows(0).Item("SMS_PROV_GATEUSER_CHR").ToString)
            mPassword = Trim(v_DT.Rows(0).Item("SMS_PROV_GATEPASS_CHR").ToString)
            mCID = Trim(v_DT.Rows(0).Item("SMS_PROV_GATECUSTID_CHR").ToString)
            mSMSID = Trim(v_DT.Rows(0).Item("SMS_PROV_SMSID_CHR").ToString)
            mSMSBRANCH = Trim(v_DT.Rows(0).Item("SMS_PROV_BRANCHNAME_CHAR").ToString)
            mSMSMOBILE = Trim(v_DT.Rows(0).Item("SMS_PROV_MOBILE_CHAR").ToString)
            mSMSEnt = Trim(v_DT.Rows(0).Item("SMS_PROV_Entity_CHR").ToString)
        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an ArrayList of two fixed leading items followed by "||KEY=value" pairs. It sends
    ''' them through gFncCallClient to the first host in gHostNames.
    ''' </summary>
    Private Sub subSendBulkMessage(ByVal vColMobile As String, ByVal vColMessage As String, ByVal vColPermanentAc As String, ByVal vCOLACCTYPE As Integer, ByVal vColChequeNo As String, ByVal vColAccount As Integer, ByVal vColAmount As String, ByVal vColSource As String, ByVal vColTransactiondate As Date, ByVal vColDestination As String, ByVal vColTransactionid As String, ByVal vColCreditAc As Integer)
        Try
            Dim mCol As New ArrayList
            With mCol
                .Add("0")
                .Add("2000")
                ' Val keeps only the leading numeric part, and CStr then drops leading zeros, so
                ' "0123abc" is sent as "123".
                .Add("||MOBILENO=" + CStr(Val(vColMobile)))
                .Add("||MESSAGE=" + vColMessage)
                .Add("||PERMANENTACNO=" + vColPermanentAc)
                .Add("||ACCTTYPE=" + CStr(vCOLACCTYPE))
                .Add("||COLCHEQNO=" + vColChequeNo)
                .Add("||COLACCOUNT=" + CStr(vColAccount))
                .Add("||COLCREDITAMOUNT=" + vColAmount.ToString.Trim)
                .Add("||COLSOURCE=" + vColSource)
                ' The month abbreviation follows the current culture.
                .Add("||COLTRANSACTIONSDATE=" + vColTransactiondate.ToString("dd-MMM-yyyy"))
                .Add("||COLDESTINATION=" + vColDestination)
                .Add("||COLSOURCEID=" + vColTransactionid)
                .Add("||COLCREDITAC=" + CStr(vColCreditAc))
            End With
            Dim mstrReturn As String
            mstrReturn = gFncCallClient("InsertSMSData", mCol, gServerName, gServerPort, gHostNames(0), 1L)
            ' The reply is read as a two-character prefix followed by message text. A reply
            ' shorter than two characters makes Substring throw, and the Catch logs it.
            If mstrReturn.Substring(0, 2) <> "" Then
                XtraMessageBox.Show(mstrReturn.Substring(2), Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Reached only when no message box was shown.
            mCol.Clear()
        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the lookup once. The DataSource check keeps a re-created handle from adding the Name
    ''' column a second time.
    ''' </summary>
    Private Sub leSMSProvider_HandleCreated(sender As Object, e As EventArgs) Handles leSMSProvider.HandleCreated
        Dim v_Query As String = ""
        Dim v_SqlConnstring As String = ""
        Try
            If leSMSProvider.Properties.DataSource Is Nothing Then

                v_Query += "SELECT SMS_PROV_ID_INT, SMS_PROV_NAME_CHR FROM TBLSMSPROVS WHERE SMS_PROV_ACTIVE_CHR='1' ORDER BY SMS_PROV_ID_INT"
                If gConnectionType = "" Then
                    gQueryNonce = CStr(Rnd())
                    v_Query = v_Query + "" + gQueryNonce
                    Logger.WriteLog(LogCategory.Debug, "" + v_Query)
                    v_Query = CommonCryptoEngine.EncryptSql(v_Query, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" + v_Query)
                End If
                With leSMSProvider.Properties
                    .Columns.Add(New LookUpColumnInfo("SMS_PROV_NAME_CHR", 40, "Name"))
                    .DataSource = mfncURFGetDatatable(v_Query, gServerName, gServerPort, gHostNames(0), v_SqlConnstring, gConnectionType).DefaultView
                    .DisplayMember = "SMS_PROV_NAME_CHR"
                    ' The value member is the name, not the ID. EditValue therefore holds a name,
                    ' which leSMSProvider_Leave maps back to SMS_PROV_ID_INT.
                    .ValueMember = "SMS_PROV_NAME_CHR"
                    .ShowPopupShadow = False
                    Dim mWidth As Integer = .BestFit
                    .SearchMode = SearchMode.AutoComplete
                End With
            End If
        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The first loop stops at the first row whose MOBILENO is blank. mintRow then counts the rows
    ''' to write. With rows 0 and 1 filled and row 2 blank, it is 2. With all three rows filled, the
    ''' loop completes and leaves it at 3. With an empty grid it is 0, and the file holds only the
    ''' "end." line.
    ''' </summary>
    Private Sub subWriteSmsFile()
        Dim mintRow As Int32
        Dim mintColumn As Int32
        Dim msRowTotal As String = "0"
        Dim mstrFileData As String = ""
        Try
            With grvwMessage
                For mintRow = 0 To .RowCount - 1
                    If .GetRowCellValue(mintRow, "MOBILENO").ToString.Trim = "" Then Exit For
                Next mintRow
            End With

            ' HH is the 24-hour clock. An existing file with the same name is
            ' deleted first.
            mSMSFile = "MESSAGE" + Format(Now, "dd-MMM-yyyy-HH-mm-ss") + ".txt"
            Dim v_file As String

            ' The name carries the time only to the second, so two writes within the same second
            ' use the same file.
            v_file = mstrBOXFolder + "\" + mSMSFile
            If File.Exists(v_file) Then Kill(v_file)

            ' False truncates any existing file. Encoding.Default writes in the system's default
            ' encoding.
            Using sr As New StreamWriter(v_file, False, System.Text.Encoding.Default)

            ' Despite its name, mintColumn walks rows 0 to mintRow - 1. Each row becomes one
            ' "mobile|message" line.
            For mintColumn = 0 To mintRow - 1
                mstrFileData = ""
                mstrFileData += grvwMessage.GetRowCellValue(mintColumn, "MOBILENO").ToString.Trim + "|"
                mstrFileData += grvwMessage.GetRowCellValue(mintColumn, "MESSAGE").ToString.Trim
                sr.WriteLine(mstrFileData)
            Next mintColumn
            ' The terminator line is written after the last message line.
            sr.WriteLine("end.")
            sr.Close()
            End Using

        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the row whose key equals EditValue and takes its ID.
    ''' </summary>
    Private Sub leSMSProvider_Leave(sender As Object, e As EventArgs) Handles leSMSProvider.Leave
        Try
            Dim v_Row As DataRowView = TryCast(leSMSProvider.Properties.GetDataSourceRowByKeyValue(leSMSProvider.EditValue), DataRowView)
            If v_Row Is Nothing Then
                ' With no matching row, EditValue is converted directly. Nothing gives 0, and a
                ' non-numeric name throws, so the Catch logs it and mSMSProviderID stays
                ' unchanged.
                mSMSProviderID = CInt(leSMSProvider.EditValue)
            Else
                mSMSProviderID = CInt(v_Row.Item("SMS_PROV_ID_INT"))
            End If
        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Writes 1 into the same cell of every row of grvwSMSDetail when checked, and 0 when
    ''' unchecked.
    ''' </summary>
    Private Sub chkSelectAllSend_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAllSend.CheckedChanged
        Try
            If chkSelectAllSend.Checked Then
                For mintRow As Integer = 0 To grvwSMSDetail.RowCount - 1
                    grvwSMSDetail.SetRowCellValue(mintRow, "", 1)
                Next
            Else
                For mintRow As Integer = 0 To grvwSMSDetail.RowCount - 1
                    grvwSMSDetail.SetRowCellValue(mintRow, "", 0)
                Next
            End If
        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same as chkSelectAllSend, but for the rows of grvwViewLog.
    ''' </summary>
    Private Sub chkSelectAllResend_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAllResend.CheckedChanged
        Try
            If chkSelectAllResend.Checked Then
                For mintRow As Integer = 0 To grvwViewLog.RowCount - 1
                    grvwViewLog.SetRowCellValue(mintRow, "", 1)
                Next
            Else
                For mintRow As Integer = 0 To grvwViewLog.RowCount - 1
                    grvwViewLog.SetRowCellValue(mintRow, "", 0)
                Next
            End If
        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Only checking clears the cells. Unchecking changes nothing, and chkSelectAllSend is not
    ''' reset.
    ''' </summary>
    Private Sub chkClearAllSend_CheckedChanged(sender As Object, e As EventArgs) Handles chkClearAllSend.CheckedChanged
        Try
            If chkClearAllSend.Checked Then
                For mintRow As Integer = 0 To grvwSMSDetail.RowCount - 1
                    grvwSMSDetail.SetRowCellValue(mintRow, "", 0)
                Next
            End If
        Catch objException As Exception
            LogError(objException, Me)
        End Try
    End Sub
End Class
