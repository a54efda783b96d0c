' Builds SQL SELECT text for master lookups of portfolios, products, profiles, SMS providers and
' consent settings, and returns it as a string without running it. Each public method picks a
' query shape from tnAngleselection. Caller values are spliced into literals after their single
' quotes are doubled. A selector that no Case matches yields an empty string. When gcKSINSQL is
' "ENC$", the text is tagged with a random number, logged and replaced by the output of
' CommonCryptoEngine.EncryptSql. TableNameOf guards the one place where a caller value becomes an
' identifier, which quote-doubling cannot protect.
Imports CCMService.Common
Imports System.Text.RegularExpressions

Partial Public Class clsMasterother

    ''' <summary>
    ''' Trims the name, treating Nothing as empty. It accepts only a letter-led identifier made of
    ''' letters, digits, _, $ or #, with at most one dotted qualifier. For example,
    ''' "ucc.CONSENT_NSE" passes, while "CONSENT ORDER" (a space) or an empty value throws
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function TableNameOf(ByVal tcName As String) As String
        Dim lcName As String = If(tcName, String.Empty).Trim()
        If Not Regex.IsMatch(lcName, "^[A-Za-z][A-Za-z0-9_$#]*(\.[A-Za-z][A-Za-z0-9_$#]*)?$") Then
            Throw New ArgumentException("Invalid table name.", "tcConsent")
        End If
        Return lcName
    End Function

    Public Function getPortfolioMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal lcPortFolioCode As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim mSQL As String = String.Empty
        Select Case tnAngleselection
            Case 1

                mSQL = mSQL & "SELECT PMS_PRT.* FROM PMS_PRT PMS_PRT"
                ' The always-true WHERE 0=0 lets the optional filter below be appended with a
                ' leading AND.
                mSQL = mSQL & " WHERE 0=0 "

                ' The code must not be Nothing, since .Trim is called on it. A blank or all-space
                ' code leaves out the filter and lists every portfolio.
                If lcPortFolioCode.Trim <> String.Empty Then
                    ' Embedded quotes are doubled, so O'Neil becomes 'O''Neil' inside the literal.
                    mSQL = mSQL & " AND PMS_PRT.PRTID='" & Replace(lcPortFolioCode.Trim, "'", "''") & "'"
                End If

                mSQL = mSQL & " ORDER BY PRTID"

        End Select
        If gcKSINSQL = "ENC$" Then
            ''logger
            RandomNum = Rnd()
            ' Appends a comment opener and the Rnd() value, so the plaintext, and hence the
            ' encrypted text, usually differs between calls with the same arguments.
            mSQL = mSQL & " /*" & RandomNum
            Logger.WriteLog(LogCategory.cInfoLevel3, " Before encryption query " & mSQL)
            ' Both the plain and the encrypted text are logged at info level 3, but the caller
            ' receives only the encrypted form.
            mSQL = CommonCryptoEngine.EncryptSql(mSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.cInfoLevel3, " Encrypted query " & mSQL)
        End If

        Return mSQL
    End Function

    Public Function getProductMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal lcProductCode As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim mSQL As String = String.Empty
        Select Case tnAngleselection
            Case 1
                mSQL = mSQL & "SELECT LNPRO_PRO.*, LNPRO_PRO2.SYSID,LNPRO_PRO2.DESCP DESCRIPTION"
                mSQL = mSQL & " FROM LNPRO_PRO LNPRO_PRO"
                mSQL = mSQL & " INNER JOIN LNPRO_PRO2 LNPRO_PRO2 ON LNPRO_PRO.PROID=LNPRO_PRO2.PROID"
                ' Only products whose LNPRO_PRO2 row has ACTIVE=1 are returned.
                mSQL = mSQL & " WHERE LNPRO_PRO2.ACTIVE=1"

                ' An empty code skips both the filter and the ORDER BY, so the full list comes
                ' back unordered. A code made only of spaces skips just the filter and is still
                ' sorted by PROID.
                If lcProductCode <> String.Empty Then
                    If lcProductCode.Trim <> String.Empty Then
                        mSQL = mSQL & " AND LNPRO_PRO.PROID='" & Replace(lcProductCode.Trim, "'", "''") & "'"
                    End If
                End If

                If lcProductCode <> String.Empty Then
                    mSQL = mSQL & " ORDER BY LNPRO_PRO.PROID"
                End If

        End Select
        If gcKSINSQL = "ENC$" Then
            ''logger
            RandomNum = Rnd()
            mSQL = mSQL & " /*" & RandomNum
            Logger.WriteLog(LogCategory.cInfoLevel3, " Before encryption query " & mSQL)
            mSQL = CommonCryptoEngine.EncryptSql(mSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.cInfoLevel3, " Encrypted query " & mSQL)
        End If

        Return mSQL
    End Function

    Public Function getProfileMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal lcProfileCode As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim mSQL As String = String.Empty
        Select Case tnAngleselection
            Case 1
                mSQL = mSQL & "SELECT ODB_PRF.*, ODB_PRF2.DESCP PRFNAME"
                mSQL = mSQL & " FROM ODB_PRF ODB_PRF INNER JOIN ODB_PRF2 ODB_PRF2 ON ODB_PRF.PRFID=ODB_PRF2.PRFID"
                mSQL = mSQL & " WHERE (1=1)"

                ' "<Any>" suppresses both the filter and the ORDER BY, while a blank code drops
                ' only the filter and keeps the sort.
                If lcProfileCode <> "<Any>" Then
                    If lcProfileCode.Trim <> String.Empty Then
                        mSQL = mSQL & " AND ODB_PRF.PRFID='" & Replace(lcProfileCode.Trim, "'", "''") & "'"
                    End If
                End If

                If lcProfileCode <> "<Any>" Then
                    mSQL = mSQL & " ORDER BY ODB_PRF.PRFID"
                End If
            Case 2
                ' Selector 2 takes no code and returns only profiles that have an ODB_PRF3 row
                ' with CODE 'CUS'. DISTINCT collapses the repeats produced when a profile has
                ' several such rows.
                mSQL = mSQL & "SELECT DISTINCT ODB_PRF.*, ODB_PRF2.DESCP PRFNAME FROM ODB_PRF ODB_PRF"
                mSQL = mSQL & " INNER JOIN ODB_PRF2 ODB_PRF2 ON ODB_PRF.PRFID=ODB_PRF2.PRFID INNER JOIN ODB_PRF3 ODB_PRF3 ON ODB_PRF.PRFID=ODB_PRF3.PRFID WHERE ODB_PRF3.CODE='CUS'"
                mSQL = mSQL & " ORDER BY ODB_PRF.PRFID"
        End Select
        If gcKSINSQL = "ENC$" Then
            ''logger
            RandomNum = Rnd()
            mSQL = mSQL & " /*" & RandomNum
            Logger.WriteLog(LogCategory.cInfoLevel3, " Before encryption query " & mSQL)
            mSQL = CommonCryptoEngine.EncryptSql(mSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.cInfoLevel3, " Encrypted query " & mSQL)
        End If

        Return mSQL
    End Function

    Public Function getSMSSetting(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcprovidercode As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim mSQL As String = String.Empty
        Select Case tnAngleselection
            Case 1
                mSQL = ""
                mSQL = mSQL & "  SELECT GEN_PRV.TITLE,"
                mSQL = mSQL & " GEN_PRV.CONTACT,"
                mSQL = mSQL & " GEN_PRV.TELL,"
                mSQL = mSQL & " GEN_PRV.FAX,"
                mSQL = mSQL & " GEN_PRV.EMAIL,"
                mSQL = mSQL & " FIN_SMS.PROVIDERCODE,"
                mSQL = mSQL & " FIN_SMS.NAME,"
                mSQL = mSQL & " FIN_SMS.PRIME,"
                mSQL = mSQL & " FIN_SMS.ONLINE,"
                mSQL = mSQL & " FIN_SMS.CUSTID,"
                mSQL = mSQL & " FIN_SMS.SYSID"
                mSQL = mSQL & "  FROM FIN_SMS FIN_SMS INNER JOIN GEN_PRV GEN_PRV ON FIN_SMS.PROVIDERCODE = GEN_PRV.PROVIDERCODE  WHERE 0=0"
                If tcprovidercode.Trim <> String.Empty Then
                    ' The value is quoted untrimmed, even though the emptiness test trims it, so "
                    ' P1 " matches only a stored code that has those spaces.
                    mSQL = mSQL & " AND FIN_SMS.PROVIDERCODE ='" & Replace(tcprovidercode, "'", "''") & "'"
                End If
                mSQL = mSQL & " ORDER BY GEN_PRV.CONTACT"

            Case 2
                mSQL = ""
                ' Selector 2 ignores tcprovidercode and returns every CROSS_SMS row.
                mSQL = mSQL & "  SELECT CROSS_SMS.* FROM CROSS_SMS CROSS_SMS"
        End Select
        If gcKSINSQL = "ENC$" Then
            ''logger
            RandomNum = Rnd()
            mSQL = mSQL & " /*" & RandomNum
            Logger.WriteLog(LogCategory.cInfoLevel3, " Before encryption query " & mSQL)
            mSQL = CommonCryptoEngine.EncryptSql(mSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.cInfoLevel3, " Encrypted query " & mSQL)
        End If

        Return mSQL
    End Function
    Public Function getUCCConsentSetting(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcConsent As String, ByVal tcField As String, ByVal tcExchange As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim mSQL As String = String.Empty
        Select Case tnAngleselection
            Case 1
                mSQL = ""
                ' The exchange filter is always applied, even for an empty value. Only STK/ORG
                ' entities whose FIELD has an OCRGNFLD row for that exchange are returned.
                mSQL = mSQL & " SELECT DISTINCT ENTITY.* FROM ENTITY ENTITY JOIN OCRGNFLD OCRGNFLD ON ENTITY.FIELD=OCRGNFLD.FIELD WHERE OCRGNFLD.EXCHANGE='" & Replace(tcExchange, "'", "''") & "'"
                mSQL = mSQL & " AND ENTITY.SYSTEM='STK' AND ENTITY.TYPE='ORG'"
            Case 2
                mSQL = ""
                ' Here tcConsent names the table itself, so it goes through TableNameOf, which
                ' throws on a bad name before anything is logged or returned. An empty tcField
                ' leaves FIELD_ID unfiltered.
                mSQL = mSQL & " SELECT * FROM " & TableNameOf(tcConsent) & " WHERE EXCHANGE='" & Replace(tcExchange, "'", "''") & "'"
                If tcField <> "" Then
                    mSQL = mSQL & " AND FIELD_ID='" & Replace(tcField, "'", "''") & "'"
                End If
            Case 3
                mSQL = ""
                ' Selector 3 reads the fixed ICODE_CONSENT table and matches tcField against ECODE
                ' instead of FIELD_ID.
                mSQL = mSQL & " SELECT * FROM ICODE_CONSENT  WHERE EXCHANGE='" & Replace(tcExchange, "'", "''") & "'"
                If tcField <> "" Then
                    mSQL = mSQL & " AND ECODE='" & Replace(tcField, "'", "''") & "'"
                End If
        End Select
        If gcKSINSQL = "ENC$" Then
            ''logger
            RandomNum = Rnd()
            mSQL = mSQL & " /*" & RandomNum
            Logger.WriteLog(LogCategory.cInfoLevel3, " Before encryption query " & mSQL)
            mSQL = CommonCryptoEngine.EncryptSql(mSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.cInfoLevel3, " Encrypted query " & mSQL)
        End If

        Return mSQL
    End Function
End Class
