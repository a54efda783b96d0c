' Builds the text of a SQL query for broker or brokerage data, chosen by a numeric selection, but
' does not run it. The query is assembled from fragments read out of StringResources by number.
' Caller values for firm, scrip and client are spliced between fragments, mostly after their
' single quotes are doubled. When gcksinsql is "1", a random-number suffix is appended, and the
' text is logged, passed through EncryptSql and logged again before it is returned.
Imports System.Data.SqlClient
Imports CCMService.Common
Imports CCMService.Common.CommonLogger
Imports CCMService.Common.CommonCryptoEngine
Imports CCMService.Common.CryptEngEnums
Imports TORVEDOR.StockSTTValue
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common.ncipher
Imports Resources

Partial Public Class clsLdmasterdetails

    Public Function getClScripBrok(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcScripcode As String,
                                   ByVal tcFirm As String, ByVal tcBrokslabverify As String, ByVal tcClientcode As String, Optional ByVal gcksinsql As String = "0") As String

        ' Starts empty, so selection 5 or any value outside 1 to 4 returns an empty string, or
        ' only the suffix when gcksinsql is "1".
        Dim lcStrsql As String = String.Empty

        Select Case tnAngleselection ' runtime sql depends on menu selection
            Case 1
                ' "Amt" picks one fragment set, and any other value of tcBrokslabverify, including
                ' empty, falls to the Else set. The two sets share several fragments, such as the
                ' first and third.
                If tcBrokslabverify = "Amt" Then
                    lcStrsql = StringResources.ReadString(1894317)
                    lcStrsql += StringResources.ReadString(1894404)
                    lcStrsql += StringResources.ReadString(1894503)
                    lcStrsql += StringResources.ReadString(1894584)
                    lcStrsql += StringResources.ReadString(1894681)
                    lcStrsql += StringResources.ReadString(1894762)
                    lcStrsql += StringResources.ReadString(1894869)
                    lcStrsql += StringResources.ReadString(1894952)
                    lcStrsql += StringResources.ReadString(1895043)
                    lcStrsql += StringResources.ReadString(1895120)
                    lcStrsql += StringResources.ReadString(1895157)
                    lcStrsql += StringResources.ReadString(1895210)
                    lcStrsql += StringResources.ReadString(1895249)
                    lcStrsql += StringResources.ReadString(1895308)
                    lcStrsql += StringResources.ReadString(1895347)
                    lcStrsql += StringResources.ReadString(1895426)
                    lcStrsql += StringResources.ReadString(1895471)
                    lcStrsql += StringResources.ReadString(1895592)
                    lcStrsql += StringResources.ReadString(1895691)
                    lcStrsql += StringResources.ReadString(1895851)
                    lcStrsql += StringResources.ReadString(1895999)
                    ' The scrip and client filters are added only when the trimmed value is
                    ' non-blank. Single quotes are doubled, so O'Neil becomes O''Neil inside the
                    ' literal, and fragment 751 follows the value.
                    If tcScripcode.Trim <> String.Empty Then lcStrsql += StringResources.ReadString(1896143) & tcScripcode.Replace("'", "''") & StringResources.ReadString(751)
                    If tcClientcode.Trim <> String.Empty Then lcStrsql += StringResources.ReadString(1896188) & tcClientcode.Replace("'", "''") & StringResources.ReadString(751)
                Else
                    lcStrsql = StringResources.ReadString(1894317)
                    lcStrsql += StringResources.ReadString(1896227)
                    lcStrsql += StringResources.ReadString(1894503)
                    lcStrsql += StringResources.ReadString(1896312)
                    lcStrsql += StringResources.ReadString(1894681)
                    lcStrsql += StringResources.ReadString(1896395)
                    lcStrsql += StringResources.ReadString(1896488)
                    lcStrsql += StringResources.ReadString(1896533)
                    lcStrsql += StringResources.ReadString(1896582)
                    lcStrsql += StringResources.ReadString(1896627)
                    lcStrsql += StringResources.ReadString(1896678)
                    lcStrsql += StringResources.ReadString(1895592)
                    lcStrsql += StringResources.ReadString(1896785)
                    lcStrsql += StringResources.ReadString(1896931)
                    lcStrsql += StringResources.ReadString(1897065)
                    ' Same optional filters as the "Amt" branch, but each opens with its own
                    ' fragment.
                    If tcScripcode.Trim <> String.Empty Then lcStrsql += StringResources.ReadString(1897158) & tcScripcode.Replace("'", "''") & StringResources.ReadString(751)
                    If tcClientcode.Trim <> String.Empty Then lcStrsql += StringResources.ReadString(1897219) & tcClientcode.Replace("'", "''") & StringResources.ReadString(751)

                End If

            Case 2
                ' Scrip is tested before tcBrokslabverify here, so a blank scrip selects the
                ' firm-wise query whatever the slab flag is, and no caller value enters it.
                If tcScripcode.Trim = String.Empty Then ' scrip not selected: firm wise broker

                    lcStrsql = StringResources.ReadString(1897274)
                    lcStrsql += StringResources.ReadString(1887969)
                    lcStrsql += StringResources.ReadString(1887996)
                    lcStrsql += StringResources.ReadString(1888027)
                    lcStrsql += StringResources.ReadString(1897327)
                    lcStrsql += StringResources.ReadString(1897356)
                    lcStrsql += StringResources.ReadString(1897391)
                    lcStrsql += StringResources.ReadString(1897422)
                    lcStrsql += StringResources.ReadString(1897465)
                    lcStrsql += StringResources.ReadString(1897496)
                    lcStrsql += StringResources.ReadString(1897525)
                    lcStrsql += StringResources.ReadString(1897564)
                    lcStrsql += StringResources.ReadString(1897597)
                Else
                    If tcBrokslabverify = "Amt" Then

                        lcStrsql = StringResources.ReadString(1897654)
                        lcStrsql += StringResources.ReadString(1897946)
                        lcStrsql += StringResources.ReadString(1898156)
                        lcStrsql += StringResources.ReadString(1898380)
                        ' With a scrip given, firm, scrip and client are all appended
                        ' unconditionally, so a blank client still produces a clause with an empty
                        ' literal.
                        lcStrsql += StringResources.ReadString(1898570) & tcFirm.Replace("'", "''") & StringResources.ReadString(13870)
                        lcStrsql += StringResources.ReadString(1898645) & tcScripcode.Replace("'", "''") & StringResources.ReadString(13870)
                        lcStrsql += StringResources.ReadString(1898712) & tcClientcode.Replace("'", "''") & StringResources.ReadString(13870)
                    Else

                        lcStrsql = StringResources.ReadString(1898775)
                        lcStrsql += StringResources.ReadString(1898898)
                        lcStrsql += StringResources.ReadString(1888897) & tcFirm.Replace("'", "''") & StringResources.ReadString(13870)
                        lcStrsql += StringResources.ReadString(1899050) & tcScripcode.Replace("'", "''") & StringResources.ReadString(13870)
                        ' Unlike the two clauses above, this one is followed by fragment 751
                        ' rather than 13870.
                        lcStrsql += StringResources.ReadString(1899085) & tcClientcode.Replace("'", "''") & StringResources.ReadString(751)
                    End If

                End If

            Case 3
                If tcBrokslabverify = "Amt" Then
                    ' Selection 3 uses one fixed fragment per slab flag, and no caller values are
                    ' added.
                    lcStrsql = StringResources.ReadString(1899116)
                Else
                    lcStrsql = StringResources.ReadString(1899336)
                End If
            Case 4
                lcStrsql = StringResources.ReadString(1899534)
                ' The whole comma-separated tcFirm list is inserted between the two fragments as
                ' one piece.
                lcStrsql += StringResources.ReadString(1899694) & tcFirm & StringResources.ReadString(384080)
                lcStrsql += StringResources.ReadString(1899741)
                ' The trailing number is how many comma-separated entries tcFirm holds. "A,B,C"
                ' gives 3, and an empty string still gives 1, because Split returns one empty
                ' element.
                lcStrsql += StringResources.ReadString(1899800) & tcFirm.Split(","c).Count().ToString()

            ' Selection 5 has no body, so lcStrsql stays empty.
            Case 5

        End Select
        ' Only the exact string "1" turns this on, and the default "0" or any other value returns
        ' the plain text.
        If gcksinsql = "1" Then
            ' Rnd returns a Single from 0 up to but not including 1. It is kept in RandomNum and
            ' appended after fragment 2146, so successive calls normally produce different text.
            RandomNum = Rnd()
            lcStrsql += StringResources.ReadString(2146) & RandomNum
            ' The plain text is logged here and the encrypted form after the call, so both appear
            ' at debug level.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcStrsql)
            ' Encryption follows the suffix, so the random value is part of the encrypted text.
            lcStrsql = EncryptSql(lcStrsql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcStrsql)
        End If
        ' Assigning to the function name sets the value returned to the caller.
        getClScripBrok = lcStrsql
    End Function


End Class
