' Builds SQL statement text for importer debarment and import-licence queries and returns it as a
' string instead of running it. Each of the two functions logs the requested selection through the
' passed connection and picks one query shape with a Select Case. It assembles that query from
' inline text, numbered resource strings and caller values whose single quotes are doubled. When
' gcksinsql is "N", the finished text gets a random trailing SQL comment and is passed through
' CommonCryptoEngine.EncryptSql, with both the plain and encrypted forms logged. Errors go to the
' connection's catchoperation handler, after which the function returns Nothing.
Imports Oracle.ManagedDataAccess.Types
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientMaster

    ''' <summary>
    ''' Returns debarment query text for selections 1 to 3, and any other selection leaves the text
    ''' empty. Selection 1 is written out inline, while selections 2 and 3 come entirely from
    ''' resource strings. Only the selection and the encryption flag affect the result.
    ''' </summary>
    Public Function getreligerimpdebarred(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer,
                                    Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty
            ' The log entry carries the method name from reflection plus the selection number, for
            ' example "Method: getreligerimpdebarred Case: 2".
            loclsconnect.WriteLog($"Method: {System.Reflection.MethodBase.GetCurrentMethod().Name} Case: {tnAngleselection}")
            Select Case tnAngleselection
                Case 1
                    ' Each importer name and BIN is cleaned by replacing every character outside
                    ' letters, digits, comma and period with a space, so "A&B/Co." comes back as
                    ' "A B Co.".
                    lcsql = $"SELECT TBLEMIRATIONIMPOADBARDETAILS.DEBARREDNO,
                                    TBLEMIRATIONIMPOADBARDETAILS.DEBARREDDATE,
                                    TBLEMIRATIONIMPOADBARDETAILS.sms_send_miser_flag,
                                    REGEXP_REPLACE (IMPORTOR_NAME, '[^a-zA-Z0-9,.15]', ' ') IMPORTOR_NAME,
                                    REGEXP_REPLACE (BIN_NO, '[^a-zA-Z0-9,.15]', ' ') BIN_NO"
                    lcsql += $" FROM"
                    lcsql += $" TBLEMIRATIONIMPOADBARDETAILS,TBLEMIRATIONDEBARREDPARTIES"
                    ' The comma join plus this condition keeps only detail rows whose DEBARREDNO
                    ' matches a debar_number in the parties table.
                    lcsql += $" WHERE TBLEMIRATIONIMPOADBARDETAILS.DEBARREDNO =TBLEMIRATIONDEBARREDPARTIES.debar_number"
                Case 2
                    ' The statement is these resource fragments joined in exactly this order, so
                    ' reordering, dropping or inserting a read changes the SQL. Since lcsql starts
                    ' empty, += here behaves like assignment.
                    lcsql += StringResources.ReadString(388888)
                    lcsql += StringResources.ReadString(389036)
                    lcsql += StringResources.ReadString(389099)
                    lcsql += StringResources.ReadString(389162)
                    lcsql += StringResources.ReadString(389211)
                    lcsql += StringResources.ReadString(389270)
                    lcsql += StringResources.ReadString(389349)
                    lcsql += StringResources.ReadString(389402)
                    lcsql += StringResources.ReadString(389455)
                    lcsql += StringResources.ReadString(389508)
                    lcsql += StringResources.ReadString(389545)
                    lcsql += StringResources.ReadString(389586)
                    lcsql += StringResources.ReadString(389635)
                    lcsql += StringResources.ReadString(389668)
                    lcsql += StringResources.ReadString(389739)
                    lcsql += StringResources.ReadString(389818)
                    lcsql += StringResources.ReadString(389873)
                    lcsql += StringResources.ReadString(389906)
                    lcsql += StringResources.ReadString(389971)
                    lcsql += StringResources.ReadString(390008)
                    lcsql += StringResources.ReadString(390045)
                    lcsql += StringResources.ReadString(390082)
                    lcsql += StringResources.ReadString(390115)
                    lcsql += StringResources.ReadString(390186)
                    lcsql += StringResources.ReadString(390273)
                    lcsql += StringResources.ReadString(390340)

                Case 3
                    lcsql = StringResources.ReadString(390399)


            End Select
            ' Visual Basic compares a Nothing string as equal to "", so the default flag leaves
            ' the text unencrypted. Only the exact value "N" enters this block.
            If gcksinsql = "N" Then
                ' Rnd gives a Single in [0, 1). Placed after "-- " on a new line, it becomes an
                ' SQL line comment, so the statement text differs between calls while the query
                ' itself stays the same.
                randomnum = Rnd()
                lcsql = lcsql + vbCrLf + "-- " & randomnum
                ' The readable SQL is logged before EncryptSql replaces lcsql with its encrypted
                ' form.
                CCMService.Common.Logger.WriteLog(LogCategory.LDCGeneral, "Before Encryption->: " + lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "")
                CCMService.Common.Logger.WriteLog(LogCategory.LDCGeneral, "After Encryption->: " + lcsql)

            End If

            Return lcsql
        Catch loex As Exception
            ' catchoperation receives the exception, and since no Return follows, the function
            ' ends and the caller gets Nothing instead of SQL text.
            loclsconnect.catchoperation(loex)
        End Try
    End Function

    ''' <summary>
    ''' Returns import-related query text for selections 1 to 9, filling in whichever string
    ''' parameters that selection uses and ignoring the rest. Any other selection yields empty text,
    ''' which is still tagged and encrypted when gcksinsql is "N".
    ''' </summary>
    Public Function getreligerimport(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer,
                                     ByVal tcclientcode As String, ByVal tcuser As String, ByVal tcfromdt As String,
                                     ByVal tctodate As String, ByVal tcholder As String, tcindex As String, ByVal tcimportfile As String, ByVal tcstatus As String,
                                     ByVal tcuserid As String, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog($"Method: {System.Reflection.MethodBase.GetCurrentMethod().Name} Case: {tnAngleselection}")
            Select Case tnAngleselection
                Case 1
                    lcsql = StringResources.ReadString(390743)
                    ' The appid filter is added only for a non-empty client code, and doubling
                    ' quotes turns a code like O'K into 'O''K' inside the literal. Fragment 390895
                    ' is appended either way.
                    If Not String.IsNullOrEmpty(tcclientcode) Then lcsql += $" WHERE appid='{Replace(tcclientcode, "'", "''")}'"
                    lcsql += StringResources.ReadString(390895)
                Case 2
                    lcsql = StringResources.ReadString(390928)
                    lcsql += StringResources.ReadString(391029)
                    ' The first filter present opens with WHERE and the second joins with AND.
                    ' Code "C1" with user "U1" gives WHERE ...appid='C1' AND
                    ' USERMASTER.USERID='U1', while user alone gives WHERE USERMASTER.USERID='U1'.
                    ' ORDER BY 1 is added in every case.
                    If tcclientcode <> "" Then
                        lcsql += $"  WHERE  TBLIMPORTLICENCEREGISTRATION.appid='{Replace(tcclientcode, "'", "''")}'"
                    End If
                    If tcuser <> "" Then lcsql += If(tcclientcode <> "", " AND", " WHERE") + $" USERMASTER.USERID='{Replace(tcuser, "'", "''")}'"
                    lcsql += $" ORDER BY 1 "

                Case 3
                    ' This text is identical to selection 1 of getreligerimpdebarred, so changing
                    ' one leaves the other as it was unless both are edited.
                    lcsql = $"SELECT TBLEMIRATIONIMPOADBARDETAILS.DEBARREDNO,
                                    TBLEMIRATIONIMPOADBARDETAILS.DEBARREDDATE,
                                    TBLEMIRATIONIMPOADBARDETAILS.sms_send_miser_flag,
                                    REGEXP_REPLACE (IMPORTOR_NAME, '[^a-zA-Z0-9,.15]', ' ') IMPORTOR_NAME,
                                    REGEXP_REPLACE (BIN_NO, '[^a-zA-Z0-9,.15]', ' ') BIN_NO"
                    lcsql += $" FROM"
                    lcsql += $" TBLEMIRATIONIMPOADBARDETAILS,TBLEMIRATIONDEBARREDPARTIES"
                    lcsql += $" WHERE TBLEMIRATIONIMPOADBARDETAILS.DEBARREDNO =TBLEMIRATIONDEBARREDPARTIES.debar_number"

                Case 4
                    ' Selection 8 starts with the same seventeen fragments in the same order, so
                    ' this base query is shared by both selections.
                    lcsql = StringResources.ReadString(391163)
                    lcsql += StringResources.ReadString(391244)
                    lcsql += StringResources.ReadString(391313)
                    lcsql += StringResources.ReadString(391380)
                    lcsql += StringResources.ReadString(391449)
                    lcsql += StringResources.ReadString(391502)
                    lcsql += StringResources.ReadString(391555)
                    lcsql += StringResources.ReadString(391622)
                    lcsql += StringResources.ReadString(391754)
                    lcsql += StringResources.ReadString(391815)
                    lcsql += StringResources.ReadString(391842)
                    lcsql += StringResources.ReadString(391945)
                    lcsql += StringResources.ReadString(392070)
                    lcsql += StringResources.ReadString(392125)
                    lcsql += StringResources.ReadString(392184)
                    lcsql += StringResources.ReadString(392253)
                    lcsql += StringResources.ReadString(392302)
                    ' The date range is applied only when both dates are given, and one date alone
                    ' adds no date filter. Because And does not short-circuit, both comparisons
                    ' are always evaluated.
                    If tcfromdt <> "" And tctodate <> "" Then lcsql = lcsql + StringResources.ReadString(392331) + Replace(tcfromdt, "'", "''") + StringResources.ReadString(392402) + Replace(tctodate, "'", "''") + StringResources.ReadString(392461)
                    If Not String.IsNullOrEmpty(tcclientcode) Then lcsql += $" AND TBLIMPORTLICENCEREGISTRATION.appid='{Replace(tcclientcode, "'", "''")}'"
                    ' Val reads the leading number of tcholder, so "12abc" is inserted as 12 and
                    ' text with no leading digits as 0. This keeps the inserted value numeric.
                    If tcholder <> StringResources.ReadString(392537) Then lcsql = lcsql + StringResources.ReadString(392558) + CStr(Val(tcholder))
                    If tcuser <> "" Then lcsql = lcsql + StringResources.ReadString(392591) + Replace(tcuser, "'", "''") + "'"
                    If tcimportfile <> "" Then lcsql = lcsql + StringResources.ReadString(392622) + Replace(tcimportfile, "'", "''") + "'"
                    ' The status filter is added for every index other than 1. tcindex must
                    ' convert to a number, because an empty or non-numeric value makes CDbl throw
                    ' and sends control to the Catch block.
                    If CDbl(tcindex) <> 1 Then lcsql = lcsql + StringResources.ReadString(392661) + Replace(tcstatus, "'", "''") + "'"

                Case 5
                    ' Under UNION ALL, the first SELECT, read from fragment 53021, must supply the
                    ' same number of compatible columns as the five listed for
                    ' import_arch_directory.
                    lcsql = StringResources.ReadString(53021)
                    lcsql += $" FROM import_arch_files"
                    lcsql += $""

                    lcsql += $" UNION ALL"
                    lcsql += $" SELECT USER_FOLDER, acl_var, copyid, copyname,svrfilename"
                    lcsql += $" FROM import_arch_directory,LDCATTCOPYCONTR"
                    ' tcuser and tcimportfile are inserted here, and tcuserid and tcimportfile
                    ' again on the next line, each with quotes doubled. Unlike most other filters,
                    ' these are added unconditionally, even when the values are empty.
                    lcsql = lcsql + StringResources.ReadString(392995) + Replace(tcuser, "'", "''") + StringResources.ReadString(393028) + Replace(tcimportfile, "'", "''") + StringResources.ReadString(393069)
                    lcsql = lcsql + StringResources.ReadString(393186) + Replace(tcuserid, "'", "''") + StringResources.ReadString(393289) + Replace(tcimportfile, "'", "''") + StringResources.ReadString(751)
                    ' Only the user name "COMMONCOPY" selects the first fragment, and every other
                    ' value takes the Else branch.
                    If tcuser = "COMMONCOPY" Then
                        lcsql += StringResources.ReadString(393331)
                    Else
                        lcsql += StringResources.ReadString(393378)
                    End If
                    lcsql += StringResources.ReadString(393425)

                Case 6
                    ' Selection 6 reuses selection 5's opening fragment but reads from
                    ' newtrade.tblemirationtemporarysave and adds no filter of its own.
                    lcsql = StringResources.ReadString(53021)
                    lcsql += $" FROM newtrade.tblemirationtemporarysave z"

                Case 7
                    lcsql = StringResources.ReadString(393843)
                    lcsql += StringResources.ReadString(394071)
                    lcsql += StringResources.ReadString(394415)
                    lcsql += StringResources.ReadString(394559)
                    ' Both bounds are added together or not at all, each wrapped between its own
                    ' opening fragment and the shared closing fragment 213618.
                    If tcfromdt <> "" And tctodate <> "" Then
                        lcsql = lcsql + StringResources.ReadString(394626) + Replace(tcfromdt, "'", "''") + StringResources.ReadString(213618)
                        lcsql = lcsql + StringResources.ReadString(394766) + Replace(tctodate, "'", "''") + StringResources.ReadString(213618)
                    End If

                Case 8
                    lcsql = StringResources.ReadString(391163)
                    lcsql += StringResources.ReadString(391244)
                    lcsql += StringResources.ReadString(391313)
                    lcsql += StringResources.ReadString(391380)
                    lcsql += StringResources.ReadString(391449)
                    lcsql += StringResources.ReadString(391502)
                    lcsql += StringResources.ReadString(391555)
                    lcsql += StringResources.ReadString(391622)
                    lcsql += StringResources.ReadString(391754)
                    lcsql += StringResources.ReadString(391815)
                    lcsql += StringResources.ReadString(391842)
                    lcsql += StringResources.ReadString(391945)
                    lcsql += StringResources.ReadString(392070)
                    lcsql += StringResources.ReadString(392125)
                    lcsql += StringResources.ReadString(392184)
                    lcsql += StringResources.ReadString(392253)
                    lcsql += StringResources.ReadString(392302)
                    ' After the shared base, tcuserid and tcimportfile are each inserted twice
                    ' between fragment pairs, with no emptiness check.
                    lcsql += StringResources.ReadString(394906)
                    lcsql += StringResources.ReadString(394961)
                    lcsql = lcsql + StringResources.ReadString(395032) + Replace(tcuserid, "'", "''") + StringResources.ReadString(395119)
                    lcsql = lcsql + StringResources.ReadString(395132) + Replace(tcimportfile, "'", "''") + StringResources.ReadString(395119)
                    lcsql += StringResources.ReadString(395219)
                    lcsql += StringResources.ReadString(395387)
                    lcsql = lcsql + StringResources.ReadString(395464) + Replace(tcuserid, "'", "''") + "'"
                    lcsql = lcsql + StringResources.ReadString(395495) + Replace(tcimportfile, "'", "''") + "'"
                    lcsql += StringResources.ReadString(395532)
                    lcsql += StringResources.ReadString(395649)

                Case 9
                    ' This has the same shape as selection 1 with a different opening fragment: an
                    ' optional appid filter followed by fragment 390895.
                    lcsql = StringResources.ReadString(395716)
                    If tcclientcode <> "" Then lcsql += $" WHERE appid='{Replace(tcclientcode, "'", "''")}'"
                    lcsql += StringResources.ReadString(390895)
            End Select
            If gcksinsql = "N" Then
                randomnum = Rnd()
                lcsql = lcsql + vbCrLf + "-- " & randomnum
                CCMService.Common.Logger.WriteLog(LogCategory.LDCGeneral, "Before Encryption->: " + lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "")
                CCMService.Common.Logger.WriteLog(LogCategory.LDCGeneral, "After Encryption->: " + lcsql)
            End If

            Return lcsql
        Catch loex As Exception
            ' Any failure, such as the CDbl conversion in selection 4, is handed to
            ' catchoperation, and the caller then receives Nothing.
            loclsconnect.catchoperation(loex)
        End Try

    End Function

End Class
