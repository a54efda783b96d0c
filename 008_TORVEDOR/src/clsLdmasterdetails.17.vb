' Builds Oracle SELECT statements as plain strings for two lookups, one over ldfiic_lcms_view and
' one over terminal master views, and runs none of them. A numeric selector picks the query shape
' in one Select Case branch. Caller values go into the text as quoted literals with single quotes
' doubled. When the flag is "1", each builder appends a random marker, logs the text, encrypts it
' and returns the encrypted form. Both builders write the class-level RandomNum, and
' QuoteLdFirmList turns a comma-separated firm list into an IN list for the firm-count branch.
Imports CCMService.Common
Imports System.Math
Imports Oracle.ManagedDataAccess.Client
Partial Public Class clsLdmasterdetails

    Function getLdFiiIcXlsFieldMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tcFirm As String, ByVal tcSegment As String, ByVal tnFormatNo As Integer, Optional ByVal gcksinsql As String = "0") As String
        ' A selector with no matching Case leaves this empty, so the caller gets String.Empty
        ' unless the flag branch below appends to it.
        getLdFiiIcXlsFieldMaster = String.Empty

        Select Case tnAngleselection
            Case 1 'FOR ACCCODE
                getLdFiiIcXlsFieldMaster = "Select client_code AS CLIENTCODE,INST_CONT_NO AS INSTRUMENTNUMBER,INST_TYPE AS INSTRUMENTTYPE,INSTDATE AS DATE1,INSTSRNO,"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " DRAMT,frname,deb_acname,firm,frbank,frbranch,tobank,tobranch,"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " credit AS AMOUNT,printdrauth,AQLINK As UNIQEID,DISHONAREA AS TERMINALCODE,GROUPTYPE AS SEGMENT,0 as formatno,SAVESTATUS AS SAVESTATUS,bankslipno,BANK_RECNO AS BANK_RECNO,DISHON_TRAN_RECNO AS DISHON_TRAN_RECNO,bs_deposit_ac,fr_acc"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " from ldfiic_lcms_view"
                ' The WHERE is added only for a non-blank client code, so a blank code selects
                ' every row of the view. Trim on a Nothing argument throws before any text is
                ' built.
                If tcClientcode.Trim <> String.Empty Then getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & "  where"
                ' Doubling each single quote keeps the value inside the literal, so O'Brien
                ' becomes client_code='O''Brien'.
                If tcClientcode.Trim <> String.Empty Then getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " client_code='" & Replace(tcClientcode, "'", "''") & "'"

            ' Builds exactly the same text as case 1, including the optional client filter.
            Case 2 'FOR CODEACCNAME
                getLdFiiIcXlsFieldMaster = "Select client_code AS CLIENTCODE,INST_CONT_NO AS INSTRUMENTNUMBER,INST_TYPE AS INSTRUMENTTYPE,INSTDATE AS DATE1,INSTSRNO,"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " DRAMT,frname,deb_acname,firm,frbank,frbranch,tobank,tobranch,"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " credit AS AMOUNT,printdrauth,AQLINK As UNIQEID,DISHONAREA AS TERMINALCODE,GROUPTYPE AS SEGMENT,0 as formatno,SAVESTATUS AS SAVESTATUS,bankslipno,BANK_RECNO AS BANK_RECNO,DISHON_TRAN_RECNO AS DISHON_TRAN_RECNO,bs_deposit_ac,fr_acc"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " from ldfiic_lcms_view"
                If tcClientcode.Trim <> String.Empty Then getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & "  where"
                If tcClientcode.Trim <> String.Empty Then getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " client_code='" & Replace(tcClientcode, "'", "''") & "'"


            ' All filters are always added here, so a blank client code or segment matches only
            ' rows whose column equals the empty literal.
            Case 3 'FOR CLIENTNAME 
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & "SELECT client_code AS CLIENTCODE,INST_CONT_NO AS INSTRUMENTNUMBER,INST_TYPE AS INSTRUMENTTYPE,INSTDATE AS DATE1,INSTSRNO"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " ,DRAMT,frname,deb_acname,firm,frbank,frbranch,tobank,tobranch"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " ,credit AS AMOUNT,printdrauth,AQLINK AS UNIQEID,DISHONAREA AS TERMINALCODE,GROUPTYPE AS SEGMENT,0 as formatno,SAVESTATUS AS SAVESTATUS,bankslipno,BANK_RECNO AS BANK_RECNO,DISHON_TRAN_RECNO AS DISHON_TRAN_RECNO,bs_deposit_ac,fr_acc"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " FROM ldfiic_lcms_view"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " WHERE"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " firm='" & Replace(tcFirm, "'", "''") & "'"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " and client_code='" & Replace(tcClientcode, "'", "''") & "'"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " and GROUPTYPE='" & Replace(tcSegment, "'", "''") & "'"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " and 0='" & tnFormatNo & "'"


            ' Returns client codes only, filtered by firm and segment. The client code argument is
            ' ignored.
            Case 4 'ForCheckStatuschange 
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & "SELECT client_code AS CLIENTCODE"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " FROM ldfiic_lcms_view"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " WHERE"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " firm='" & Replace(tcFirm, "'", "''") & "'"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " and GROUPTYPE='" & Replace(tcSegment, "'", "''") & "'"

            ' Takes no caller values and returns the bank and dishonour reference columns of every
            ' row whose SAVESTATUS is 0.
            Case 5
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & "SELECT BANKSLIPNO,BANK_RECNO,DISHON_TRAN_RECNO,brs_amount,dishonounchargecode"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " FROM ldfiic_lcms_view"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " WHERE"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " SAVESTATUS=0"

            ' With tcFirm = "A, 'B'", the IN list becomes 'A','B' and HAVING COUNT(FIRM)=2. A row
            ' comes back only when both firms exist in the view.
            Case 6 'For CountFirm
                getLdFiiIcXlsFieldMaster = "SELECT COUNT(FIRM)AS COUNTFIRM FROM"
                getLdFiiIcXlsFieldMaster &= "(SELECT DISTINCT FIRM FROM ldfiic_lcms_view WHERE FIRM IN (" & QuoteLdFirmList(tcFirm)
                getLdFiiIcXlsFieldMaster &= "))"
                ' The expected count comes from splitting the raw argument, while the inner query
                ' counts distinct firms. A list such as "A,A" expects 2 but can find only 1, so it
                ' returns no row.
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " HAVING COUNT(FIRM)=" & tcFirm.Split(","c).Count().ToString()

            ' The analytic max(SLNO) over () repeats the largest SLNO among the filtered rows on
            ' every returned row, so any single row gives the caller that maximum.
            Case 7 'forrecheckentry 
                getLdFiiIcXlsFieldMaster = "Select max(SLNO) over () as maxCno,client_code AS CLIENTCODE,INST_CONT_NO AS INSTRUMENTNUMBER,INST_TYPE AS INSTRUMENTTYPE,INSTDATE AS DATE1,INSTSRNO,"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " DRAMT,frname,deb_acname,firm,frbank,frbranch,tobank,tobranch,"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " credit AS AMOUNT,printdrauth,AQLINK As UNIQEID,DISHONAREA AS TERMINALCODE,GROUPTYPE AS SEGMENT,0 as formatno,SAVESTATUS AS SAVESTATUS,bankslipno,BANK_RECNO AS BANK_RECNO,DISHON_TRAN_RECNO AS DISHON_TRAN_RECNO,bs_deposit_ac,fr_acc"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " from ldfiic_lcms_view"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & "  where"
                getLdFiiIcXlsFieldMaster = getLdFiiIcXlsFieldMaster & " client_code='" & Replace(tcClientcode, "'", "''") & "'"


            ' Returns one row holding the largest done_by across the whole view, with no filter
            ' applied.
            Case 8 'for Country max
                getLdFiiIcXlsFieldMaster = "select max(done_by) as maxCno from ldfiic_lcms_view "
        End Select

        ' Only the exact string "1" turns this on. With the default "0", the plain SQL text is
        ' returned as built.
        If gcksinsql = "1" Then

            RandomNum = Rnd()
            getLdFiiIcXlsFieldMaster += " randomnum=' " + RandomNum
            Logger.WriteLog(LogCategory.General, "getLDClientGENInwdsMaster:1:- " & getLdFiiIcXlsFieldMaster)
            ' The plain text is logged before encryption and the cipher text after it. The caller
            ' receives the encrypted string, so it must be decrypted before execution.
            getLdFiiIcXlsFieldMaster = CommonCryptoEngine.EncryptSql(getLdFiiIcXlsFieldMaster, "SQL_ENCRYPTION_KEY")

            Logger.WriteLog(LogCategory.General, "getLDClientGENInwdsMaster:2:- " & getLdFiiIcXlsFieldMaster)

        End If

    End Function
    ''' <summary>
    ''' Builds terminal master queries. Cases 1, 4 and 5 read GETCTCLTERMINALMAST_VIEW and include
    ''' firm data; cases 2 and 3 read B2bterminalmast_VIEW and add msenamechange instead of Firm.
    ''' </summary>
    Function getLDGCTCLTerminalMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcTerminalCode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        getLDGCTCLTerminalMast = String.Empty

        Select Case tnAngleselection
            Case 1
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "SELECT Terminalcode,Terminalname,Terminaladdress1,Terminaladdress2"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & ",Terminaladdress3,bseterminalcode,nseterminalcode,metterminalcode,Pincode,Regionname,Statename,Clearingtype,Firm "
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "From"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "  GETCTCLTERMINALMAST_VIEW"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " Where"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " Terminalcode='" & Replace(tcTerminalCode, "'", "''") & "'"
                ' The firm filter is optional. A blank firm returns the terminal's rows for all
                ' firms, sorted by terminal code and then firm.
                If tcFirm.Trim <> String.Empty Then getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " AND FIRM='" & Replace(tcFirm, "'", "''") & "'"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " order by Terminalcode,Firm"
            Case 2
                getLDGCTCLTerminalMast = ""
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "SELECT Terminalcode,Terminalname,Terminaladdress1,Terminaladdress2"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & ",Terminaladdress3,bseterminalcode,nseterminalcode,metterminalcode,msenamechange"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & ",Pincode,Regionname,Statename,Clearingtype "
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "From"
                ' No WHERE clause is added, so every terminal in the B2B view is returned.
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "  B2bterminalmast_VIEW"


            Case 3
                getLDGCTCLTerminalMast = String.Empty
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "Select"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "  Terminalcode,Terminalname,Terminaladdress1,Terminaladdress2"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & ",Terminaladdress3,bseterminalcode,nseterminalcode,metterminalcode,msenamechange"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & ",Pincode,Regionname,Statename,Clearingtype"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " From"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "  B2bterminalmast_View "
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " where "
                ' The literal empty code matches only rows whose Terminalcode is the empty string.
                ' The result still carries the full B2B column list.
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " Terminalcode='' "


            ' Same columns and view as case 1, but it always omits the firm filter and the
            ' ordering.
            Case 4 'for terminalcode 
                getLDGCTCLTerminalMast = String.Empty
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "SELECT Terminalcode,Terminalname,Terminaladdress1,Terminaladdress2"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & ",Terminaladdress3,bseterminalcode,nseterminalcode,metterminalcode,Pincode,Regionname,Statename,Clearingtype,Firm "
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "From"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "  GETCTCLTERMINALMAST_VIEW"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " Where"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " Terminalcode='" & Replace(tcTerminalCode, "'", "''") & "'"

            ' Returns only the firm column, so a non-empty result shows that the firm has at least
            ' one terminal row.
            Case 5
                getLDGCTCLTerminalMast = String.Empty
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "SELECT firm "
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "From"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & "  getCTCLTerminalmast_view"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " Where"
                getLDGCTCLTerminalMast = getLDGCTCLTerminalMast & " firm='" & Replace(tcFirm, "'", "''") & "'"

        End Select

        ' Same marker, logging and encryption steps as the first builder. The encrypted text
        ' replaces the SQL in the return value.
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            getLDGCTCLTerminalMast += " randomnum=' " + RandomNum
            Logger.WriteLog(LogCategory.General, "getLDGCTCLTerminalMast:1:- " & getLDGCTCLTerminalMast)
            getLDGCTCLTerminalMast = CommonCryptoEngine.EncryptSql(getLDGCTCLTerminalMast, "SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.General, "getLDGCTCLTerminalMast:2:- " & getLDGCTCLTerminalMast)

        End If

    End Function

    ''' <summary>
    ''' Turns "A, 'B'" into 'A','B'. Each item is trimmed, one pair of surrounding quotes is removed
    ''' and the doubled quotes inside it are undone, then the value is escaped again and wrapped.
    ''' Input that is already quoted is therefore not quoted twice.
    ''' </summary>
    Private Shared Function QuoteLdFirmList(ByVal tcList As String) As String
        Dim items() As String = tcList.Split(","c)
        For i As Integer = 0 To items.Length - 1
            Dim v As String = items(i).Trim()
            ' Quote stripping needs at least two characters. A lone "'" is kept as is and then
            ' escaped to ''''. An already-escaped 'O''Neil' becomes O'Neil here.
            If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then v = v.Substring(1, v.Length - 2).Replace("''", "'")
            ' Re-escaping after the unescape step gives the same result for quoted and unquoted
            ' input. An empty item becomes '', which matches only an empty firm.
            items(i) = "'" & v.Replace("'", "''") & "'"
        Next
        ' Items keep their original order and count, including duplicates and empty entries.
        Return String.Join(",", items)
    End Function


End Class
