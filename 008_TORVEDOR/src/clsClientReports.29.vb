' Builds the text of stored-procedure execute statements for two date-range reports, with the from
' and to dates embedded as quoted literals. When the optional flag is "1", an "@" and a random
' fraction are appended to the statement, the statement is logged, and the result of EncryptSql is
' returned instead of the plain text. Both methods overwrite the shared _randomSuffix field on
' every flagged call.
Partial Public Class clsClientReports

    Private Shared Function NextRandomSuffixValue() As Single
        Dim bytes(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        ' Keeping the top 24 bits and dividing by 2^24 gives a value in [0, 1), exactly
        ' representable as Single; for example, 0xFFFFFF yields 0.99999994.
        Return CSng((System.BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0R)
    End Function

    Public Function getAutoClientImport(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim cSq As Boolean = False
        ' Doubling single quotes keeps a date such as O'X inside its literal as O''X.
        Dim cSQL As String = "execute lmisreportsv16.rptpkg.getclientimport" + "('" & Replace(p_cFromDate, "'", "''") & "' ," + "'" & Replace(p_cTodate, "'", "''") & "')"

        If gcKSINSQL = "1" Then
            _randomSuffix = NextRandomSuffixValue()
            ' The suffix follows the closing parenthesis, so repeated identical requests differ
            ' before encryption.
            cSQL = cSQL & "@" & _randomSuffix
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Operational, "Key  " & cSQL)
            cSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(cSQL, "True")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Operational, "Key getClientImportforVFO " & cSQL)
        End If
        Return cSQL
    End Function


    Public Function getCIPStatusReport(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim cSq As Boolean = False
        Dim cSQL As String = "execute lmisreportsv16.rptpkg.getCIPStatusReport" + "('" & Replace(p_cFromDate, "'", "''") & "' ," + "'" & Replace(p_cTodate, "'", "''") & "')"

        If gcKSINSQL = "1" Then
            _randomSuffix = NextRandomSuffixValue()
            cSQL = cSQL & "@" & _randomSuffix
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Operational, "Key  " & cSQL)
            cSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(cSQL, "True")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Operational, "Key getClientImportforVFO " & cSQL)
        End If
        Return cSQL
    End Function

End Class
