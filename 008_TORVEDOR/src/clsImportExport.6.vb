' Builds the text of an Oracle SELECT for exporting KRA client entries, choosing its columns from
' the flags and date values the caller passes in. getExportKRA logs its entry, assembles a column
' list for angle 1 only, appends an ORDER BY on the party name and returns the text without
' running it. When the caller sets gcksinsql to "Y", the text gets a random SQL comment and passes
' through CommonCryptoEngine.EncryptSql before it is returned. Any exception is handed to the
' connection object's catchoperation.
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports System.IO.File
Imports System.Security.Cryptography

Imports CCMService.Common

Partial Public Class clsImportExport
#Region "Export KRA Entries"


    ''' <summary>
    ''' Flags are compared as exact strings ("Y", "F", "R", "T", "B"), so any other value takes the
    ''' default branch. The result is query text that depends on the angle, company code, KRA option
    ''' and date criteria.
    ''' </summary>
    Public Function getExportKRA(loclsconnect As clsconnection, tnAngleselection As Integer, tcKRAoption As String, tcTransmitafterkra As String, tbKramodified As String, tcClientstatus As String, tcDateCriteria As String, tcKRAappdt As String, tcFromdate As String, tcTodate As String, tcucccategory As String, tbMergeClientcode As String, tcCompcode As String, gcksinsql As String) As String
        Try
            Dim strquery As String = String.Empty
            ' The method name comes from reflection, so the log line stays correct if the method
            ' is renamed.
            loclsconnect.WriteLog("In class clsImportExport : Function : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " : for Ang=" & tnAngleselection)
            ' Only angle 1 adds SQL. Any other angle leaves strquery empty, which is returned as
            ' is, or with only the random comment and encryption applied when gcksinsql is "Y".
            Select Case tnAngleselection
                Case 1

#Region "Angle 1"
                    ' Doubling single quotes lets these values sit inside the quoted to_date
                    ' literals further down without ending the literal early.
                    tcFromdate = Microsoft.VisualBasic.Strings.Replace(tcFromdate, "'", "''")
                    tcTodate = Microsoft.VisualBasic.Strings.Replace(tcTodate, "'", "''")
                    tcKRAappdt = Microsoft.VisualBasic.Strings.Replace(tcKRAappdt, "'", "''")
                    strquery = "SELECT" & vbCrLf
                    strquery = strquery & " DISTINCT a.PARTYNAME AS ""Client Name""" & vbCrLf & ",a.PANNO AS ""Client PAN Number""" & vbCrLf

                    ' With merge set to "Y", the older PAN follows the client PAN as a separate
                    ' KRA PAN column.
                    If tbMergeClientcode = "Y" Then
                        strquery = strquery & ",a.OldPANNO AS ""KRA PAN Number""" & vbCrLf
                    End If
                    strquery = strquery & ",RTRIM(LTRIM(a.ADD1)) AS ""Client Address 1""" & vbCrLf
                    strquery = strquery & ",RTRIM(LTRIM(a.ADD2)) AS ""Client Address 2""" & vbCrLf
                    strquery = strquery & ",RTRIM(LTRIM(a.ADD3)) AS ""Client Address 3""" & vbCrLf
                    strquery = strquery & ",LTRIM(RTRIM(a.city)) AS ""Client City""" & vbCrLf
                    strquery = strquery & ",LTRIM(RTRIM(a.state)) AS ""Client State""" & vbCrLf
                    strquery = strquery & ",LTRIM(RTRIM(a.PIN)) AS ""Client Pincode""" & vbCrLf
                    strquery = strquery & ",LTRIM(RTRIM(a.CountryCode)) AS ""Client Country""" & vbCrLf
                    ' Every row gets the same constant residence code, not a value read from the
                    ' client data.
                    strquery = strquery & ", '100001' AS ""Client Telephone Number Resi Code""" & vbCrLf
                    strquery = strquery & ",TRIM(A.telnoo) AS ""Client Telephone Number Office""" & vbCrLf
                    strquery = strquery & ",TRIM(A.mobileno) AS ""Client Telephone Number Mobile""" & vbCrLf
                    ' The base list ends here with no trailing comma. Each optional column below
                    ' starts with its own comma, so any mix of them still forms a valid list.
                    strquery = strquery & ",a.UCCClientTypeCode AS  ""UCC Client Type Code"""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    ' For the company code checked here, and any KRA option except "T", two
                    ' depository-derived columns are added.
                    If tcCompcode = "LORVOVAN" And tcKRAoption <> "T" Then
                        strquery = strquery & "," & vbCrLf
                        ' The CASE branches are tried in order, so a bank DP match wins over CDSL
                        ' or NSDL. For NSDL the text after the first hyphen is kept, e.g. 'AB-123'
                        ' gives '123'. With no hyphen, instr returns 0, so substr starts at
                        ' position 1 and keeps the whole value.
                        strquery = strquery & "CASE WHEN trim(CLNT.BANKDPID)=dpmast.dpid THEN dpmast.bankdpftrcd WHEN SECON.DPID='CDSL' THEN SECON.dpftrcd when secon.dpid='NSDL' then substr(secon.cltdpid,instr(secon.cltdpid,'-')+1) ELSE secon.dpftrcd END AS ""Client ITPAN""," & vbCrLf
                        strquery = strquery & "CASE WHEN trim(CLNT.BANKDPID)=dpmast.dpid THEN dpmast.ACCCAT WHEN SECON.DPID='CDSL' THEN 'CDSL-'||SECON.CLTTYPE WHEN secon.dpid='NSDL' THEN 'NSDL-'||secon.clttype ELSE '' END AS ""KRA Record Type""" & vbCrLf
                    End If
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    strquery = strquery & ""
                    ' The event date comes from KRACRDT when the flag is "F" and no status
                    ' fragment is given. Otherwise it comes from KRAAPPDT.
                    If tcTransmitafterkra = "F" Then
                        If tcClientstatus = "" Then
                            strquery = strquery & "," & vbCrLf & "to_char(to_date(a.KRACRDT,'dd/mm/yyyy'),'dd-MON-yyyy') as ""KRA Event Date"""
                        Else
                            ' tcClientstatus is appended verbatim as SQL, so it must bring its own
                            ' leading comma and alias.
                            strquery = strquery & "" & tcClientstatus & ""
                        End If
                    Else
                        strquery = strquery & "," & vbCrLf & "to_char(to_date(a.KRAAPPDT,'dd/mm/yyyy'),'dd-MON-yyyy') as ""KRA Event Date"""
                    End If
                    ' tcucccategory is inserted as an SQL expression, not as a quoted value, for
                    ' options "F" and "R" only.
                    If tcKRAoption = "F" Or tcKRAoption = "R" Then
                        strquery = strquery & "," & vbCrLf & tcucccategory & " AS ""KRA Event Code"""
                    End If
                    If tbKramodified = "Y" Then
                        If tcCompcode = "LORVOVAN" Then
                            strquery = strquery & "," & vbCrLf & "'60' as ""KRA Modify Reject Reason Code"""
                        End If
                        ' Criteria "B" yields the Modified columns and "R" yields the Reject
                        ' columns plus the Modified columns. Any other value yields the Ticket
                        ' columns. All of them show the same from/to pair.
                        If tcDateCriteria = "B" Then
                            ' to_date reads the value as dd/mm/yyyy and to_char renders it as day,
                            ' three-letter month, four-digit year.
                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified Date"""
                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified End Date"""
                        ElseIf tcDateCriteria = "R" Then
                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Reject Start Date"""
                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Reject End Date"""

                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified Date"""
                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified End Date"""
                        Else
                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Ticket Start Date"""
                            strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Ticket End Date"""
                        End If
                    Else
                        ' For other company codes, every branch here appends an empty string, so
                        ' no column is added.
                        If tcCompcode <> "LORVOVAN" Then
                            If tcKRAoption = "F" Then
                                strquery = strquery & ""
                            ElseIf tcKRAoption = "R" Then
                                strquery = strquery & ""
                            Else
                                strquery = strquery & ""
                            End If
                            strquery = strquery & ""
                        End If

                        If tcCompcode = "LORVOVAN" Then
                            If tcKRAoption = "T" Or tcKRAoption = "R" Then
                                ' A CASE without ELSE yields NULL for other combinations. For
                                ' example, kyctype 'COR' with client type 'I' gives 'I001', while
                                ' kyctype 'COR' with type 'X' gives NULL.
                                strquery = strquery & ",CASE WHEN b.kyctype='COR' AND a.uccclienttypecode='I' THEN 'I001'" & vbCrLf & "WHEN b.kyctype='COR' AND a.uccclienttypecode='C' THEN 'C002'" & vbCrLf & "END AS ""KRA Date Event Code"""
                            End If
                        End If
                        If tcCompcode = "LORVOVAN" And tcKRAoption = "F" Then
                            strquery = strquery & ""
                        End If
                        ' A non-empty tcKRAappdt is appended as raw SQL and replaces all of the
                        ' date-range columns below.
                        If tcKRAappdt <> String.Empty Then
                            strquery = strquery & "" & tcKRAappdt & ""
                        Else
                            If tcDateCriteria = "B" Then
                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified Date"""
                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified End Date"""
                            ElseIf tcDateCriteria = "R" Then
                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Reject Start Date"""
                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Reject End Date"""

                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified Date"""
                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Modified End Date"""
                            Else
                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcFromdate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Ticket Start Date"""
                                strquery = strquery & "," & vbCrLf & "to_char(to_date('" & tcTodate & "','dd/mm/yyyy'),'dd-MON-yyyy') as ""Ticket End Date"""
                            End If
                        End If
                    End If

                    ' The ORDER BY must come last, after every optional column has been appended.
                    strquery = strquery & vbCrLf & "ORDER BY a.PARTYNAME"

#End Region

            End Select

            ' Encryption applies whatever the angle, even to an empty query.
            If gcksinsql = "Y" Then
                randomnum = Rnd()
                ' The random number sits after "--", so the database treats it as a line comment
                ' and results are unchanged. The plain text still differs between calls.
                strquery = strquery & " --" & randomnum
                ' The unencrypted query is written to the debug log before encryption.
                Logger.WriteLog(LogCategory.Debug, "strquery : " & strquery)
                strquery = CommonCryptoEngine.EncryptSql(strquery, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "strquery encrypted: " & strquery)
            End If

            Return strquery

        Catch ex As Exception
            ' No value is assigned on this path, so the function returns Nothing after the handler
            ' runs.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

#End Region


End Class
