' Loads a grid of company names and nationality values for the current client's contract records,
' merging matches from the ClmastCCP and ClmastCP tables into one result. The query text is built
' from global client, transaction and database settings, optionally encrypted, then run once, and
' the resulting table is kept in a field. After binding, the routine calls its overload with a
' wildcard category and then AddFieldsOnly1. Option Compare Text makes the mCucat = "CCO" test
' case-insensitive.
Option Compare Text

Imports CCMService.Common


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Caches the query result for the form, so the database is queried only while this is still
    ''' Nothing.
    ''' </summary>
    Private tblkradetails As DataTable
    Private Sub setkragrid()
        Try
            Dim Errmes As String = ""
            Dim myssq3 As String = ""
            ' The corporate "CCO" case filters on client number alone. Every other case also
            ' restricts rows to the current transaction number.
            If (ZENSATRO.gcs.ToString.Trim = gcsCorp) And (mCucat = "CCO") Then

                myssq3 = ""
                myssq3 = myssq3 & " select Distinct c.rowid,c.cmt_ctrref,c.CMT_CTRCLI, ClmastCCP.CCP_COMPANY_NAME as kraname,ClmastCCP.ccp_nationality krapin"
                myssq3 = myssq3 & "          from  payrollmaster.clmastb c ,payrollmaster.ClmastCCP ClmastCCP"
                ' Client and transaction numbers are spliced in unquoted. For client 1234 this
                ' gives "c.CMT_CTRCLI = 1234".
                myssq3 = myssq3 & "         where c.CMT_CTRCLI = " & CurrentCommonClientNumber & ""
                myssq3 = myssq3 & "           and ClmastCCP.CCP_CTRREF = c.CMT_CTRREF"

                ' UNION ALL keeps duplicates across the two halves, so Distinct only removes
                ' repeats within each half.
                myssq3 = myssq3 & " union all"

                myssq3 = myssq3 & " select Distinct c.rowid,c.cmt_ctrref,c.CMT_CTRCLI, ClmastCP.CP_COMPANY_NAME as kraname,ClmastCP.ccp_nationality krapin"
                myssq3 = myssq3 & "          from  payrollmaster.clmastb c ,payrollmaster.ClmastCP ClmastCP"
                myssq3 = myssq3 & "         where c.CMT_CTRCLI = " & CurrentCommonClientNumber & ""
                myssq3 = myssq3 & "           and ClmastCP.CP_CTRREF = c.CMT_CTRREF"
                ' A random seed goes after a "|" separator before encryption, so identical queries
                ' give different encrypted text. The seed is also stored in the global
                ' gstrSqlSeed.
                If gblnUseEncryption = "Y" Then
                    gstrSqlSeed = CStr(Rnd())
                    myssq3 = myssq3 & "|" & gstrSqlSeed
                    Logger.WriteLog(LogCategory.Debug, "SQL: " & myssq3)
                    myssq3 = CommonCryptoEngine.EncryptSql(myssq3, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & myssq3)
                End If
                ' If the fetch returns Nothing, the next call queries again. A filled table is
                ' reused even if the client or transaction changes later.
                If tblkradetails Is Nothing Then tblkradetails = DBEngin.GetDataTable(myssq3, gcon, gstrDBType, gstrSchemas(0), Errmes, gblnUseEncryption)




            Else
                myssq3 = ""
                myssq3 = myssq3 & " select Distinct c.rowid,c.cmt_ctrref,c.CMT_CTRCLI, ClmastCCP.CCP_COMPANY_NAME as kraname,ClmastCCP.ccp_nationality krapin"
                myssq3 = myssq3 & "          from  payrollmaster.clmastb c ,payrollmaster.ClmastCCP ClmastCCP"
                myssq3 = myssq3 & "         where c.CMT_CTRCLI = " & CurrentCommonClientNumber
                myssq3 = myssq3 & " and c.CMt_trano=" & CurrentTransNumber
                myssq3 = myssq3 & "           and ClmastCCP.CCP_CTRREF = c.CMT_CTRREF"
                myssq3 = myssq3 & " union all"

                myssq3 = myssq3 & " select Distinct c.rowid,c.cmt_ctrref,c.CMT_CTRCLI, ClmastCP.CP_COMPANY_NAME as kraname,ClmastCP.ccp_nationality krapin"
                myssq3 = myssq3 & "          from  payrollmaster.clmastb c ,payrollmaster.ClmastCP ClmastCP"
                myssq3 = myssq3 & "         where c.CMT_CTRCLI = " & CurrentCommonClientNumber
                myssq3 = myssq3 & " and c.CMt_trano=" & CurrentTransNumber
                myssq3 = myssq3 & "           and ClmastCP.CP_CTRREF = c.CMT_CTRREF"
                If gblnUseEncryption = "Y" Then
                    gstrSqlSeed = CStr(Rnd())
                    myssq3 = myssq3 & "|" & gstrSqlSeed
                    Logger.WriteLog(LogCategory.Debug, "SQL: " & myssq3)
                    myssq3 = CommonCryptoEngine.EncryptSql(myssq3, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & myssq3)
                End If
                If tblkradetails Is Nothing Then tblkradetails = DBEngin.GetDataTable(myssq3, gcon, gstrDBType, gstrSchemas(0), Errmes, gblnUseEncryption)
            End If

            If tblkradetails IsNot Nothing Then
                ' An empty result leaves the grid's previous DataSource in place.
                If tblkradetails.Rows.Count > 0 Then
                    lousrOtherDetails2.grConkradirector.DataSource = tblkradetails.DefaultView

                End If
            End If

            ' "*" is passed to the one-argument overload of setkragrid.
            Dim Category As String = "*"
            Call setkragrid(Category)
            Call AddFieldsOnly1()
        Catch ex As Exception
            Call ZENSATRO.ShowError(ex, Nothing)
        End Try
    End Sub


End Class
