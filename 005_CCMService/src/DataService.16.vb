' Downloads the five text files for one billing id, with prefixes HRD_, DTL_, VAT_, CDR_ and SUM_,
' into a BillingReceive folder under CCMReportTemplate and reports the outcome as a (success,
' message) tuple.
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService


    ''' <summary>
    ''' Base folder for the download path; a Nothing value concatenates as empty, giving a path that
    ''' starts with the backslash.
    ''' </summary>
    Private CCMReportTemplate As String

    Private Function DownloadBillingReceiveFile(ByVal billingid As String) As Tuple(Of Boolean, String)
        Try
            Dim localPath = ""

            localPath = CCMReportTemplate & "\BillingReceive\"

            ' Files download in fixed order and the method stops at the first failure, so earlier
            ' files stay on disk. Every failure returns the same message, so the caller cannot
            ' tell which file failed.
            If Not FtpDownload(localPath, "HRD_" & billingid & ".txt") Then
                Return New Tuple(Of Boolean, String)(False, "File tidak ditemukan")
            End If

            If Not FtpDownload(localPath, "DTL_" & billingid & ".txt") Then
                Return New Tuple(Of Boolean, String)(False, "File tidak ditemukan")
            End If

            If Not FtpDownload(localPath, "VAT_" & billingid & ".txt") Then
                Return New Tuple(Of Boolean, String)(False, "File tidak ditemukan")
            End If

            If Not FtpDownload(localPath, "CDR_" & billingid & ".txt") Then
                Return New Tuple(Of Boolean, String)(False, "File tidak ditemukan")
            End If

            If Not FtpDownload(localPath, "SUM_" & billingid & ".txt") Then
                Return New Tuple(Of Boolean, String)(False, "File tidak ditemukan")
            End If

            Return New Tuple(Of Boolean, String)(True, "Success")
        Catch ex As Exception
            ' Exceptions are logged with the billing id and stack trace, and only the message is
            ' returned.
            LogWriter(LogCategory.ERROR, "DataService.DownloadBillingReceiveFile - Error downloading data for billing periode: " & billingid & ". " & ex.Message & " " & ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, ex.Message)
        End Try
    End Function

End Class
