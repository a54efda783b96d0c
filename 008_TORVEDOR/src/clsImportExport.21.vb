Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client

Partial Public Class clsImportExport

    Public Function getRgrbulkimpdata(loclsconnect As clsconnection, tnAngleselection As Integer, tccondition As String,
                                      gcksinsql As String) As String
        Try
            Dim sql As String = String.Empty
            loclsconnect.WriteLog(
                "clscommon.vb       " & System.Reflection.MethodInfo.GetCurrentMethod().Name & "  tnAngleselection:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    sql = "SELECT exp.* from table(CCM_EXP_PKG.CCM_EXPORT_FUNC(cursor(SELECT * FROM ccm_eim_datasets eim where( eim.eim_code = 'ISLBR' or eim.eim_code = 'ISLPR' or eim.eim_code = 'ISLPP' or eim.eim_code = 'ISLFR') "
                Case 2

                    sql = "declare aAA varchar2 (4000); vviewname varchar2(400):= " &
                          Chr(39) & "CCMDB_DESTINATION_BANK_V" & Chr(39) & ";VCLOB clob; begin"
                    sql = sql &
                          " dbms_output.enable(null);VCLOB:='select ''DECLARE''||chr(10)||'' XX_DEF   VARCHAR2(2000);''||chr(10) from " &
                          "dual union all select ''CURSOR C IS '' from dual union all select ''SELECT /*** 1 Qty CCM_EXP_PKG ***/'' from dual union all " &
                          "select ''aa.*  from ('' from dual union all  select '' SELECT '||chr(39)||' X X_DEF from dual union all select '' FROM dual '' from dual union all " &
                          "select '' ) aa Where '||chr(39) || '|| XX_DEF from dual union all select '' X(+) = '' from dual union all " &
                          "select '' X (+) like '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr''; " &
                          "dbms_output.put_line(VCLOB);end; '; execute immediate vclob; end;"
                Case 3
                    sql &= Resources.StringResources.ReadString(1785622)
                    sql = sql & Resources.StringResources.ReadString(1785826) & tccondition & Resources.StringResources.ReadString(13870)
                    sql &= Resources.StringResources.ReadString(1785889)
                Case 4
                    sql = Resources.StringResources.ReadString(1785952)
                    sql = sql &
                          " dbms_output.enable(null);VCLOB:='select ''DECLARE''||chr(10)||'' XX_DEF   VARCHAR2(2000);''||chr(10) from " &
                          "dual union all select ''CURSOR C IS '' from dual union all select ''SELECT /*** 1 Qty CCM_EXP_PKG ***/'' from dual union all " &
                          "select ''aa.*  from ('' from dual union all  select '' SELECT '||chr(39)||' X X_DEF from dual union all select '' FROM dual '' from dual union all " &
                          "select '' ) aa Where '||chr(39) || '|| XX_DEF from dual union all select '' X(+) = '' from dual union all " &
                          "select '' X (+) like '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr''; " &
                          "dbms_output.put_line(VCLOB);end; '; execute immediate vclob; end;"
                Case 5
                    sql = Resources.StringResources.ReadString(1786220)
                    sql = sql &
                          " dbms_output.enable(null);VCLOB:='select ''DECLARE''||chr(10)||'' XX_DEF   VARCHAR2(2000);''||chr(10) from " &
                          "dual union all select ''CURSOR C IS '' from dual union all select ''SELECT /*** 1 Qty CCM_EXP_PKG ***/'' from dual union all " &
                          "select ''aa.*  from ('' from dual union all  select '' SELECT '||chr(39)||' X X_DEF from dual union all select '' FROM dual '' from dual union all " &
                          "select '' ) aa Where '||chr(39) || '|| XX_DEF from dual union all select '' X(+) = '' from dual union all " &
                          "select '' X (+) like '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr''; " &
                          "dbms_output.put_line(VCLOB);end; '; execute immediate vclob; end;"
                Case 6
                    sql = Resources.StringResources.ReadString(1786502)
                    sql = sql &
                          " dbms_output.enable(null);VCLOB:='select ''DECLARE''||chr(10)||'' XX_DEF   VARCHAR2(2000);''||chr(10) from " &
                          "dual union all select ''CURSOR C IS '' from dual union all select ''SELECT /*** 1 Qty CCM_EXP_PKG ***/'' from dual union all " &
                          "select ''aa.*  from ('' from dual union all  select '' SELECT '||chr(39)||' X X_DEF from dual union all select '' FROM dual '' from dual union all " &
                          "select '' ) aa Where '||chr(39) || '|| XX_DEF from dual union all select '' X(+) = '' from dual union all " &
                          "select '' X (+) like '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr from dual union all select '') group by Cnt '' from dual union all select '' ' '' chr''; " &
                          "dbms_output.put_line(VCLOB);end; '; execute immediate vclob; end;"
            End Select
            If gcksinsql = "ACTUAL" Then
                randomnum = Rnd()
                sql += "--- " & randomnum

                Logger.WriteLog(LogCategory.Debug, "actual sql - " & sql)

                sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")

                Logger.WriteLog(LogCategory.Debug, "encrypted sql - " & sql)

            End If
            getRgrbulkimpdata = sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
End Class
