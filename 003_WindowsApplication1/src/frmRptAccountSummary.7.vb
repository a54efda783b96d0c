' Handles the date-range pickers, grid appearance, Excel export and workflow-stage counts for the
' account summary form. The two date pickers are checked on Validating and feed
' LoadInwardregister, which formats them and sends five filtered queries over
' VIWFINALOUTWARDTRANSACTION through GetExportCommonDatas. Only the row count of each result is
' kept, shown in one label per stage. When encryption is on, every query gets its own random value
' from GetSecurityValue, stored in the shared PublicVariables.SecurityValue, before it is
' encrypted. Option Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports CCMService
Imports CCMService.Common
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Authentication
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports System.IO.Compression
Imports TORVEDOR.SQLXML
Imports DevExpress.XtraEditors

Partial Public Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Grid appearance scheme store used by cboWindowSetting_EditValueChanged; it must hold an
    ''' instance before that handler runs.
    ''' </summary>
    Private xAppearances As DevExpress.XtraGrid.Design.XAppearances

    ''' <summary>
    ''' Only warns and returns focus to the picker; e.Cancel is never set, so focus can still move
    ''' on after the message.
    ''' </summary>
    Private Sub dtpFromdate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpFromdate.Validating
        Try
            If dtpFromdate.Text <> "" Then
                ' CDate parses the text with the current culture, so unparseable text throws here
                ' and is only logged by the Catch below.
                If CDate(dtpFromdate.Text) > Today Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show("From date cannot greater than today date.", CommonMessage.MsgTitle)
                    dtpFromdate.Focus()
                End If
            Else
                XtraMessageBox.Show("Select Fromdate in Week Range (Mon To Sun)", CommonMessage.MsgTitle)
            End If
        Catch ex As Exception
            PublicVariables.LogException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors dtpFromdate_Validating for the end date, including the same wording about a from
    ''' date in its future-date message.
    ''' </summary>
    Private Sub dtpToDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpToDate.Validating
        Try
            If dtpToDate.Text <> "" Then
                If CDate(dtpToDate.Text) > Today Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show("From date cannot greater than today date.", CommonMessage.MsgTitle)
                    dtpToDate.Focus()
                End If
            Else
                Dim dr As DialogResult
                dr = XtraMessageBox.Show("Select Todate in Week Range (Mon To Sun)", CommonMessage.MsgTitle)
            End If
        Catch ex As Exception
            PublicVariables.LogException(ex, Me)
        End Try
    End Sub

    Private Sub cboWindowSetting_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWindowSetting.EditValueChanged
        ' Forces the grid to build its views first, so MainView exists before its DataSource is
        ' read.
        grAccountSummary.ForceInitialize()

        ' A scheme is applied only once the view has data bound, so changing the setting on an
        ' empty grid does nothing.
        If Not grAccountSummary.MainView.DataSource Is Nothing Then
            xAppearances.LoadScheme(cboWindowSetting.Text, grAccountSummary.MainView)
        End If
    End Sub
    ''' <summary>
    ''' Picks the export path by row count: above 60000 rows the grid goes to a flat file at a path
    ''' the user picks, otherwise LayoutControlUtils handles the export.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grvAccountSummary.RowCount > 60000 Then
                ' The suggested file name is fixed and does not depend on this form or its date
                ' range.
                Dim strPath As String = GetPath("Inward register details")
                PublicVariables.FlatFileExportToExcelDataTable(grvAccountSummary, strPath, CommonMessage.MsgTitle)
                Dim dr = XtraMessageBox.Show(Me, "Excel saved to directory", CommonMessage.MsgTitle & Me.Text, MessageBoxButtons.OK)
            Else
                LayoutControlUtils.ExportToExcelDataTable(grvAccountSummary, Me, True, Nothing, Nothing, False, True, False)
            End If
        Catch ex As Exception
            PublicVariables.LogException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a save dialog limited to .xlsx and returns the chosen path, or an empty string when
    ''' the dialog is not confirmed with OK.
    ''' </summary>
    Private Function GetPath(ByVal Fname As String) As String
        Using FileDiag As New SaveFileDialog
        FileDiag.Filter = "Excel file|*.xlsx"
        FileDiag.FileName = Fname
        If FileDiag.ShowDialog = DialogResult.OK Then
            Return FileDiag.FileName
        End If
        Return ""
        End Using
    End Function
    ''' <summary>
    ''' Builds a random fraction in [0, 1) as text from four cryptographic random bytes. Shifting
    ''' the UInt32 right by 8 keeps the top 24 bits (0 to 16777215), and dividing by 16777216 (2^24)
    ''' scales it below 1. For example, a UInt32 of 2147483648 shifts to 8388608, which gives 0.5
    ''' and the text "0.5". CStr uses the current culture, so the decimal separator can vary.
    ''' </summary>
    Private Shared Function GetSecurityValue() As String
        Dim bytRandom(3) As Byte
        Using oRng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            oRng.GetBytes(bytRandom)
        End Using
        Return CStr(CSng((BitConverter.ToUInt32(bytRandom, 0) >> 8) / 16777216.0))
    End Function
    ''' <summary>
    ''' Fills the five count labels in a fixed order: total entered, maker, verify, transmit and
    ''' reject. Every query selects the same column list and differs only in its WHERE filter, and
    ''' the rows themselves are thrown away after counting.
    ''' </summary>
    Private Sub LoadInwardregister()
        ' Formatting with the invariant culture keeps the yyyy-MM-dd text that SQL CONVERT(DATE,
        ' ...) reads the same way whatever the client locale.
        Dim strFromDate As String = dtpFromdate.DateTime.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        Dim strToDate As String = dtpToDate.DateTime.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        Dim _StrQuery As String = ""
        'Total Inward
        _StrQuery = _StrQuery & "select groupheader,a.ccdimagesfolder,a.ccdnewenteredby,convert(varchar(100), a.ccdnewentereddatetime,120) as ccdnewentereddatetime,a.Ccdmakerby,convert(varchar(100), a.Ccdmakerdatetime,120) as Ccdmakerdatetime,ccdverifiedby,convert(varchar(100), ccdverifieddatetime,120) as ccdverifieddatetime,ccdtransmittedby,convert(varchar(100), ccdtransmitteddatetime,120) as ccdtransmitteddatetime,ccdauthorisedby,convert(varchar(100), ccdauthorisedatetime,120) as ccdauthorisedatetime,convert(varchar(100), ccdperformeddatetime,120) ccdperformeddatetime,ccdperformedby,ccdcurrency,ccdamount,ccdnewenteredby from VIWFINALOUTWARDTRANSACTION a WHERE convert(date,a.ccdnewentereddatetime) BETWEEN CONVERT(DATE,'" & strFromDate & "')"
        ' BETWEEN is inclusive, so rows dated on either end date are counted.
        _StrQuery = _StrQuery & " AND CONVERT(DATE,'" & strToDate & "')"
        ' Each query gets a new security value appended before encryption, and
        ' PublicVariables.SecurityValue is overwritten each time, so it only holds the last
        ' query's value afterwards.
        If PublicVariables.EncryptFlag = CommonConstants.Encryption Then
            PublicVariables.SecurityValue = GetSecurityValue()
            _StrQuery = _StrQuery & CommonConstants.Securityvalue & PublicVariables.SecurityValue
            Logger.WriteLog(LogCategory.Info, "Query before encryption: " & _StrQuery)
            _StrQuery = CommonCryptoEngine.EncryptSql(_StrQuery, CommonConstants.ExportData)
            Logger.WriteLog(LogCategory.Info, "Query after encryption: " & _StrQuery)
        End If
        Dim strError As String
        ' strError is passed to receive error text but is not read in this method, so only the
        ' returned table's row count is used.
        Dim oDT As DataTable = GetExportCommonDatas(_StrQuery, PublicVariables.ModuleName, PublicVariables.Filetype, PublicVariables.GetTokenDetails(0), strError, PublicVariables.EncryptFlag)
        ' The Integer row count is converted to label text through implicit conversion.
        lblTotalInwardcount.Text = oDT.Rows.Count
        oDT.Rows.Clear()
        ''''Total maker Count 
        _StrQuery = ""
        ' Maker count: only rows with a maker name, filtered by maker date instead of entry date.
        _StrQuery = _StrQuery & "Select groupheader,a.ccdimagesfolder,a.ccdnewenteredby,convert(varchar(100), a.ccdnewentereddatetime,120) as ccdnewentereddatetime,a.Ccdmakerby,convert(varchar(100), a.Ccdmakerdatetime,120) as Ccdmakerdatetime,ccdverifiedby,convert(varchar(100), ccdverifieddatetime,120) as ccdverifieddatetime,ccdtransmittedby,convert(varchar(100), ccdtransmitteddatetime,120) as ccdtransmitteddatetime,ccdauthorisedby,convert(varchar(100), ccdauthorisedatetime,120) as ccdauthorisedatetime,convert(varchar(100), ccdperformeddatetime,120) ccdperformeddatetime,ccdperformedby,ccdcurrency,ccdamount,ccdnewenteredby from VIWFINALOUTWARDTRANSACTION a WHERE a.ccdmakerby is not null And convert(date,a.ccdmakerdatetime) BETWEEN CONVERT(DATE,'" & strFromDate & "')"
        _StrQuery = _StrQuery & " AND CONVERT(DATE,'" & strToDate & "')"
        If PublicVariables.EncryptFlag = CommonConstants.Encryption Then
            PublicVariables.SecurityValue = GetSecurityValue()
            _StrQuery = _StrQuery & CommonConstants.Securityvalue & PublicVariables.SecurityValue
            Logger.WriteLog(LogCategory.Info, "Query before encryption: " & _StrQuery)
            _StrQuery = CommonCryptoEngine.EncryptSql(_StrQuery, CommonConstants.ExportData)
            Logger.WriteLog(LogCategory.Info, "Query after encryption: " & _StrQuery)
        End If
        oDT = GetExportCommonDatas(_StrQuery, PublicVariables.ModuleName, PublicVariables.Filetype, PublicVariables.GetTokenDetails(0), strError, PublicVariables.EncryptFlag)
        lblmakerToatal.Text = oDT.Rows.Count
        oDT.Rows.Clear()
        ''''''total verify count
        _StrQuery = ""
        ' Verify count: rows with a verifier, filtered by verification date.
        _StrQuery = _StrQuery & "Select groupheader,a.ccdimagesfolder,a.ccdnewenteredby,convert(varchar(100), a.ccdnewentereddatetime,120) as ccdnewentereddatetime,a.Ccdmakerby,convert(varchar(100), a.Ccdmakerdatetime,120) as Ccdmakerdatetime,ccdverifiedby,convert(varchar(100), ccdverifieddatetime,120) as ccdverifieddatetime,ccdtransmittedby,convert(varchar(100), ccdtransmitteddatetime,120) as ccdtransmitteddatetime,ccdauthorisedby,convert(varchar(100), ccdauthorisedatetime,120) as ccdauthorisedatetime,convert(varchar(100), ccdperformeddatetime,120) ccdperformeddatetime,ccdperformedby,ccdcurrency,ccdamount,ccdnewenteredby from VIWFINALOUTWARDTRANSACTION a WHERE a.ccdverifiedby is not null And convert(date,a.ccdverifieddatetime) BETWEEN CONVERT(DATE,'" & strFromDate & "')"
        _StrQuery = _StrQuery & " AND CONVERT(DATE,'" & strToDate & "')"
        If PublicVariables.EncryptFlag = CommonConstants.Encryption Then
            PublicVariables.SecurityValue = GetSecurityValue()
            _StrQuery = _StrQuery & CommonConstants.Securityvalue & PublicVariables.SecurityValue
            Logger.WriteLog(LogCategory.Info, "Query before encryption: " & _StrQuery)
            _StrQuery = CommonCryptoEngine.EncryptSql(_StrQuery, CommonConstants.ExportData)
            Logger.WriteLog(LogCategory.Info, "Query after encryption: " & _StrQuery)
        End If
        oDT = GetExportCommonDatas(_StrQuery, PublicVariables.ModuleName, PublicVariables.Filetype, PublicVariables.GetTokenDetails(0), strError, PublicVariables.EncryptFlag)
        lblVerifyTotal.Text = oDT.Rows.Count
        oDT.Rows.Clear()
        ''''''Total Transmit Count
        _StrQuery = ""
        ' Transmit count: rows with a transmitter, filtered by transmission date.
        _StrQuery = _StrQuery & "Select groupheader,a.ccdimagesfolder,a.ccdnewenteredby,convert(varchar(100), a.ccdnewentereddatetime,120) as ccdnewentereddatetime,a.Ccdmakerby,convert(varchar(100), a.Ccdmakerdatetime,120) as Ccdmakerdatetime,ccdverifiedby,convert(varchar(100), ccdverifieddatetime,120) as ccdverifieddatetime,ccdtransmittedby,convert(varchar(100), ccdtransmitteddatetime,120) as ccdtransmitteddatetime,ccdauthorisedby,convert(varchar(100), ccdauthorisedatetime,120) as ccdauthorisedatetime,convert(varchar(100), ccdperformeddatetime,120) ccdperformeddatetime,ccdperformedby,ccdcurrency,ccdamount,ccdnewenteredby from VIWFINALOUTWARDTRANSACTION a WHERE a.ccdtransmittedby is not null And convert(date,a.ccdtransmitteddatetime) BETWEEN CONVERT(DATE,'" & strFromDate & "')"
        _StrQuery = _StrQuery & " AND CONVERT(DATE,'" & strToDate & "')"
        If PublicVariables.EncryptFlag = CommonConstants.Encryption Then
            PublicVariables.SecurityValue = GetSecurityValue()
            _StrQuery = _StrQuery & CommonConstants.Securityvalue & PublicVariables.SecurityValue
            Logger.WriteLog(LogCategory.Info, "Query before encryption: " & _StrQuery)
            _StrQuery = CommonCryptoEngine.EncryptSql(_StrQuery, CommonConstants.ExportData)
            Logger.WriteLog(LogCategory.Info, "Query after encryption: " & _StrQuery)
        End If
        oDT = GetExportCommonDatas(_StrQuery, PublicVariables.ModuleName, PublicVariables.Filetype, PublicVariables.GetTokenDetails(0), strError, PublicVariables.EncryptFlag)
        lblTransmitcount.Text = oDT.Rows.Count
        oDT.Rows.Clear()
        '''''''total Reject count
        _StrQuery = ""
        ' Reject count is filtered by a status code and the performed date rather than by a
        ' non-null user column, unlike the three queries before it.
        _StrQuery = _StrQuery & "Select groupheader,a.ccdimagesfolder,a.ccdnewenteredby,convert(varchar(100), a.ccdnewentereddatetime,120) as ccdnewentereddatetime,a.Ccdmakerby,convert(varchar(100), a.Ccdmakerdatetime,120) as Ccdmakerdatetime,ccdverifiedby,convert(varchar(100), ccdverifieddatetime,120) as ccdverifieddatetime,ccdtransmittedby,convert(varchar(100), ccdtransmitteddatetime,120) as ccdtransmitteddatetime,ccdauthorisedby,convert(varchar(100), ccdauthorisedatetime,120) as ccdauthorisedatetime,convert(varchar(100), ccdperformeddatetime,120) ccdperformeddatetime,ccdperformedby,ccdcurrency,ccdamount,ccdnewenteredby from VIWFINALOUTWARDTRANSACTION a where a.strTransactionstatus=566 And convert(date,a.ccdperformeddatetime) BETWEEN CONVERT(DATE,'" & strFromDate & "')"
        _StrQuery = _StrQuery & " AND CONVERT(DATE,'" & strToDate & "')"
        If PublicVariables.EncryptFlag = CommonConstants.Encryption Then
            PublicVariables.SecurityValue = GetSecurityValue()
            _StrQuery = _StrQuery & CommonConstants.Securityvalue & PublicVariables.SecurityValue
            Logger.WriteLog(LogCategory.Info, "Query before encryption: " & _StrQuery)
            _StrQuery = CommonCryptoEngine.EncryptSql(_StrQuery, CommonConstants.ExportData)
            Logger.WriteLog(LogCategory.Info, "Query after encryption: " & _StrQuery)
        End If
        oDT = GetExportCommonDatas(_StrQuery, PublicVariables.ModuleName, PublicVariables.Filetype, PublicVariables.GetTokenDetails(0), strError, PublicVariables.EncryptFlag)
        ' The last table is not cleared, unlike the earlier ones. Each earlier Clear only empties
        ' rows already counted before oDT is reassigned.
        lblrejectcount.Text = oDT.Rows.Count
    End Sub
    Private Sub cboFirmNumber_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFirmNumber.EditValueChanged

        Try
            ' When EditValue is Nothing, the late-bound comparison treats it as an empty string,
            ' so a cleared combo skips the reload as well.
            If cboFirmNumber.EditValue <> "" Then
                ' Any exception from the reload is caught and logged below, so the form stays open
                ' when the summary fails to load.
                LoadAccountSummary()
            End If
        Catch ex As Exception
            PublicVariables.LogException(ex, Me)
        End Try
    End Sub
End Class
