' Three functions build query text for an export by joining numbered fragments from
' StringResources, choosing one fixed fragment sequence for each value of tnAngleselection.
' Caller-supplied code and date strings have their single quotes doubled and are then spliced
' between fragments. Each function returns the text rather than running it, and uses the
' clsconnection argument only for logging and error handling. When gcksinsql is "Y", the text gets
' a trailing "--" plus a random number, is passed through CommonCryptoEngine.EncryptSql, and both
' forms are logged. Each call writes the class member randomnum on that path.
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports System.Reflection
Imports CCMService.Common
Imports Resources

Partial Public Class clsImportExport

    ''' <summary>
    ''' Builds the UTI export text: cases 2 and 3 filter on tcdpcode and a tcfromdate–tctodate
    ''' range, while case 1 uses neither.
    ''' </summary>
    Public Function getExportUTI(loclsconnect As clsconnection, tnAngleselection As Integer, tcdpcode As String, tcfromdate As String, tctodate As String, gcksinsql As String) As String
        Try
            Dim lcsql As String = String.Empty

            ' For selection 2 the appended part reads "getExportUTItnAngleselection2", so the log
            ' shows the method and the branch taken.
            loclsconnect.WriteLog(StringResources.ReadString(235011) + System.Reflection.MethodBase.GetCurrentMethod().Name + "tnAngleselection" + CType(tnAngleselection, String))

            ' Doubling quotes keeps each value inside its quoted literal, e.g. O'Neil becomes
            ' O''Neil. This must run before the Select so that every branch splices the escaped
            ' form.
            tcdpcode = Replace(tcdpcode, "'", "''")
            tcfromdate = Replace(tcfromdate, "'", "''")
            tctodate = Replace(tctodate, "'", "''")

            ' An unmatched selection, such as 0 or 4, leaves lcsql as String.Empty, which then
            ' flows on to the encryption step and the return.
            Select Case tnAngleselection
                ' Only fixed fragments are joined here, so the three string parameters have no
                ' effect on the result for this selection.
                Case 1
                    lcsql = StringResources.ReadString(1646215)
                    lcsql = lcsql + StringResources.ReadString(1646385)
                    lcsql = lcsql + StringResources.ReadString(1646563)
                    lcsql = lcsql + StringResources.ReadString(1646666)
                    lcsql = lcsql + StringResources.ReadString(601934)
                    lcsql = lcsql + StringResources.ReadString(1646796)
                    lcsql = lcsql + StringResources.ReadString(1646909)
                    lcsql = lcsql + StringResources.ReadString(788754)
                    lcsql = lcsql + StringResources.ReadString(1647051)
                    lcsql = lcsql + StringResources.ReadString(1647090)
                    lcsql = lcsql + StringResources.ReadString(1647133)
                    lcsql = lcsql + StringResources.ReadString(1647176)
                    lcsql = lcsql + StringResources.ReadString(1647243)
                    lcsql = lcsql + StringResources.ReadString(966073)
                    lcsql = lcsql + StringResources.ReadString(1647280)
                    lcsql = lcsql + StringResources.ReadString(1647345)
                    lcsql = lcsql + StringResources.ReadString(1647406)
                    lcsql = lcsql + StringResources.ReadString(1647580)
                ' The last four lines append the filter: the code is closed by fragment 53021 and
                ' each date by fragment 213618.
                Case 2
                    lcsql += StringResources.ReadString(1647625)
                    lcsql += StringResources.ReadString(1647887)
                    lcsql += StringResources.ReadString(1648043)
                    lcsql += StringResources.ReadString(1648325)
                    lcsql += StringResources.ReadString(1648585)
                    lcsql += StringResources.ReadString(1648891)
                    lcsql += StringResources.ReadString(1649235)
                    lcsql += StringResources.ReadString(1649405)
                    lcsql += StringResources.ReadString(1649569)
                    lcsql += StringResources.ReadString(1649731)
                    lcsql += StringResources.ReadString(1649893)
                    lcsql += StringResources.ReadString(1650053)
                    lcsql += StringResources.ReadString(1650213)
                    lcsql += StringResources.ReadString(1650379)
                    lcsql += StringResources.ReadString(1650559)
                    lcsql += StringResources.ReadString(1650733)
                    lcsql += StringResources.ReadString(1650891)
                    lcsql += StringResources.ReadString(1651057)
                    lcsql += StringResources.ReadString(1651223)
                    lcsql += StringResources.ReadString(1651397)
                    lcsql += StringResources.ReadString(1651480)
                    lcsql += StringResources.ReadString(1651569)
                    lcsql += StringResources.ReadString(1651777)
                    lcsql += StringResources.ReadString(1651977)
                    lcsql += StringResources.ReadString(1652177)
                    lcsql += StringResources.ReadString(1652381)
                    lcsql += StringResources.ReadString(1652587)
                    lcsql += StringResources.ReadString(1652799)
                    lcsql += StringResources.ReadString(1652906) & tcdpcode & StringResources.ReadString(53021)
                    lcsql += StringResources.ReadString(1652973)
                    ' Fragments 1653058 and 844339 wrap the from and to dates, and case 3 reuses
                    ' them unchanged. Editing either fragment changes both branches.
                    lcsql += StringResources.ReadString(1653058) & tcfromdate & StringResources.ReadString(213618)
                    lcsql += StringResources.ReadString(844339) & tctodate & StringResources.ReadString(213618)
                ' Case 3 shares fragment 1650733 and the date-range tail with case 2, but closes
                ' the code with fragment 751 instead of 53021.
                Case 3
                    lcsql += StringResources.ReadString(1653240)
                    lcsql += StringResources.ReadString(1653500)
                    lcsql += StringResources.ReadString(1653690)
                    lcsql += StringResources.ReadString(1653840)
                    lcsql += StringResources.ReadString(1654008)
                    lcsql += StringResources.ReadString(1654170)
                    lcsql += StringResources.ReadString(1654330)
                    lcsql += StringResources.ReadString(1654492)
                    lcsql += StringResources.ReadString(1654650)
                    lcsql += StringResources.ReadString(1654810)
                    lcsql += StringResources.ReadString(1650733)
                    lcsql += StringResources.ReadString(1654982)
                    lcsql += StringResources.ReadString(1655073) & tcdpcode & StringResources.ReadString(751)
                    lcsql += StringResources.ReadString(1655142)
                    lcsql += StringResources.ReadString(1653058) & tcfromdate & StringResources.ReadString(213618)
                    lcsql += StringResources.ReadString(844339) & tctodate & StringResources.ReadString(213618)
            End Select


            ' Only the exact value "Y" turns on encryption. Any other value, including Nothing,
            ' returns the plain text.
            If gcksinsql = "Y" Then

                ' Rnd() with no argument returns the next Single in [0, 1) from the runtime's
                ' sequence. CStr then gives text such as "0.7055475".
                randomnum = CStr(Rnd())

                ' The number follows "--", so it forms a trailing comment. The query is unchanged,
                ' but the text handed to EncryptSql usually differs from one call to the next.
                lcsql = lcsql + "--" + randomnum
                Logger.WriteLog(LogCategory.ApplicationLogs, "Import sql: Decrypted String :" + lcsql)
                ' The plain text is logged first and the encrypted text second. The order matters
                ' because lcsql is overwritten here.
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "encrypt")
                Logger.WriteLog(LogCategory.ApplicationLogs, "Import sql: Encrypted String :" + lcsql)
            End If

            ' This is the only assignment of the return value. If an exception skips it, the
            ' function returns Nothing rather than an empty string.
            getExportUTI = lcsql

        Catch ex As Exception
            ' The exception is handed to the connection object and not rethrown, so callers must
            ' expect a Nothing result.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the NACH export text for a tcfromdate–tctodate window. There is no code filter, so
    ''' only the two dates are escaped.
    ''' </summary>
    Public Function getExportNACH(loclsconnect As clsconnection, tnAngleselection As Integer, tcfromdate As String, tctodate As String, gcksinsql As String) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) + System.Reflection.MethodBase.GetCurrentMethod().Name + "tnAngleselection" + CType(tnAngleselection, String))

            tcfromdate = Replace(tcfromdate, "'", "''")
            tctodate = Replace(tctodate, "'", "''")

            ' As in getExportUTI, a selection other than 1 or 2 yields String.Empty.
            Select Case tnAngleselection
                Case 1
                    lcsql += StringResources.ReadString(1655227)
                    lcsql += StringResources.ReadString(1655371)
                    lcsql += StringResources.ReadString(1655438)
                    lcsql += StringResources.ReadString(1655485)
                    lcsql += StringResources.ReadString(1655562)
                    lcsql += StringResources.ReadString(1655659)
                    lcsql += StringResources.ReadString(1655736)
                    lcsql += StringResources.ReadString(1656008)
                    lcsql += StringResources.ReadString(1656065)
                    lcsql += StringResources.ReadString(1656130)
                    lcsql += StringResources.ReadString(1656197)
                    lcsql += StringResources.ReadString(1656296)
                    lcsql += StringResources.ReadString(1656371)
                    lcsql += StringResources.ReadString(1656430)
                    lcsql += StringResources.ReadString(1656483)
                    lcsql += StringResources.ReadString(1656542)
                    lcsql += StringResources.ReadString(1656629)
                    lcsql += StringResources.ReadString(1656642)
                    lcsql += StringResources.ReadString(1656759)
                    lcsql += StringResources.ReadString(1656770)
                    lcsql += StringResources.ReadString(1656889)
                    lcsql += StringResources.ReadString(1656900)
                    lcsql += StringResources.ReadString(1657027)
                    lcsql += StringResources.ReadString(1657038)
                    lcsql += StringResources.ReadString(1657151)
                    lcsql += StringResources.ReadString(1657162)
                    lcsql += StringResources.ReadString(1657175)
                    lcsql += StringResources.ReadString(1657202)
                    lcsql += StringResources.ReadString(1657245)
                    lcsql += StringResources.ReadString(1657302)
                    lcsql += StringResources.ReadString(1657351)
                    lcsql += StringResources.ReadString(1657412)
                    lcsql += StringResources.ReadString(1657527)
                    lcsql += StringResources.ReadString(1657681)
                    lcsql += StringResources.ReadString(1657841)
                    lcsql += StringResources.ReadString(1657920)
                    ' Both dates are closed by fragment 213618, the same closing fragment used in
                    ' getExportUTI.
                    lcsql += StringResources.ReadString(1658015) & tcfromdate & StringResources.ReadString(213618)
                    lcsql += StringResources.ReadString(1658207) & tctodate & StringResources.ReadString(213618)
                Case 2
                    ' Assigning with = instead of += has the same effect here, because lcsql is
                    ' still empty on entry to this case.
                    lcsql = StringResources.ReadString(1658399)
                    lcsql += StringResources.ReadString(601934)
                    lcsql += StringResources.ReadString(601947)
                    lcsql += StringResources.ReadString(1658975)
                    lcsql += StringResources.ReadString(1659117)
                    lcsql += StringResources.ReadString(1659212)
                    ' Both dates go into one line, closed by fragments 392402 and 392461.
                    ' tcfromdate is used again in the two filters below, so this branch reads it
                    ' three times and tctodate once.
                    lcsql += StringResources.ReadString(1659265) & tcfromdate & StringResources.ReadString(392402) & tctodate & StringResources.ReadString(392461)
                    lcsql += StringResources.ReadString(1659354)
                    ' Fragment 1659510 closes this use of tcfromdate, while the later use is
                    ' closed by 392461, so the two insertions are not interchangeable.
                    lcsql += StringResources.ReadString(1659383) & tcfromdate & StringResources.ReadString(1659510)
                    lcsql += StringResources.ReadString(1659561)
                    lcsql += StringResources.ReadString(1659654) & tcfromdate & StringResources.ReadString(392461)
                    lcsql += StringResources.ReadString(1659771)
                    lcsql += StringResources.ReadString(1659788)
                    lcsql += StringResources.ReadString(1660064)
                    lcsql += StringResources.ReadString(1660412)
                    lcsql += StringResources.ReadString(1660584)
                    lcsql += StringResources.ReadString(1660699)
                    lcsql += StringResources.ReadString(1660863)
            End Select


            ' This is the same tail as in getExportUTI. A selection with no case gives an
            ' encrypted "--" plus the random number.
            If gcksinsql = "Y" Then
                randomnum = CStr(Rnd())

                lcsql = lcsql + "--" + randomnum
                Logger.WriteLog(LogCategory.ApplicationLogs, "Import sql: Decrypted String :" + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "encrypt")
                Logger.WriteLog(LogCategory.ApplicationLogs, "Import sql: Encrypted String :" + lcsql)
            End If
            ' If an exception is thrown before this line, catchoperation handles it and the
            ' function returns Nothing.
            getExportNACH = lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the SIP export text from a single trigger date. Selection 1 is the only case, so any
    ''' other value gives String.Empty or its encrypted form.
    ''' </summary>
    Public Function getExportSIP(loclsconnect As clsconnection, tnAngleselection As Integer, tctriggerdate As String, gcksinsql As String) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) + System.Reflection.MethodBase.GetCurrentMethod().Name + "tnAngleselection" + CType(tnAngleselection, String))

            ' The date is escaped before it is spliced into the fragment at 1661718, so a quote in
            ' the input stays inside the literal.
            tctriggerdate = Replace(tctriggerdate, "'", "''")

            Select Case tnAngleselection
                Case 1
                    lcsql += StringResources.ReadString(1661135)
                    lcsql += StringResources.ReadString(1661345)
                    lcsql += StringResources.ReadString(1661501)
                    lcsql += StringResources.ReadString(1661631)
                    ' The date is closed by fragment 53021, the same fragment that closes the code
                    ' in getExportUTI case 2.
                    lcsql += StringResources.ReadString(1661718) & tctriggerdate & StringResources.ReadString(53021)
                    lcsql += StringResources.ReadString(1661801)
                    lcsql += StringResources.ReadString(1661924)
            End Select

            ' Encryption follows the same rule as the other two functions: exactly "Y", a random
            ' comment suffix, then logging on either side of EncryptSql.
            If gcksinsql = "Y" Then
                randomnum = CStr(Rnd())

                lcsql = lcsql + "--" + randomnum
                Logger.WriteLog(LogCategory.ApplicationLogs, "Import sql: Decrypted String :" + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "encrypt")
                Logger.WriteLog(LogCategory.ApplicationLogs, "Import sql: Encrypted String :" + lcsql)
            End If

            ' The text is returned unexecuted. Running it, and any decryption, is left to the
            ' caller.
            getExportSIP = lcsql

        Catch ex As Exception
            ' The failure is reported through the connection object, and the function then returns
            ' Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
