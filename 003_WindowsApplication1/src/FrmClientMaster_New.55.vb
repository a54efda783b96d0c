' Looks up a country code for the DP id in the NSDL details control and stores it in the shared
' gcountrycode. In solution phase 1 the stored-procedure call gets a fresh random suffix, kept in
' gstrCASASecretKey, and is encrypted before DBProcess runs it.
Imports WindowsApplication1.FrmClientMaster_New
Imports CCMService.Common
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports AxFPScan
Imports CCMService
Imports System.Text
Imports WindowsApplication1.CASADocFileUpload
Imports System.Security.Cryptography
Imports DevExpress.RichEdit.Commands
Imports WindowsApplication1.AuthUpload
Imports DevExpress.Tutorials

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Benifical Details Functions"
    Private Sub LoadCountryDetails()
        Try
            Dim gcountryname As String = ""
            Dim dt As New DataTable
            ' A non-alphanumeric character ends the method without a lookup, as the id is
            ' concatenated into the query; an empty id passes, giving an empty argument list.
            For Each dpIdChar As Char In loUsrNSDLDetails.ctxtnsdldpid.Text
                If Not Char.IsLetterOrDigit(dpIdChar) Then Exit Sub
            Next
            Dim query As String = gstrcommonsp + "LoadCountry(" + loUsrNSDLDetails.ctxtnsdldpid.Text + ")"

            If gCASASolutionPhase = 1 Then
                Dim randomBytes(3) As Byte
                Using rng As New RNGCryptoServiceProvider()
                    rng.GetBytes(randomBytes)
                End Using
                ' Top 24 bits over 2^24 give a value in [0, 1): 2147483648 shifts to 8388608,
                ' giving "0.5".
                gstrCASASecretKey = CStr(CSng((BitConverter.ToUInt32(randomBytes, 0) >> 8) / 16777216.0))
                query = query + "" + gstrCASASecretKey
                Logger.WriteLog(LogCategory.Debug, "" + query)
                query = Common.CommonCryptoEngine.EncryptSql(query, "")
            End If
            dt = DBProcess.GetDataTable(query, Gconnection, gOleDBMISConnection, gcABSATYP(0), gcountryname, gCASASolutionPhase)

            If dt IsNot Nothing Then

                If dt.Rows.Count > 0 Then
                    ' With no rows, gcountrycode keeps its previous value.
                    gcountrycode = dt.Rows(0)("CountryCode1")
                End If
                dt.Dispose()
            End If
            dt = Nothing
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub


#End Region
End Class
