' Loads the nominee rows for one client number into the grconcdslnominee grid.
' ShowcdslnomineeRecord builds one SQL query, optionally encrypts it, fetches a DataTable through
' DB_GetData and binds its view to the grid. It then calls sNBA once for each selected column
' alias.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Written into every result row as the text column grpseq.
    ''' </summary>
    Dim grpid As Integer

    ''' <summary>
    ''' ccomclno is matched against the trimmed Phis_ClNo of the nominee table.
    ''' </summary>
    Sub ShowcdslnomineeRecord(ByVal ccomclno As String)

        Dim I As Integer = 0
        Dim strSql As String = ""
        Dim strerr As String = String.Empty

        Dim objwkNum As New LDcommonFunctions

        Dim dt As DataTable

        Try
            strSql = ""
            ' The (+) on R.PH_FOLIONUM in the join keeps nominee rows that have no matching
            ' beneficiary row, with empty R columns. ORDER BY 6 is the sixth select item,
            ' Nom_Add1, then nom_name.
            strSql &= "SELECT distinct R.PH_BENFID,"
            strSql &= " R.PH_BENLNAME,"
            strSql &= "'' as payAddrType, "
            strSql &= " N.Nom_Relation,"
            strSql &= " N.Nom_Name,"
            strSql &= " N.Nom_Add1,"
            strSql &= " N.Nom_Add2,"
            strSql &= " N.Nom_Add3,"
            strSql &= " N.Nom_Pincode pincode,"
            strSql &= " '@@@@@' enc_flag,"
            strSql &= " N.Nom_City,"
            strSql &= " N.Nom_State,"
            strSql &= " N.Nom_Country,"
            strSql &= " N.Nom_Email,"
            strSql &= " N.Nom_Teleph,"
            strSql &= " N.Nom_Mobile,"
            strSql &= " N.Nom_Fax,"
            strSql &= " N.Nom_Notes,"
            strSql &= " N.Nom_Sms,"
            strSql &= " N.Phis_ClNo,"
            strSql &= " N.Nom_CmpId Nom_CmpId_20,"
            strSql &= " N.Nom_user_id_201 nom_user_id_17,"
            strSql &= " N.Nom_CmpId groupid,"
            strSql &= " N.Nom_bnp_clno bnp_clno,"
            strSql &= " N.Nom_Dob,"
            strSql &= " N.Nom_Pan,"
            strSql &= " R.PH_CMID,"
            strSql &= " R.PH_COMPNO,"
            strSql &= " R.PH_CLID,"
            strSql &= " R.PH_IDENTCAT,"
            strSql &= " R.PH_FOLIONUM,"
            strSql &= " R.PH_NAME,"
            ' grpid is quoted into the text, so grpseq comes back as a string, e.g. '0' grpseq for
            ' 0.
            strSql = strSql & "'" & grpid & "' grpseq"
            ' Doubling single quotes keeps a value like O'Neil inside the literal as O''Neil.
            strSql &= " FROM CCM_GTY_CDSLBENF_NOM R,CCM_GTY_NOM N WHERE trim(N.phis_clno(+))='" & Replace(ccomclno, "'", "''") & "' AND R.PH_FOLIONUM(+)=N.phis_clno ORDER BY 6,nom_name"

            ' The plain query is logged before it is encrypted. A random number is added as a
            ' trailing SQL comment, so the text changes from call to call while the query stays
            ' the same.
            If strEncSqlFlag = "Y" Then
                strSqlRandom = CStr(Rnd())
                strSql = strSql & " --" & strSqlRandom
                Logger.WriteLog(LogCategory.Debug, "Query: " & strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted query: " & strSql)
            End If

            ' The same encryption flag is passed on with the query.
            dt = DB_GetData(strSql, strCalypso, strCalypso, cDB_strCliCat(0), strerr, strEncSqlFlag)
            Me.grconcdslnominee.DataSource = dt.DefaultView

            ' These names must match the aliases in the SELECT, so renaming an alias means
            ' changing its call here.
            Call sNBA("PH_BENFID", "N")
            Call sNBA("PH_BENLNAME", "N")
            Call sNBA("payAddrType", "N")
            Call sNBA("Nom_Relation", "N")
            Call sNBA("Nom_Name", "N")
            Call sNBA("Nom_Add1", "N")
            Call sNBA("Nom_Add2", "N")
            Call sNBA("Nom_Add3", "N")
            Call sNBA("pincode", "N")
            Call sNBA("enc_flag", "N")
            Call sNBA("Nom_City", "N")
            Call sNBA("Nom_State", "N")
            Call sNBA("Nom_Country", "N")
            Call sNBA("Nom_Email", "N")
            Call sNBA("Nom_Teleph", "N")
            Call sNBA("Nom_Mobile", "N")
            Call sNBA("Nom_Fax", "N")
            Call sNBA("Nom_Notes", "N")
            Call sNBA("Nom_Sms", "N")
            Call sNBA("Phis_ClNo", "N")
            Call sNBA("Nom_CmpId_20", "N")
            Call sNBA("nom_user_id_17", "N")
            Call sNBA("groupid", "N")
            Call sNBA("bnp_clno", "N")
            Call sNBA("Nom_Dob", "N")
            Call sNBA("Nom_Pan", "N")
            Call sNBA("PH_CMID", "N")
            Call sNBA("PH_COMPNO", "N")
            Call sNBA("PH_CLID", "N")
            Call sNBA("PH_IDENTCAT", "N")
            Call sNBA("PH_FOLIONUM", "N")
            Call sNBA("PH_NAME", "N")
            Call sNBA("grpseq", "N")
        Catch ex As Exception
            ' If an error occurs before the grid is bound, it keeps its earlier data source.
            WriteErr(ex, Nothing)
        End Try

    End Sub
End Class
