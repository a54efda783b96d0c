' Builds Oracle SQL text for lookups on firms/products, exchanges, account categories, account
' groups, AML profiles and firm numbers, and returns it without running it. Each public function
' picks one statement with an integer selector and returns an empty string when the selector
' matches no case. Free-text arguments have single quotes doubled before being spliced in, and
' comma-separated lists go through QuoteInList. When the last argument is "1", each function
' appends a suffix built from Rnd, logs the text, encrypts it with CommonCryptoEngine.EncryptSql,
' logs the encrypted text and stores the random part in RandomNum.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports System.Text.RegularExpressions

Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Holds the random text from the most recent call made with gcksinsql "1"; every such call on
    ''' this instance overwrites it, and calls made with any other value leave it unchanged.
    ''' </summary>
    Public RandomNum As String = ""

    ''' <summary>
    ''' Turns a comma-separated list into SQL IN-list items. Blank or whitespace-only input gives an
    ''' empty string. Each item is trimmed, and pure digit strings pass through unquoted. Everything
    ''' else is single-quoted with inner quotes doubled, so an item between two commas with nothing
    ''' in it becomes ''.
    ''' </summary>
    Private Shared Function QuoteInList(ByVal tcList As String) As String
        If String.IsNullOrWhiteSpace(tcList) Then Return String.Empty
        Dim lcItems() As String = tcList.Split(","c)
        For i As Integer = 0 To lcItems.Length - 1
            Dim lcValue As String = lcItems(i).Trim()
            ' The pattern needs at least one digit, so an empty item falls to the quoting branch
            ' and signs or decimals such as -5 or 1.5 are quoted.
            If Regex.IsMatch(lcValue, "^[0-9]+$") Then
                lcItems(i) = lcValue
            Else
                ' Strips quoting that is already there so it is not doubled again: 'o''k' becomes
                ' o'k here and is re-escaped to 'o''k' below. For input 12, abc ,'o''k' the result
                ' is 12,'abc','o''k'.
                If lcValue.Length >= 2 AndAlso lcValue.StartsWith("'") AndAlso lcValue.EndsWith("'") Then
                    lcValue = lcValue.Substring(1, lcValue.Length - 2).Replace("''", "'")
                End If
                lcItems(i) = "'" & lcValue.Replace("'", "''") & "'"
            End If
        Next
        ' Items are rejoined with a bare comma, so the spacing from the input is not kept.
        Return String.Join(",", lcItems)
    End Function

    ''' <summary>
    ''' Selector 1 lists products whose acprcode is in the comma list tcFirmnumber. Selector 2 lists
    ''' every product. Selector 3 returns product columns alone and filters on a single code only
    ''' when one is given. loclsconnect is not read here.
    ''' </summary>
    Public Function getldProductDetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFirmnumber As String, Optional ByVal gcksinsql As String = "0") As String
        Dim tcsql As String = String.Empty
        Select Case tnAngleselection

            Case 1
                tcsql = ""
                tcsql = tcsql + "Select acprcode,acprname,a.ppvname, b.prfullname AS producttype, amlprfullname, active, "
                ' The (+) outer joins keep every ldprdmast row even when it has no matching
                ' ldaccprod or amlproduct row. Decode maps 'N' to No and every other value, null
                ' included, to Yes.
                tcsql = tcsql + "Decode(CONTRACTNOTE_YN,'N','No','Yes') As contractnote_yn From ldprdmast a,ldaccprod b,amlproduct c Where  a.acprtype=b.prcode(+) "
                tcsql = tcsql + "And a.ppvname=b.prshortname(+) And a.amlprcode=c.amlprcode(+) and a.acprcode in (" & QuoteInList(tcFirmnumber) & ") Order By 2,1"
            Case 2
                tcsql = ""
                tcsql = tcsql + "Select acprcode, acprname, a.ppvname,prfullname , amlprfullname, active, Decode(CONTRACTNOTE_YN,'N','No','Yes') As contractnote_yn From ldprdmast a,ldaccprod b,amlproduct c"
                tcsql = tcsql + " Where  a.acprtype=b.prcode(+) And a.ppvname=b.prshortname(+) And a.amlprcode=c.amlprcode(+) Order By 2,1"
            Case 3
                tcsql = "Select a.acprcode, a.acprname, a.ppvname, a.active,"
                tcsql = tcsql + " Decode(a.contractnote_yn,'N','No','Yes') As contractnote_yn  From ldprdmast a"
                ' Trim is called on tcFirmnumber, so selector 3 needs a non-Nothing value. A blank
                ' value leaves the query without a WHERE clause, so it returns all rows.
                If tcFirmnumber.Trim <> String.Empty Then tcsql = tcsql & " Where   a.acprcode='" & Replace(tcFirmnumber, "'", "''") & "'"
        End Select
        ' Only the exact string "1" takes this branch. In getALLFirmnumber the default Nothing
        ' compares unequal to "1", so the plain text is returned.
        If gcksinsql = "1" Then
            ' Rnd returns a Single that is at least 0 and below 1. CStr gives its text, which is
            ' appended straight after the literal clause and is also kept in RandomNum.
            RandomNum = CStr(Rnd())
            tcsql = tcsql + " and rownum in (5)" & RandomNum
            Logger.WriteLog(LogCategory.Info, "Random value : " & tcsql)
            ' The caller receives the encrypted text rather than plain SQL. Both the plain and the
            ' encrypted forms are written to the info log.
            tcsql = CommonCryptoEngine.EncryptSql(tcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Info, "Encrypt sql : " & tcsql)
        End If
        Return tcsql
    End Function

    ''' <summary>
    ''' Selector 1 lists distinct exchange names from Thinclientdefparam, optionally limited to a
    ''' firm list. Selector 2 returns an active exchange's details only when a pdtdefparam row links
    ''' it to the given firm.
    ''' </summary>
    Public Function getldExchange(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFirmnumber As String, ByVal tcExchangecode As String, Optional ByVal gcksinsql As String = "0") As String
        Dim tcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                tcsql = "Select Distinct acexchname Exchcode From Thinclientdefparam"
                ' A blank firm list skips the WHERE clause, so exchanges for all firms are
                ' returned. Trim is still called, so the argument must not be Nothing.
                If tcFirmnumber.Trim <> String.Empty Then tcsql = tcsql & " where acprcode in (" & QuoteInList(tcFirmnumber) & ")"
                tcsql = tcsql + " Order By 1"
            Case 2
                tcsql = " Select Distinct A.exchcode, A.exchdesc,tplusno,A.exchname"
                tcsql = tcsql + " From scdexchmst A "
                tcsql = tcsql + " where 1=1 and A.active='Y' and Exists (SELECT NULL from pdtdefparam b where a.exchcode=b.acexchname  and b.acprcode = '" & Replace(tcFirmnumber, "'", "''") & "'"
                ' The closing parenthesis ends the EXISTS subquery. The exchange-code test
                ' therefore sits inside it, next to the firm test, and both must hold for the same
                ' pdtdefparam row.
                tcsql = tcsql + " And a.exchcode='" & Replace(tcExchangecode, "'", "''") & "')"
        End Select

        If gcksinsql = "1" Then
            RandomNum = CStr(Rnd())
            tcsql = tcsql + " and rownum in (5)" & RandomNum
            Logger.WriteLog(LogCategory.Info, "Random value : " & tcsql)
            tcsql = CommonCryptoEngine.EncryptSql(tcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Info, "Encrypt sql : " & tcsql)
        End If
        Return tcsql
    End Function

    ''' <summary>
    ''' Only selector 1 is handled. It returns category rows with their AML profile, category and
    ''' product names, and turns each Y/N flag into Yes or No text.
    ''' </summary>
    Public Function getAccountCategory(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcAcCategorycode As String, Optional ByVal gcksinsql As String = "0") As String
        Dim tcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                tcsql = tcsql + "	Select a.category_code,category_name,h.amlprcode,amlprname,h.amlcatcode,amlcatname, decode(accountcategory_yn,'N','No','Yes') as Resident_yn, decode(corporate_yn,'N','No','Yes') as corporate_yn, decode(bfaccount_yn,'N','No','Yes') as bfaccount_yn,"
                tcsql = tcsql + " decode(POA_YN,'N','No','Yes') as POA_yn, a.acprcode, acprname, decode(sahebtype_yn,'N','No','Yes') as 'SAHEB_YN', decode(stopbilling_yn,'N','No','Yes') as stopbilling_yn, decode(A.active,'Y','Yes','No') as active"
                tcsql = tcsql + " From ldmthic_accountcategory a,amlprofile h, amlcategory i,amlproduct j, ldprdmast l"
                ' The joins to amlprofile, amlcategory and amlproduct are inner joins, so a
                ' category with no match in any of them drops out. ldprdmast is outer-joined, so a
                ' missing product only leaves acprname null.
                tcsql = tcsql + " where  a.amlprcode=h.amlprcode and a.amlcatcode=i.amlcatcode and a.acprcode=l.acprcode(+) and h.amlprcode=j.amlprcode"
                ' A blank category code lists all categories. Any other value narrows the result
                ' to one exact code.
                If tcAcCategorycode.Trim() <> String.Empty Then tcsql = tcsql & " and a.category_code='" & Replace(tcAcCategorycode, "'", "''") & "'"
                ' The ordering key a.active is the raw Y/N column, not the decoded text.
                tcsql = tcsql + " Order by a.active,Category_code"
        End Select
        If gcksinsql = "1" Then
            RandomNum = CStr(Rnd())
            tcsql = tcsql + " and rownum in (5)" & RandomNum
            Logger.WriteLog(LogCategory.Info, "Random value : " & tcsql)
            tcsql = CommonCryptoEngine.EncryptSql(tcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Info, "Encrypt sql : " & tcsql)
        End If
        Return tcsql

    End Function

    ''' <summary>
    ''' The selector chooses among group listings (1, 2, 3, 6, 10), a product lookup (7) and UPDATE
    ''' statements (4, 5, 8, 9). Cases 8 and 9 build the same UPDATE, setting a product's group for
    ''' one client and firm.
    ''' </summary>
    Public Function getLDAccountgroupMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcAcgroupcode As String, Optional ByVal tcClientCode As String = "", Optional ByVal tcFirm As String = "", Optional ByVal gcksinsql As String = "0") As String
        Dim tcsql As String = String.Empty

        Select Case tnAngleselection

            Case 1
                tcsql = "SELECT A.accgroupcode, A.description, "
                tcsql = tcsql + " DECODE(A.Active, 'Y', 'Yes','No') AS Active"
                tcsql = tcsql + " FROM LDMTHIC_ACCGROUPMAST A	WHERE A.accgroupcode IS NOT NULL"
                ' The column is upper-cased but the input is only trimmed, so a code typed in
                ' lower case finds no row.
                If tcAcgroupcode.Trim <> String.Empty Then tcsql = tcsql & " AND UPPER(A.accgroupcode)='" & Replace(tcAcgroupcode.Trim, "'", "''") & "'"
                tcsql = tcsql + " ORDER BY ACTIVE DESC, A.accgroupcode"

            Case 2
                tcsql = "Select A.accgroupcode, a.description From LDMTHIC_ACCGROUPMAST A"
                tcsql = tcsql + " WHERE A.ACTIVE='N'"
                tcsql = tcsql + " ORDER BY A.accgroupcode"

            Case 3
                ' The || concatenation shows code and name as one column in the form "code ~
                ' name". The literal View_Report column carries a message for the screen.
                tcsql = "Select acprcode || ' ~ ' || acprname  as acprcode, A.accgroupcode as groupcode, a.description, 'Select individual client for map Group' As View_Report"
                tcsql = tcsql + " From LDMTHIC_ACCGROUPMAST A, ldprdmast l"
                tcsql = tcsql + " Where A.Active='Y'"
                tcsql = tcsql + " And (A.acprcode = ('') OR A.acprcode is null)"
                tcsql = tcsql + " order by acprcode,accgroupcode"

            Case 4
                tcsql = "Update LDMASTER Set accgroupcode='' "
            Case 5
                tcsql = "Update LDMASTER Set accgroupcode='' "

            Case 6
                tcsql = "Select scrorg_code, scrfullname,SDA_ID from ldmthic_accgroupmap order by scrorg_code"

            Case 7
                ' Here the third argument is matched against acprcode, so the caller passes a firm
                ' code in the group-code slot.
                tcsql = "Select acprcode, acprname From ldprdmast l Where acprcode='" & Replace(tcAcgroupcode.Trim, "'", "''") & "'"

            Case 8
                ' Each of the three values is quote-escaped separately. An empty client or firm
                ' matches only rows whose column equals an empty string.
                tcsql = "update Ldprdmast  set accgroupcode='" & Replace(tcAcgroupcode, "'", "''") & "' where clientcode='" & Replace(tcClientCode, "'", "''") & "' and acprcode ='" + Replace(tcFirm, "'", "''") + "'"
            Case 9
                tcsql = "update Ldprdmast  set accgroupcode='" & Replace(tcAcgroupcode, "'", "''") & "' where clientcode='" & Replace(tcClientCode, "'", "''") & "' and acprcode ='" + Replace(tcFirm, "'", "''") + "'"
            Case 10
                tcsql = "Select distinct scrorg_code ,scrfullname from ldmthic_accgroupmap"
        End Select
        If gcksinsql = "1" Then
            RandomNum = CStr(Rnd())
            tcsql = tcsql + " and rownum in (5)" & RandomNum
            Logger.WriteLog(LogCategory.Info, "Random value : " & tcsql)
            tcsql = CommonCryptoEngine.EncryptSql(tcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Info, "Encrypt sql : " & tcsql)
        End If
        Return tcsql
    End Function

    ''' <summary>
    ''' The selector chooses among the AML product list, the full profile flag matrix,
    ''' deactivated-profile checks, the services list and the category list. tcFirm is used only by
    ''' selector 3.
    ''' </summary>
    Public Function getAMLprofileMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcAMLprofilecode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim tcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                tcsql = "Select amlprcode,amlprname From amlproduct"
            Case 2
                tcsql = tcsql + "Select A.amlprcode,A.amlprname, "
                tcsql = tcsql + " A.IDPROOF_IND_CONF_YN, "
                tcsql = tcsql + " A.IDPROOF_IND_HNW_YN, "
                tcsql = tcsql + " A.IDPROOF_IND_RF_YN, "
                tcsql = tcsql + " A.IDPROOF_COR_STAKE_YN, "
                tcsql = tcsql + " A.IDPROOF_COR_AUTH_YN, "
                tcsql = tcsql + " A.ADDPROOF_IND_CONF_YN,"
                tcsql = tcsql + " A.ADDPROOF_IND_HNW_YN,"
                tcsql = tcsql + " A.ADDPROOF_IND_RF_YN,"
                tcsql = tcsql + " A.ADDPROOF_COR_STAKE_YN,"
                tcsql = tcsql + " A.ADDPROOF_COR_AUTH_YN,"
                tcsql = tcsql + " A.POA_IND_CTRUSR_YN,"
                tcsql = tcsql + " A.POA_IND_CONF_YN,"
                tcsql = tcsql + " A.POA_IND_HNW_YN,"
                tcsql = tcsql + " A.POA_IND_RF_YN,"
                tcsql = tcsql + " A.POA_COR_STAKE_YN,"
                tcsql = tcsql + " A.POA_COR_AUTH_YN,"
                tcsql = tcsql + " A.OPDTL_IND_CTRUSR_YN,"
                tcsql = tcsql + " A.OPDTL_IND_CONF_YN,"
                tcsql = tcsql + " A.OPDTL_IND_HNW_YN,"
                tcsql = tcsql + " A.OPDTL_IND_RF_YN,"
                tcsql = tcsql + " A.OPDTL_COR_STAKE_YN,"
                tcsql = tcsql + " A.OPDTL_COR_AUTH_YN,"
                tcsql = tcsql + " A.BADDR_IND_CONF_YN,"
                tcsql = tcsql + " A.BADDR_IND_HNW_YN,"
                tcsql = tcsql + " A.BADDR_IND_RF_YN,"
                tcsql = tcsql + " A.BADDR_COR_STAKE_YN,"
                tcsql = tcsql + " A.BADDR_COR_AUTH_YN"

                ' Where 1=1 lets the optional profile filter below be appended with AND whether or
                ' not it is used.
                tcsql = tcsql + " From AMLprofile A Where 1=1"
                If tcAMLprofilecode <> "" Then tcsql = tcsql + " And A.amlprcode='" & Replace(tcAMLprofilecode, "'", "''") & "'"

            Case 3
                tcsql = tcsql + "Select  B.amlprcode, B.amlprname, "
                tcsql = tcsql + " A.acprcode, A.acprname,'Product Has Been Deactivated, You Cannot Activate AML Profile' As View_Report From AMLprofile B, ldprdmast A"
                tcsql = tcsql + " Where B.Active='N'"
                ' No join condition links AMLprofile and ldprdmast. With tcFirm empty, the
                ' inactive profile is paired with every product row; with tcFirm set, it is paired
                ' only with that product.
                tcsql = tcsql + " And b.amlprcode='" & Replace(tcAMLprofilecode, "'", "''") & "'"
                If tcFirm <> "" Then tcsql = tcsql + " AND A.acprcode='" & Replace(tcFirm, "'", "''") & "'"

            Case 4
                tcsql = "Select A.amlsrvcode, A.amlsrvname From Amlservices A Order By 1"
            Case 5
                tcsql = "Select amlcatcode,amlcatname From amlcategory  "
        End Select
        If gcksinsql = "1" Then
            RandomNum = CStr(Rnd())
            tcsql = tcsql + " and rownum in (5)" & RandomNum
            Logger.WriteLog(LogCategory.Info, "Random value : " & tcsql)
            tcsql = CommonCryptoEngine.EncryptSql(tcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Info, "Encrypt sql : " & tcsql)
        End If
        Return tcsql
    End Function

    ''' <summary>
    ''' The cases differ in columns, aliases, ordering and whether inactive firms or code '1234' are
    ''' left out. Cases 7 and 8 build identical text.
    ''' </summary>
    Public Function getALLFirmnumber(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        Dim tcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                tcsql = "select acprcode from ldprdmast where active='Y'"
            Case 2
                tcsql = " Select A.acprcode, A.acprname From ldprdmast A"
                tcsql = tcsql + " Where A.active='N' Order By 1"
            Case 3
                tcsql = "Select a.acprcode, a.acprname  From ldprdmast a group by a.acprcode, a.acprname"
            Case 4
                tcsql = " Select A.acprcode, A.acprname From ldprdmast A "
                tcsql = tcsql + " where acprcode <> '1234' and active = 'Y'"

            Case 5
                tcsql = ""
                tcsql = tcsql + " SELECT A.acprcode Acprcode, A.acprname Acprname"
                tcsql = tcsql + " FROM ldprdmast A  "
                tcsql = tcsql + " WHERE A.active='Y' ORDER BY 1"
            Case 6
                tcsql = "Select acprcode as Firmnumber, acprname From ldprdmast "
                tcsql = tcsql + " where acprcode <> '1234' and active = 'Y'"

            Case 7
                tcsql = "Select A.acprcode, A.acprname from ldprdmast A where active='Y' order by 1"

            Case 8
                tcsql = "Select A.acprcode, A.acprname from ldprdmast A where active='Y' order by 1"
            Case 9
                tcsql = ""
                tcsql = tcsql + " SELECT A.acprcode Firmcode, A.acprname Firmname FROM ldprdmast A "
                tcsql = tcsql + " WHERE A.active='Y' order by 1"

            Case 10
                tcsql = ""
                ' A fixed '~'/'ALL' row from dual is unioned with distinct firm numbers. The final
                ' Order By 1 sorts the combined rows, so the '~' row is placed by the sort like
                ' any other code.
                tcsql = tcsql + " Select '~' Acprcode, 'ALL' Acclimit From dual"
                tcsql = tcsql + " union all"
                tcsql = tcsql + " Select Distinct Firmnumber Acprcode, Firmnumber Acclimit From ldaccprdmap"
                tcsql = tcsql + " Order By 1"
        End Select
        ' Case 1 has no ORDER BY, so its rows come back in the order the database chooses.
        If gcksinsql = "1" Then
            RandomNum = CStr(Rnd())
            tcsql = tcsql + " and rownum in (5)" & RandomNum
            Logger.WriteLog(LogCategory.Info, "Random value : " & tcsql)
            tcsql = CommonCryptoEngine.EncryptSql(tcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Info, "Encrypt sql : " & tcsql)
        End If
        Return tcsql
    End Function
End Class
