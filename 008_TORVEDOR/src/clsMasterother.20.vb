' Builds Oracle SQL text for callers to run. Each public function picks one statement by the
' tnAngleselection selector and returns it as a string without running it. Parts of some
' statements are fixed text, and parts come from caller values, some escaped and some appended as
' given. All three functions end with the same optional step: when gcKSINSQL is "KSINS", a random
' number is appended, the plain query is logged, and the text is replaced by its encrypted form.
' The class-level RandomNum is overwritten on each such call.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class clsMasterother


    ''' <summary>
    ''' Returns the query for the chosen selector; a selector with no matching Case returns
    ''' String.Empty, or its encrypted form when "KSINS" is set. On any exception the error goes to
    ''' loclsconnect.catchoperation and the function returns Nothing, so callers must check for
    ''' Nothing as well as for empty text.
    ''' </summary>
    Public Function getIpverification(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcstatus As String, ByVal tcdatefrom As String _
                                     , ByVal tcdateto As String, ByVal tcclientcode As String, ByVal tcdoctype As String, ByVal tcuserid As String, ByVal tcipaddress As String, ByVal tcrowid As String _
                                     , ByVal tcremark As String, ByVal tcfirmnumber As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Try

            Dim lcSql As String = String.Empty

            ' Logs the method name and selector on entry, so each generated query can be traced
            ' back to its branch.
            loclsconnect.WriteLog("In : " + System.Reflection.MethodBase.GetCurrentMethod().Name + "<--Angle-->" + CStr(tnAngleselection))

            Select Case tnAngleselection

                ' Reads uploaded PANCARD and BANKLETTER documents from the upload log, along with
                ' any WORKLOG result matched on company, client, firm and sequence. It keeps only
                ' rows with link code LD, view IPVERIFICATION and COMPLYOK Y.
                Case 1
                    lcSql = lcSql + ""

                    lcSql = lcSql + " SELECT ipdetails.firmnumber ,         "
                    lcSql = lcSql + "       ipdetails.filenumber ,          "
                    lcSql = lcSql + "       ipdetails.clientcode ,          "
                    lcSql = lcSql + "       ipdetails.doctype ,             "
                    lcSql = lcSql + "       ipdetails.DOCNAME ,             "
                    lcSql = lcSql + "       ipdetails.ORIGDIRNAME ,         "
                    lcSql = lcSql + "       ipdetails.RESULT_PATH ,         "
                    lcSql = lcSql + "       ipdetails.FILE_UPLOAD_LOG_ SEQ    "
                    lcSql = lcSql + "  FROM ( SELECT FILE_UPLOAD_LOG_.FIRMNUMBER ,      "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.FILENUMBER ,       "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.CLIENTCODE ,       "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.doctype ,          "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.PAGE_DESCRIPTION,      "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.DOCNAME ,          "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.root_folder DESTIN_PATH,"
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.INPUT_PATH , "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.Result_Path ,    "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.ORIGDIRNAME ,   "
                    lcSql = lcSql + "                FILE_UPLOAD_LOG_.FILE_UPLOAD_LOG_ SEQ,"
                    lcSql = lcSql + "                WORKLOG.COMPLYOK   ,"
                    lcSql = lcSql + "                WORKLOG.REMARKS  "
                    lcSql = lcSql + "           FROM FILE_UPLOAD_LOG_       "
                    lcSql = lcSql + "           LEFT JOIN WORKLOG on (WORKLOG.COMPANYCODE= FILE_UPLOAD_LOG_.LINK_CODE AND WORKLOG.CLIENTCODE = FILE_UPLOAD_LOG_.CLIENTCODE AND WORKLOG.FIRMNUMBER = FILE_UPLOAD_LOG_.FIRMNUMBER AND WORKLOG.REFNO =FILE_UPLOAD_LOG_.FILE_UPLOAD_LOG_ SEQ ) "
                    lcSql = lcSql + "           LEFT JOIN CUSTREG ON (CUSTREG.CLIENTCODE= FILE_UPLOAD_LOG_.CLIENTCODE AND CUSTREG.FIRMNUMBER = FILE_UPLOAD_LOG_.FIRMNUMBER) "
                    lcSql = lcSql + "           WHERE   FILE_UPLOAD_LOG_.LINK_CODE='LD'    "
                    lcSql = lcSql + "           AND FILE_UPLOAD_LOG_.VIEWNAME='IPVERIFICATION'   "
                    lcSql = lcSql + "           AND FILE_UPLOAD_LOG_.COMPLYOK='Y' "
                    lcSql = lcSql + "           AND doctype in ('PANCARD','BANKLETTER')   "
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    ' tcdatefrom and tcdateto are appended exactly as passed, so the caller must
                    ' supply them as ready SQL fragments. tcstatus is added only when it is not
                    ' empty.
                    lcSql = lcSql + "" + tcdatefrom + ""
                    lcSql = lcSql + "" + tcdateto + ""
                    If tcstatus <> "" Then lcSql = lcSql + "" + tcstatus + ""

                Case 2

                    ' Formats both verification timestamps as DD/MM/YYYY text. The constant column
                    ' labels each row as IP verification.
                    lcSql = lcSql + " SELECT FIRMNUMBER,CLIENTCODE,DOCTYPE DOCUMENTTYPE,EXCHSEGMENT,CREATEDON,TO_CHAR(VERIFYSTARTON,'DD/MM/YYYY HH24:MI AM') VERIFIED_ON_START,"
                    lcSql = lcSql + " TO_CHAR(VERIFYENDON,'DD/MM/YYYY HH24:MI AM') VERIFIED_ON_END, 'IP VERIFICATION' "

                    lcSql = lcSql + "  FROM  WORKLOG  "


                ' Filters LINKEXCHANGE by client and firm, with the 'LADU' task code; both key
                ' values go through EscapeSqlLiteral.
                Case 3
                    lcSql = lcSql + ""

                    lcSql = lcSql + " select filenumber,REMARKS,doctype,exchsegment,tablename,converttype from LINKEXCHANGE"
                    lcSql = lcSql + " where CLIENTCODE= '" + EscapeSqlLiteral(tcclientcode) + "'"
                    ' tcdoctype is placed between the client-code test and the firm-number test,
                    ' so it must be empty or a condition that can follow a WHERE test. tcdateto
                    ' and tcstatus are appended after the task-code test in that order.
                    lcSql = lcSql + "" + tcdoctype + ""
                    lcSql = lcSql + " and FIRMNUMBER = '" + EscapeSqlLiteral(tcfirmnumber) + "' AND taskcode ='LADU'"
                    lcSql = lcSql + "" + tcdateto + ""
                    lcSql = lcSql + "" + tcstatus + ""
                Case 4
                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    ' Firm and client go through EscapeSqlLiteral, while tcdoctype has its quotes
                    ' doubled inline. Because the column side is wrapped in UPPER, a value such as
                    ' "upload" never matches, and "UPLOAD" does.
                    lcSql = lcSql + " AND staffterminals.firmnumber = '" + EscapeSqlLiteral(tcfirmnumber) + "' AND    "
                    lcSql = lcSql + " staffterminals.clientcode = '" + EscapeSqlLiteral(tcclientcode) + "'  AND   "
                    lcSql = lcSql + " UPPER (PROCESSSTATUS.SOURCEDESTOPTION) = '" + tcdoctype.Replace("'", "''") + "' "


                ' Uses none of the caller's values.
                Case 5
                    lcSql = ""
                    lcSql = lcSql + ""


                ' Appends eight caller values in a fixed order, with no escaping: status, remark,
                ' user id, IP address, client, firm, row id and date. Callers must pass them in
                ' that order.
                Case 6

                    lcSql = lcSql + ""
                    lcSql = lcSql + "" + tcstatus + ""
                    lcSql = lcSql + "" + tcremark + ""
                    lcSql = lcSql + "" + tcuserid + ""
                    lcSql = lcSql + "" + tcipaddress + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + "" + tcclientcode + ""
                    lcSql = lcSql + "" + tcfirmnumber + ""
                    lcSql = lcSql + "" + tcrowid + ""
                    lcSql = lcSql + "" + tcdateto + ""


                ' Client code is appended as passed, and the shares firm filter is escaped.
                Case 7
                    lcSql = ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + "" + tcclientcode + ""
                    lcSql = lcSql + " AND shares.firmnumber = '" + EscapeSqlLiteral(tcfirmnumber) + "'  "
                ' Uses only the client code, appended as passed.
                Case 8
                    lcSql = ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + "" + tcclientcode + ""

                ' Client code and then firm number are appended as passed; selector 10 builds the
                ' same sequence.
                Case 9
                    lcSql = ""

                    lcSql = lcSql + "" + tcclientcode + ""
                    lcSql = lcSql + "" + tcfirmnumber + ""


                Case 10
                    lcSql = ""

                    lcSql = lcSql + "" + tcclientcode + ""
                    lcSql = lcSql + "" + tcfirmnumber + ""


                ' Filters clpropertypp by the escaped firm number, with the client code appended
                ' as passed.
                Case 11
                    lcSql = ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + "" + tcclientcode + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + " WHERE clpropertypp.firmnumber = '" + EscapeSqlLiteral(tcfirmnumber) + "'  "

                ' Uses none of the caller's values.
                Case 12
                    lcSql = ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""
                    lcSql = lcSql + ""


                Case 13
                    lcSql = ""
                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    lcSql = lcSql + ""

                    ' tcuserid is appended right after the opening quote of the 'ALL' comparison.
                    lcSql = lcSql + " AND 'ALL' = '" + tcuserid

                ' Repeats the client code and firm number pair four times, with no escaping.
                Case 14
                    lcSql = lcSql + "" + tcclientcode + "" + tcfirmnumber + ""
                    lcSql = lcSql + "" + tcclientcode + "" + tcfirmnumber + ""
                    lcSql = lcSql + "" + tcclientcode + "" + tcfirmnumber + ""
                    lcSql = lcSql + "" + tcclientcode + "" + tcfirmnumber + ""
            End Select

            ' The random value from Rnd is in the range 0 up to 1, such as 0.7055475, and is added
            ' after a space. Identical requests then usually produce different plain text before
            ' encryption. When gcKSINSQL is Nothing or any other value, the query is returned
            ' unencrypted.
            If gcKSINSQL = "KSINS" Then
                RandomNum = Rnd()
                lcSql = lcSql & " " & RandomNum
                ' Logs the readable query first, because once it is encrypted the log can no
                ' longer show what was built.
                Logger.WriteLog(LogCategory.Info, "New Query before Encryption " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Info, "New Query After Encryption " & lcSql)
            End If

            Return lcSql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function


    ''' <summary>
    ''' Builds the firm-number query only for selector 1, choosing the statement by tcindex 1 to 3.
    ''' Any other selector or index returns String.Empty, or its encrypted form. Unlike
    ''' getIpverification, there is no Try block or entry log here, so exceptions reach the caller.
    ''' </summary>
    Public Function getHolidayfirmnumber(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcindex As Integer, Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcSql As String = String.Empty

        Select Case tnAngleselection


            Case 1


                If tcindex = 1 Then

                    lcSql = ""

                    ' Sums CRED minus DEBI per firm for NSE segments and keeps negative balances.
                    ' For example, credits of 100 and debits of 150 give -50, which passes the
                    ' mybal < 0 test.
                    lcSql = lcSql + " SELECT lvfirstresults.FIRMNUMBER, sbucd FROM ( SELECT   firmnumber, SUM(CRED - DEBI) mybal FROM litransact WHERE exchsegment LIKE  '%NSE'"

                    ' Ends with "firmnumber = ", so the caller must append the firm value before
                    ' running the query.
                    lcSql = lcSql + "  GROUP BY firmnumber)  WHERE mybal < 0   AND   (sbucd = 'FOC' OR SBUCD = 'DOS') AND firmnumber = "

                ElseIf tcindex = 2 Then
                    lcSql = ""
                    ' Indexes 2 and 3 build identical text ending in "IN ", so the caller must
                    ' append the parenthesised firm list.
                    lcSql = lcSql + " SELECT lvfirstresults.firmnumber, SUM (margin) AS totmarin  FROM (SELECT firmnumber,ins VALUE FROM instdefault WHERE allowmtfcncltrigger = 'Yes' ) lvfirstresults WHERE lvfirstresults.firmnumber IN "
                    lcSql = lcSql + ""

                ElseIf tcindex = 3 Then
                    lcSql = ""
                    lcSql = lcSql + " SELECT lvfirstresults.firmnumber, SUM (margin) AS totmarin  FROM (SELECT firmnumber,ins VALUE FROM instdefault WHERE allowmtfcncltrigger = 'Yes' ) lvfirstresults WHERE lvfirstresults.firmnumber IN "
                    lcSql = lcSql + ""
                End If

        End Select
        If gcKSINSQL = "KSINS" Then
            RandomNum = Rnd()
            lcSql = lcSql & " " & RandomNum
            Logger.WriteLog(LogCategory.Info, "New Query before Encryption " & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "New Query After Encryption " & lcSql)
        End If
        Return lcSql
    End Function

    ''' <summary>
    ''' Returns the registration query chosen by the selector. Selector 6, or one with no Case,
    ''' returns String.Empty, or its encrypted form. tcSegmentClosoure and tcCommodityItems only
    ''' change the text for selectors 4 and 5.
    ''' </summary>
    Public Function getRalsaRioRegistration(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfirm As String, ByVal tcclientcode As String, ByVal tcExchange As String, ByVal tcSegmentClosoure As Boolean, ByVal tcCriteriaType As String, ByVal tcCommodityItems As Boolean, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcSql As String = String.Empty
        Select Case tnAngleselection

            Case 1

                ' Joins state, segment-wise upload and file criteria on client and firm. UCCtype
                ' is 'Automatic' when UCC_CLODATE is null, and 'Entire Depository' otherwise.
                lcSql = "" +
                            "  SELECT FILECRITERIA.FIRMNUMBER, FILECRITERIA.CLIENTCODE, FILECRITERIA.EXCHSEGMENT, FILECRITERIA.INCLCOMMODITYITEMS,FILECRITERIA.UCC_CATEGORIES,	" +
                            "  CASE WHEN FILECRITERIA.UCC_CLODATE IS NULL THEN 'Automatic' ELSE 'Entire Depository' END UCCtype FROM CITYSTATE	" +
                            "  INNER JOIN UPLDBSEGMENTWISE ON CITYSTATE.STATECODE = UPLDBSEGMENTWISE.STATECODE	" +
                            "  INNER JOIN FILECRITERIA ON (UPLDBSEGMENTWISE.CLIENTCODE = FILECRITERIA.CLIENTCODE AND UPLDBSEGMENTWISE.FIRMNUMBER = FILECRITERIA.FIRMNUMBER)"

            Case 2
                lcSql = "" +
                           "SELECT UPLDBSEGMENTWISE.EXCHSEGMENT,CRITERIATYPE,STATECODE,UCCARREAS,FILECRITERIA.UCC_CATEGORIES Segment_type FROM CITYSTATE	" +
                  "  INNER JOIN UPLDBSEGMENTWISE ON CITYSTATE.STATECODE = UPLDBSEGMENTWISE.STATECODE	" +
                  "  INNER JOIN FILECRITERIA ON (UPLDBSEGMENTWISE.CLIENTCODE = FILECRITERIA.CLIENTCODE AND UPLDBSEGMENTWISE.FIRMNUMBER = FILECRITERIA.FIRMNUMBER)"

            Case 3
                ' Returns only a column-name fragment, not a full statement, for the caller to
                ' place inside its own query.
                lcSql = " CRITERIATYPE"

            Case 4
                ' Existence check: it selects the constant 1, so any returned row means the firm,
                ' client and exchange combination is on file. All three values have their quotes
                ' doubled or escaped.
                lcSql = "" +
                     "Select 1 FROM CITYSTATE	" +
              "  Inner Join UPLDBSEGMENTWISE On CITYSTATE.STATECODE = UPLDBSEGMENTWISE.STATECODE	" +
              "  Inner Join FILECRITERIA On (UPLDBSEGMENTWISE.CLIENTCODE = FILECRITERIA.CLIENTCODE And UPLDBSEGMENTWISE.FIRMNUMBER = FILECRITERIA.FIRMNUMBER)" +
              "  where FILECRITERIA.FIRMNUMBER = '" + EscapeSqlLiteral(tcfirm) + "' And FILECRITERIA.CLIENTCODE = '" + EscapeSqlLiteral(tcclientcode) + "' And UPLDBSEGMENTWISE.EXCHSEGMENT = '" & tcExchange.Replace("'", "''") & "'"

                ' True limits the check to closed segments (closestatus 'Y'), and False to open
                ' ones ('N').
                If tcSegmentClosoure = True Then
                    lcSql = lcSql + " AND UPLDBSEGMENTWISE.closestatus='Y' "
                Else
                    lcSql = lcSql + " And UPLDBSEGMENTWISE.closestatus='N' "
                End If

            Case 5
                ' Status is 'Process Completed' when either the PDF or the XLS file is present,
                ' and 'REPORTNA' only when both are null.
                lcSql = "" +
                        "  Select sys_userid user_name, UPLDBSEGMENTWISE.EXCHSEGMENT,criteriatype report_type, 		" +
                        "  	 CASE WHEN pdf_file IS NULL THEN 		 	" +
                        "  	        CASE WHEN xls_file IS NULL THEN 'REPORTNA' ELSE 'Process Completed' END		 	" +
                        "  	    ELSE	 	" +
                        "  	        'Process Completed' 	" +
                        "  	   END 	" +
                        "  	 report_status 	"

                ' The Commodity_option column exists only when tcCommodityItems is True. The ORDER
                ' BY below refers to that alias, so both must be controlled by the same flag.
                If tcCommodityItems Then
                    lcSql = lcSql + " ,INCLCOMMODITYITEMS Commodity_option	"
                End If


                lcSql = lcSql + " 	,staff_samay date_time,REGRUNS.UCC_NUMERIC uccreportid 	" +
                        " 	FROM REGRUNS	 	" +
                        " 	INNER JOIN citystate ON REGRUNS.ucc_state_name = citystate.STATECODE	" +
                        " 	LEFT JOIN FILECRITERIA ON(REGRUNS.UCC_NAME = FILECRITERIA.CLIENTCODE AND REGRUNS.UCC_NUMERIC = FILECRITERIA.FIRMNUMBER)	" +
                        "   INNER JOIN UPLDBSEGMENTWISE ON FILECRITERIA.FIRMNUMBER = UPLDBSEGMENTWISE.FIRMNUMBER AND REGRUNS.UCC_NAME = UPLDBSEGMENTWISE.CLIENTCODE	"
                If tcCriteriaType <> "Select" Then
                    lcSql = lcSql + ""
                End If

                lcSql = lcSql + ""


                ' When tcCommodityItems is False, no ORDER BY is added, and row order is left to
                ' the database.
                If tcCommodityItems Then
                    lcSql = lcSql + " ORDER BY user_name,report_type,date_time, Commodity_option DESC"
                End If


            Case 6

        End Select
        ' Same encryption step as in the other functions; it runs even when no branch produced any
        ' SQL.
        If gcKSINSQL = "KSINS" Then
            RandomNum = Rnd()
            lcSql = lcSql & " " & RandomNum
            Logger.WriteLog(LogCategory.Info, "New Query before Encryption " & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "New Query After Encryption " & lcSql)
        End If

        Return lcSql

    End Function
End Class
