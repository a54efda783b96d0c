' Builds SQL text for lookup screens over the prefix, product, client and real-family master
' tables, without running it. Each public function takes an angle number that picks one query
' shape, adds optional filters from its string arguments, and returns the text. Many shapes
' left-join a master table to Acc_Mast on Accoid = Reccoid, so master rows are kept even when no
' account row matches. Every function ends with the same step: when gcksinsql is "1", a random
' comparison is appended, the text is logged, passed through CommonCryptoEngine.EncryptSql and
' logged again, and RandomNum is reassigned on each such call.
Imports CCMService.Common
Partial Public Class clsLdmasterdetails

#Region "Migration"
    ''' <summary>
    ''' Angle 1 returns every prefix row with its account data, optionally narrowed by category.
    ''' Angle 2 keeps only prefix rows that have both a firm and a Reccoid. Any other angle value
    ''' leaves lcquery empty.
    ''' </summary>
    Public Function getLdPOACategory(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCategorycode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty
        Select Case tnAngleselection
            Case 1
                'LEGOData Table Angle to get Parties from Prefix Master
                lcquery = "select * "
                lcquery += " from (select * from Prefix_Mast ) Pm "
                lcquery += " left outer join "
                lcquery += " (select * from Acc_Mast) Am "
                lcquery += " on Am.Accoid = Pm.Reccoid "

                ' Trim is called on the argument directly, so a Nothing category code raises an
                ' exception here, while a blank or whitespace-only code adds no filter. Single
                ' quotes are doubled so that a code such as O'Neil stays one SQL literal, written
                ' as 'O''Neil'.
                If Not tcCategorycode.Trim = String.Empty Then
                    ' Am.category comes from the joined Acc_Mast side. Prefix rows with no
                    ' matching account have a NULL category, so they drop out once this filter is
                    ' present.
                    lcquery = lcquery + " where ( Am.category = '" + Replace(tcCategorycode, "'", "''") + "')"
                End If
            Case 2
                'LEGOData Table Angle for general query
                lcquery = "select * from (select * from Prefix_Mast ) Pm left outer join (select * from Acc_Mast) Am "
                lcquery += " on Am.Accoid = Pm.Reccoid "
                lcquery += " where Pm.Firm is not null "
                lcquery += " and Pm.Reccoid is not null "
        End Select
        ' This optional step, shared by all five functions, runs after the angle-specific text is
        ' complete, so the appended comparison lands at the very end of whatever was built. The
        ' plain text is logged before EncryptSql and the encrypted text after it, so the debug log
        ' holds both forms.
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcquery = lcquery + " and 1='" + RandomNum
            Logger.WriteLog(LogCategory.Debug, "Query before encryption : " + lcquery)

            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Query after encryption : " + lcquery)
        End If

        Return lcquery
    End Function
    ''' <summary>
    ''' Angles 1 and 2 return prefix rows joined to accounts, with angle 2 narrowing the columns and
    ''' adding filters. Angle 3 lists firms for one exchange, group and Vallan. Angle 4 returns a
    ''' fixed single-firm list.
    ''' </summary>
    Public Function getLdPrefixMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcExchange As String, ByVal tcGroupcode As String, ByVal tcVallan As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        Select Case tnAngleselection
            Case 1
                'LEGOData Table Angle to get Parties from Prefix Master
                lcquery += "select * "
                lcquery += " from "
                lcquery += " (select * "
                lcquery += " from Prefix_Mast "
                lcquery += " where 1 = 1 "
                lcquery += " ) Pm "
                lcquery += " left outer join "
                lcquery += " (select * from Acc_Mast) Am "
                lcquery += " on Am.Accoid = Pm.Reccoid"

            Case 2
                'LEGOData Table Angle for general query
                lcquery += "select * "
                lcquery += " from "
                lcquery += " (select Firm, "
                lcquery += " Exchange, "
                lcquery += " Group_Code, "
                lcquery += " Vallan, "
                lcquery += " Reccoid "
                lcquery += " from Prefix_Mast "
                lcquery += " where Firm is not null "

                ''For seletive clients
                If tcExchange.Trim <> String.Empty Then
                    lcquery = lcquery + " and Exchange = '" + Replace(tcExchange, "'", "''") + "'"
                    lcquery = lcquery + "   and  Group_Code = '" + Replace(tcGroupcode, "'", "''") + "'"
                    lcquery = lcquery + "   and  Vallan = '" + Replace(tcVallan, "'", "''") + "'"
                End If

                ' Both filters sit inside the Prefix_Mast subquery, before the closing ) Pm on the
                ' next lines, so they trim prefix rows before the join rather than after it.
                If tcFirm.Trim <> String.Empty Then
                    lcquery = lcquery + " and ( Firm = '" + Replace(tcFirm, "'", "''") + "')"
                End If
                lcquery += " ) Pm "
                lcquery += " left outer join "
                lcquery += " (select * from Acc_Mast) Am "
                lcquery += " on Am.Accoid = Pm.Reccoid"

            Case 3
                'LEGOData Table Angle for group querying
                lcquery = ""
                lcquery += " select Firm from Prefix_Mast "

                lcquery += " where"
                ' All three comparisons are unconditional here. With exchange E1, group G1 and
                ' Vallan V1, the WHERE becomes ( Exchange = 'E1' and Group_Code = 'G1') and (
                ' Vallan = 'V1').
                lcquery = lcquery + " ( Exchange = '" + Replace(tcExchange, "'", "''") + "'"
                lcquery = lcquery + " and Group_Code = '" + Replace(tcGroupcode, "'", "''") + "')"
                lcquery = lcquery + " and ( Vallan = '" + Replace(tcVallan, "'", "''") + "')"

            Case 4
                'LEGOData Table Angle for group querying
                lcquery = ""
                lcquery += " select Firm "
                lcquery += " from Prefix_Mast "
                ' The firm is a fixed literal, so the arguments have no effect on this angle, and
                ' group by leaves at most one row.
                lcquery += " where Firm='CCMACT' "
                lcquery += " group by Firm "
                lcquery += " order by Firm "

        End Select
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcquery = lcquery + " and 1='" + RandomNum
            Logger.WriteLog(LogCategory.Debug, "Query before encryption : " + lcquery)

            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Query after encryption : " + lcquery)
        End If
        Return lcquery
    End Function
    ''' <summary>
    ''' Angle 1 returns all product and account columns. Angles 2 and 3 return chosen columns of
    ''' products with a non-null ProdCode, optionally for one product code.
    ''' </summary>
    Public Function getLdProductmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcProductcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        Select Case tnAngleselection
            Case 1
                'LEGOData Table Angle to get Parties from Product Master
                lcquery = "select * from "
                lcquery += " (select * from Prod_Mast ) Pm "
                lcquery += " left outer join (select * from Acc_Mast) Am "
                lcquery += " on Am.Accoid = Pm.Reccoid"
            Case 2
                'LEGOData Table Angle 
                lcquery = "select Pm.ProdCode, "
                lcquery += " Pm.ProdName, "
                lcquery += " Pm.Reccoid, "
                lcquery += " Pm.Recdate, "
                lcquery += " Pm.Firm, "
                lcquery += " Am.Accoid "
                ' Angle 2 additionally returns Firm and the account category, which angle 3 does
                ' not.
                lcquery += " , Am.category "
                lcquery += " from (select * from PROD_MAST ) Pm "
                lcquery += " left outer join "
                lcquery += " (select * from Acc_Mast) Am "
                lcquery += " on Am.Accoid = Pm.Reccoid "
                lcquery += " where Pm.ProdCode is not null "

                ''For seletive clients
                If tcProductcode.Trim <> String.Empty Then
                    lcquery = lcquery + " and  Pm.ProdCode = '" + Replace(tcProductcode, "'", "''") + "'"
                End If
            Case 3
                'LEGOData Table Angle 
                lcquery += "select Pm.ProdCode, "
                lcquery += " Pm.ProdName, "
                lcquery += " Pm.Reccoid, "
                lcquery += " Pm.Recdate, "
                lcquery += " Am.Accoid "
                lcquery += " from (select * from PROD_MAST ) Pm "
                lcquery += " left outer join "
                ' Only active accounts (deactive=0) are joined. Because the join is left outer, a
                ' product whose account is deactivated is still returned, with Accoid as NULL.
                lcquery += " (select * from Acc_Mast where deactive=0) Am on Am.Accoid = Pm.Reccoid "
                lcquery += " where Pm.ProdCode is not null "

                ''For seletive clients
                If tcProductcode.Trim <> String.Empty Then
                    lcquery = lcquery + " and  Pm.ProdCode = '" + Replace(tcProductcode, "'", "''") + "'"
                End If
        End Select
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcquery = lcquery + " and 1='" + RandomNum
            Logger.WriteLog(LogCategory.Debug, "Query before encryption : " + lcquery)

            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Query after encryption : " + lcquery)
        End If
        Return lcquery
    End Function
    ''' <summary>
    ''' Angle 1 reads active prospective clients from Pclimast. Angles 2 to 5 read active rows of
    ''' ClientMast with different column sets, and angle 4 adds optional filters.
    ''' </summary>
    Public Function getLDProspectiveClientMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        Select Case tnAngleselection
            Case 1
                '---Prospective Client Master
                lcquery += " select * from "
                lcquery += " (select * "
                lcquery += " from Pclimast where Deactive=0 )Pm"
                lcquery += " left outer join "
                lcquery += " (select * from Acc_Mast) Am"
                lcquery += " on Am.Accoid=Pm.Reccoid"
                ' The client code filter is unconditional in this angle, so a blank code matches
                ' only rows whose client_Code is an empty string. The firm filter is added only
                ' when tcFirm is non-empty, and VB string comparison treats Nothing as equal to
                ' "".
                lcquery = lcquery + " where client_Code='" + Replace(tcClientcode, "'", "''") + "'"
                If Not tcFirm = "" Then
                    lcquery = lcquery + " and assl_firm = '" + Replace(tcFirm, "'", "''") + "'"
                End If
            Case 2
                '----Select in Clientmast for Positive CLients--
                lcquery += " select  client_code,client_name,"
                lcquery += " Reccoid,Recdate,Accoid,Branchcd,Bankid"
                lcquery += " from (select * from ClientMast where deactive=0) Cm "

            Case 3
                '----Select in Clientmast for Positive CLients--
                lcquery = " select  client_code, "
                ' client_name is derived from the code as the text after the first ~. For
                ' AB~SMITH, len is 8 and charindex is 3, so right(client_code, 5) gives SMITH. A
                ' code without ~ has charindex 0 and is returned whole.
                lcquery += " right(client_code,(len(client_code)-(charindex('~',client_code)))) as client_name, "
                lcquery += " Reccoid, "
                lcquery += " Recdate, "
                lcquery += " Accoid, "
                lcquery += " Branchcd, "
                lcquery += " Bankid "
                lcquery += " from (select * from ClientMast where deactive=0) Cm "

            Case 4
                '----Select in Clientmast for Positive CLients--
                lcquery += " select  client_code, "
                lcquery += " right(client_code,(len(client_code)-(charindex('~',client_code)))) as client_name, "
                lcquery += " Reccoid, "
                lcquery += " Firm, "
                lcquery += " Exchange, "
                lcquery += " Group_Code, "
                lcquery += " Recdate, "
                lcquery += " Deactive, "
                lcquery += " Accoid, "
                lcquery += " Assl_Firm, "
                lcquery += " Positive_Clients, "
                lcquery += " Branchcd, "
                lcquery += " Bankid "
                lcquery += " from (select * from ClientMast where deactive=0) Cm "
                If Not tcClientcode = "" Then
                    lcquery = lcquery + " where client_Code='" + Replace(tcClientcode, "'", "''") + "'"
                End If
                If Not tcFirm = "" Then
                    ' WHERE is used only when the client code clause was not written. With a blank
                    ' client code and firm F1 this adds where assl_firm = 'F1'; with both given it
                    ' adds and assl_firm = 'F1'.
                    lcquery = lcquery + If(tcClientcode = "", " where", " and") + " assl_firm = '" + Replace(tcFirm, "'", "''") + "'"
                End If
            Case 5
                lcquery += " select * "
                ' The client code is returned a second time under the alias Neg_Client, alongside
                ' every ClientMast column.
                lcquery += " , client_code as Neg_Client "
                lcquery += " from (select * from ClientMast where deactive=0) Cm "
        End Select
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcquery = lcquery + " and 1='" + RandomNum
            Logger.WriteLog(LogCategory.Debug, "Query before encryption : " + lcquery)

            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Query after encryption : " + lcquery)
        End If
        Return lcquery
    End Function
    ''' <summary>
    ''' Angles 1 and 2 pair Lmapping rows with DPAM accounts whose dpam_sba_name equals the account
    ''' code. Angle 3 lists the distinct real-family codes of active accounts.
    ''' </summary>
    Public Function getLDRealFamilyMaster(ByVal loclsconnect As clsconnection,
                        ByVal tnAngleselection As Integer, ByVal tcRealFamilycode As String, ByVal tcFirm As String,
                        Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        Select Case tnAngleselection
            Case 1
                '---Real Family master
                lcquery += " select * from (select * from Lmapping)Am"
                lcquery += " inner join"
                lcquery += " (select * from DpamAccountMaster )Pm"
                lcquery += " on Am.accountcode=Pm.dpam_sba_name"
                ' This angle has no WHERE clause, so the family filter becomes part of the inner
                ' join's ON condition. For an inner join this excludes non-matching rows just as a
                ' WHERE would.
                If Not tcRealFamilycode.Trim = String.Empty Then
                    lcquery = lcquery + " and Pm.RealFamilyCode='" + Replace(tcRealFamilycode, "'", "''") + "'"
                End If
            Case 2
                '---Real Family master
                lcquery += " select * from"
                lcquery += " (select * "
                lcquery += " from Lmapping)Am"
                lcquery += " inner join"
                lcquery += " (select * from DpamAccountMaster )Pm"
                lcquery += " on Am.accountcode=Pm.dpam_sba_name"
                ' These conditions also extend the ON clause. Only active accounts that carry a
                ' family code, and whose DP id and SBA number contain neither FAKE nor NSDL, are
                ' paired with Lmapping rows.
                lcquery += " and Pm.deactive=0"
                lcquery += " and Pm.dpam_dp_id not like '%FAKE%'"
                lcquery += " and Pm.dpam_dp_id not like '%NSDL%'"
                lcquery += " and Pm.dpam_sba_no not like '%FAKE%'"
                lcquery += " and Pm.dpam_sba_no not like '%NSDL%'"
                lcquery += " and Pm.RealFamilyCode is not null "
                If Not tcRealFamilycode.Trim = String.Empty Then
                    lcquery = lcquery + " and Pm.RealFamilyCode='" + Replace(tcRealFamilycode, "'", "''") + "'"
                End If
                ' ORDER BY must stay after every filter, so any new condition for this angle has
                ' to be added before this line.
                lcquery += " order by Pm.dpam_sba_name"
            Case 3
                '---Real Family codes
                lcquery = " select distinct Pm.RealFamilyCode from DpamAccountMaster Pm where Pm.deactive=0"
                lcquery += " and Pm.RealFamilyCode is not null "
                lcquery += " order by Pm.RealFamilyCode"

        End Select
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcquery = lcquery + " and 1='" + RandomNum
            Logger.WriteLog(LogCategory.Debug, "Query before encryption : " + lcquery)

            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Query after encryption : " + lcquery)
        End If
        Return lcquery
    End Function
#End Region

End Class
