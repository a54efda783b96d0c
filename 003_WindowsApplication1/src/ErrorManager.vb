' Turns database and application error messages into text for the user, shows that text in a
' message box and records it. DisplayError reads the first nine characters of the message as an
' error code and picks a case. For constraint errors, it cuts the table, column or constraint name
' out of the message and maps it to a readable sentence. Other known codes get fixed text, and
' unknown codes go through CheckConstraintError, which asks a stored procedure for a message.
' SaveInDB then writes the final text to the error log and, over its own new connection, to an
' error table. Option Compare Text makes every = and <> string test here, Select Case included,
' ignore letter case.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Module Errormanager
    Dim mErrorFile As String = ""
    Dim mLine As String = ""
    Dim mcErrorMessage As String = ""
    Dim mcFormName As String = ""
    Dim mcSubRoutine As String = ""
    Dim mcLineNumber As String = ""
    Dim mcErrorDesc As String = ""
    ''' <summary>
    ''' Returns True only after a message has been shown and stored for a routine other than
    ''' "StartUp". For "StartUp" (matched in any letter case) it only resets TopMost in the Finally
    ''' and returns False. It also returns False when any step throws, because the Catch logs and
    ''' falls out with no Return. cErrorDesc is ByVal, so rewriting it below changes only the local
    ''' copy that is then shown and saved.
    ''' </summary>
    Function DisplayError(ByVal cLineNumber As Integer, ByVal cErrorDesc As String, ByVal cFormName As String, ByVal cSubRoutine As String, ByRef lcUsername As String, Optional ByVal cStackTrace As String = Nothing) As Boolean
        Try
            Dim mcErrorDescription As String = ""
            If cSubRoutine <> "StartUp" Then
                ' A message shorter than nine characters cannot hold a code prefix, so it skips
                ' the Select and goes to the plain box in the Else branch.
                If cErrorDesc.Length >= 9 Then
                    ' The nine-character prefix picks the case. For example, "ORA-00001" comes
                    ' from "ORA-00001: unique constraint ...", and because of Option Compare Text,
                    ' "ora-00001" would match too.
                    Select Case cErrorDesc.Substring(0, 9)
                        Case "ORA-00001"
                            mcErrorDescription = "P"
                            Dim mIndex As Integer
                            ' The name is read from just after the "." that follows "(" up to the
                            ' next ")". A message with no "(", or one with no ")" after
                            ' that point, throws, and the Catch handles it.
                            Dim mTemp As String = cErrorDesc.Substring(cErrorDesc.IndexOf(".", cErrorDesc.IndexOf("(")) + 1)
                            Dim mTableName As String
                            mIndex = InStr(mTemp, ")", CompareMethod.Text)
                            ' InStr is 1-based, hence the -1. For example, "ORA-00001: unique
                            ' constraint (SCHEMA.CLIENTDETAILS_1) violated" gives mTemp =
                            ' "CLIENTDETAILS_1) violated", InStr finds ")" at 16, and Substring(0,
                            ' 15) yields "CLIENTDETAILS_1".
                            mTableName = mTemp.Substring(0, mIndex - 1)
                            ' A name with no branch here keeps the raw Oracle message, and that
                            ' raw text is what gets shown and saved.
                            If (mTableName = "CLIENTDETAILS_1" Or mTableName = "PK_CLIENTMASTER_1") Then
                                cErrorDesc = "Client Already Exists in Master"
                            ElseIf mTableName = "KRACLDETAILS_12" Then
                                cErrorDesc = "Client Already Exists in KRA Master"
                            ElseIf mTableName = "BOAUTHORISEDNAMES_1" Then
                                cErrorDesc = "Client Already Exists in CDSL Bo Authorised  names"
                            End If
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "ZENSATRO -  Application Error")
                        Case "ORA-02291"
                            Dim mIndex As Integer
                            ' The column name is taken as the text from offset 42 up to the first
                            ' ")" after it. A message shorter than 42 characters, or one with no
                            ' ")" past that point, throws into the Catch.
                            Dim mTemp As String = cErrorDesc.Substring(42)
                            Dim mColumnName As String
                            mIndex = InStr(mTemp, ")", CompareMethod.Text)
                            mColumnName = mTemp.Substring(0, mIndex - 1)
                            ' Each branch maps one or more column names to a sentence. An
                            ' unmatched column leaves the raw message in cErrorDesc.
                            If (mColumnName = "OCCUPATIONCODE" Or mColumnName = "KRAOCCUPATIONCODE") Then
                                cErrorDesc = "Occupation not selected in KRA Details"
                            ElseIf (mColumnName = "CDSLBOPOATOOPERATEACCOUNT" Or mColumnName = "CDSLGPAFLAG" Or mColumnName = "CDSLPOASTATUS" Or _
                                        mColumnName = "CDSLPOASTATUS") Then
                                cErrorDesc = "CDSL Master POA Details are not given"
                            ElseIf mColumnName = "PEPSTATUSCODE" Then
                                cErrorDesc = "Political Connection not selected in KRA Details"
                            ElseIf mColumnName = "CAICODE" Then
                                cErrorDesc = "Annual Income not in KRA Annual Income Master Table"
                            ElseIf mColumnName = "DOCSUBMISSIONCODE" Then
                                cErrorDesc = "Document Submission Code not exists in Document Submission master"
                            ElseIf mColumnName = "KRAGENDER" Then
                                cErrorDesc = "Gender Code  is not exists in KRA Gender master"
                            ElseIf mColumnName = "KRANATIONALITY" Then
                                cErrorDesc = "Nationality Code not in KRA Nationality Master"
                            ElseIf mColumnName = "MARITALSTATUSCODE" Then
                                cErrorDesc = "Marital Status not in KRA Marital Status Master"
                            ElseIf mColumnName = "RESTSTATUSCODE" Then
                                cErrorDesc = "Residential Status not in KRA Residence Status Master"
                            ElseIf mColumnName = "CLIENTINWAD_MAKER" Then
                                cErrorDesc = "Maker is not in User Master"
                            ElseIf mColumnName = "CLIENTMASTER_REASONCD" Or mColumnName = "FK_CLIENTMASTER_REASONCD" Then
                                cErrorDesc = "Reason Code not  in Reason Master"
                            End If
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "ZENSATRO -  Application Error")
                        Case "ORA-02290"
                            Dim mIndex As Integer
                            ' The name is cut out the same way as in the ORA-00001 case: after the
                            ' "." that follows "(", up to the next ")".
                            Dim mTemp As String = cErrorDesc.Substring(cErrorDesc.IndexOf(".", cErrorDesc.IndexOf("(")) + 1)
                            Dim mConstraintName As String
                            mIndex = InStr(mTemp, ")", CompareMethod.Text)
                            mConstraintName = mTemp.Substring(0, mIndex - 1)
                            ' The first matching branch sets the text. For example, "ORA-02290:
                            ' check constraint (SCHEMA.ECS) violated" gives mConstraintName =
                            ' "ECS", and the text becomes "ECS must be Y or N ". Constraint names
                            ' not listed leave the raw message.
                            If mConstraintName = "KRAENTITY" Then
                                cErrorDesc = "KRA Entity must be I or N"

                            ElseIf (mConstraintName = "KRAPANCOPY" Or mConstraintName = "KRAPANEXEMPTED" Or mConstraintName = "CDSLUPDATED" Or _
                                        mConstraintName = "DIVIDEND" Or mConstraintName = "ECS" Or mConstraintName = "CDIGITALFLAG" Or mConstraintName = "CDSLMINORSTATUS" Or _
                                        mConstraintName = "EASIESTFACILITY" Or mConstraintName = "EASIFACILITY" Or mConstraintName = "FINTRANSFER" Or _
                                        mConstraintName = "FREEZACCOUNT" Or mConstraintName = "OMITBILL" Or mConstraintName = "OMITHOLDINGSTMT" Or _
                                        mConstraintName = "OMITTRANSTMT" Or mConstraintName = "OMITTRANSTMTWHILEBILLPRN" Or mConstraintName = "CDSLCLNOMINEEMINOR" Or _
                                        mConstraintName = "SMSTOBESEND" Or mConstraintName = "CSIGNSCANNED" Or _
                                        mConstraintName = "NRIBANKECS" Or mConstraintName = "DIVIDENDFLAG" Or _
                                        mConstraintName = "CCHARGECARRYFORWARD" Or mConstraintName = "CCHARGETURNOVER" Or mConstraintName = "CCHARGETURNOVERBROKERAGE" Or _
                                        mConstraintName = "CDELIVERYBROKERAGE" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "") Then
                                ' mTemp.Substring(0, mIndex - 1) is the same text as
                                ' mConstraintName. So a sentence built this way shows the name in
                                ' the database's own letter case, while the match above ignored
                                ' case.
                                cErrorDesc = mTemp.Substring(0, mIndex - 1) + " must be Y or N "

                            ElseIf mConstraintName = "CLIENTINWARD_CIOFLAG" Then
                                cErrorDesc = "IO Flag must be I or O"


                            ElseIf mConstraintName = "CLIENTINWARD_CLIENTSTATUS" Then
                                cErrorDesc = "Client Status must be I or R or X or A or V "

                            ElseIf (mConstraintName = "ADVANCEAMOUNT" Or mConstraintName = "NGRACEPERIOD" Or mConstraintName = "NEXCHANGEID") Then
                                cErrorDesc = "CDSL " + mTemp.Substring(0, mIndex - 1) + " must be >=0 "

                            ElseIf (mConstraintName = "TELEINDICATOR2" Or mConstraintName = "TELINDICATOR") Then
                                cErrorDesc = "CDSL " + mTemp.Substring(0, mIndex - 1) + " must be R or P or M or O or single space  "

                            ElseIf mConstraintName = "CDSLSTATUS" Then
                                cErrorDesc = "CDSL Status must be A or I or S or P or T or C or Z or Y or X or D or Q "

                            ElseIf (mConstraintName = "NDPID" Or mConstraintName = "NRINDPID") Then
                                cErrorDesc = "CDSl DPID can not be 0 "

                            ElseIf mConstraintName = "STAFFRELATIVE" Then
                                cErrorDesc = "CDSL " + mTemp.Substring(0, mIndex - 1) + " must be R or N or S "

                            ElseIf mConstraintName = "CLFEESDATES" Then
                                cErrorDesc = "CDSL Fees from date must be saller than to date "

                            ElseIf mConstraintName = "TBLCUSTSIGNATURE_STATUS" Then
                                cErrorDesc = "CDSl Customer signature status flag must be A or E or V "

                            ElseIf mConstraintName = "CCUSTSTATUSLOOKUP" Then
                                cErrorDesc = "CDSL Customer status code must be 8 or between 29 to 32 "

                            ElseIf mConstraintName = "CHECKERMAKER" Then
                                cErrorDesc = "CDSL Master POA Checker and Maker can not be same "

                            ElseIf mConstraintName = "STATFREQ" Then
                                cErrorDesc = "CDSL Master POA statement frequency must be in between 1 to 7"

                            ElseIf mConstraintName = "NCUSTOCCUP" Then
                                cErrorDesc = "CDSL Master POA Customer Occupation must be in between 1 to 7"

                            ElseIf (mConstraintName = "CLIENTMASTER_CHECKERMAKER" Or mConstraintName = "CLIENTPOA_CHECKERMAKER") Then
                                cErrorDesc = mTemp.Substring(0, mIndex - 1) + "  Checker and Maker can not be same "

                            ElseIf (mConstraintName = "BANKACCOUNTTYPE" Or mConstraintName = "CLIENTBANKPRODUCT" _
                                        Or mConstraintName = "BSEWEBX" Or mConstraintName = "CRCOSTMIN" _
                                        Or mConstraintName = "CRCOSTMINPERCENT" Or mConstraintName = "DRCOSTMIN" Or _
                                        mConstraintName = "DRCOSTMINPERCENT" Or mConstraintName = "HOLDINGCOST" Or _
                                        mConstraintName = "MARKTOMARKET" Or mConstraintName = "NETEXPOSURE" Or _
                                        mConstraintName = "NETWORTH" Or mConstraintName = "NNETMARGIN" Or _
                                        mConstraintName = "PLEDGECOSTMIN" Or mConstraintName = "PLEDGECOSTMINPERCENT" Or _
                                        mConstraintName = "TURNOVERLIMIT" Or mConstraintName = "TURNOVERMARGIN" Or _
                                        mConstraintName = "TURNOVERTIMES" Or mConstraintName = "UNPLEDGECOSTMIN" Or _
                                        mConstraintName = "UNPLEDGECOSTMINPERCENT" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "") Then
                                ' The "LD " prefix and each suffix are fixed per group; only the
                                ' constraint name in the middle changes.
                                cErrorDesc = "LD " + mTemp.Substring(0, mIndex - 1) + " must be greater than 0"

                            ElseIf (mConstraintName = "BANKPOAGIVEN" Or mConstraintName = "CHARGECFMARGININBILL" Or _
                                        mConstraintName = "CHARGEDAILYMARGININBILL" Or mConstraintName = "CHARGESTT" Or mConstraintName = "CHGVOLMARGININBILL" Or _
                                        mConstraintName = "CONSOLIDATEBILL" Or mConstraintName = "CONTPAGEBREAK" Or mConstraintName = "FIICLIENT" Or _
                                        mConstraintName = "INSTITUTIONCLIENT" Or mConstraintName = "MAILINGLISTINCLUSION" Or mConstraintName = "MAINTAINPORTFOLIO" Or _
                                        mConstraintName = "OWNTRADINGAC" Or mConstraintName = "PARENTBROKER" Or mConstraintName = "ROUNDOFFBROK" Or mConstraintName = "SCRIPWISEBILL" Or _
                                        mConstraintName = "SHOWBADLASEPERATELY" Or mConstraintName = "SHOWMARGINSEPERATELY" Or mConstraintName = "WAREHOUSINGCLIENT" Or _
                                        mConstraintName = "CINTERNETTRADINGCLIENT" Or mConstraintName = "CFOTURNOVERBROKERAGE" Or mConstraintName = "CNRICLIENT" Or _
                                        mConstraintName = "CONESIDEBROKERAGE" Or mConstraintName = "COTHERCHARGE" Or mConstraintName = "CPRINTBILL" Or mConstraintName = "CPRINTBILLATHO" Or _
                                        mConstraintName = "CPRINTCONTRACT" Or mConstraintName = "CPRINTCONTRACTATHO" Or mConstraintName = "CSERVICETAX" Or mConstraintName = "CSTAMPCHARGE" Or _
                                        mConstraintName = "CLIENTMINORSTATUS" Or mConstraintName = "ENABLECLIENTACCESS" Or mConstraintName = "POAGIVEN" Or _
                                        mConstraintName = "BENACCOUNT" Or mConstraintName = "DPDEFAULT" Or mConstraintName = "DPPOAGIVEN" Or mConstraintName = "MARGINBENIFIT" Or _
                                        mConstraintName = "RESTRICT" Or mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or mConstraintName = "" Or _
                                        mConstraintName = "") Then
                                cErrorDesc = "LD " + mTemp.Substring(0, mIndex - 1) + " must be Y or N "

                            ElseIf (mConstraintName = "ONESIDEBROK") Then
                                cErrorDesc = "LD One side brokerage must be A or S or P or H "

                            ElseIf (mConstraintName = "NDELYPROUCTCODE" Or mConstraintName = "DPBANKPRODUCT" _
                                        Or mConstraintName = "PRODUCTIONCODE" Or mConstraintName = "NEXTRACHGPROUCTCODE" Or _
                                        mConstraintName = "NJOBJPROUCTCODE" Or mConstraintName = "CREDITAMOUNT" Or _
                                        mConstraintName = "DEBITAMOUNT" Or mConstraintName = "CASHPERCENTAGERATIO" Or _
                                        mConstraintName = "VARPERCENTAGE" Or mConstraintName = "PRODUCTCODE" Or mConstraintName = "NTURNOVERPROUCTCODE") Then
                                cErrorDesc = "LD " + mTemp.Substring(0, mIndex - 1) + " must be greater than or eauql to 0"

                            ElseIf (mConstraintName = "CDEMATGRADE") Then
                                cErrorDesc = "LD Demat grade must be between D to Z "

                            ElseIf (mConstraintName = "CPAYOUTSTATUSQUO" Or mConstraintName = "STATUSQUO") Then
                                cErrorDesc = "LD " + mTemp.Substring(0, mIndex - 1) + " must be AH or AR or AF or CH "

                            ElseIf (mConstraintName = "NINPERSONVERIFICATION" Or mConstraintName = "CHARGEEXTRASPANMARGIN" Or _
                                        mConstraintName = "CHARGEMTMMARGIN" Or mConstraintName = "CONTRACTWISEBROKERAGE" Or mConstraintName = "ECONFIRMATION" Or _
                                        mConstraintName = "ENABLEWRITERBROKERAGE" Or mConstraintName = "EXASAPPLYDELBROKERAGE" Or mConstraintName = "INTERNETTRADINGCLIENT" Or _
                                        mConstraintName = "LASCLIENT" Or mConstraintName = "OPTIONCONTRACTBROKERAGE" Or mConstraintName = "STORENETRATEIN4DIGIT" Or _
                                       mConstraintName = "TRADINGMEMBER") Then
                                cErrorDesc = "LD " + mTemp.Substring(0, mIndex - 1) + "  must be 0 or 1 "

                            ElseIf (mConstraintName = "CBROKINCREMENTDECREMENT") Then
                                cErrorDesc = "LD Brokerage Incremental or Deremental must be I or D "

                            ElseIf (mConstraintName = "BROKTWODIGIT" Or mConstraintName = "INCLTTCHAR" Or _
                                            mConstraintName = "INCLUDESTAX" Or mConstraintName = "INCLUDESTMP" Or _
                                            mConstraintName = "INCLUDESTT" Or mConstraintName = "INCRMKT" Or _
                                            mConstraintName = "INCRNET" Or mConstraintName = "MKTFOURDIGIT" Or _
                                            mConstraintName = "NETFOURDIGIT" Or mConstraintName = "ORDERCONT" Or _
                                            mConstraintName = "PRINTCONT" Or mConstraintName = "SCRIPCONT" Or _
                                            mConstraintName = "TRDCONT" Or mConstraintName = "FLAG" Or mConstraintName = "NRIACTIVE" Or _
                                            mConstraintName = "NSDLCLDETAILS_MINOR" Or mConstraintName = "NSDLCLDETAILS_POAGIVEN" Or _
                                            mConstraintName = "NSDLCLDETAILS_SMSFLAG" Or mConstraintName = "NSDLNOMMINOR" Or _
                                            mConstraintName = "NSDLSMSTOBESEND" Or mConstraintName = "NSDLIMAGEEXIST" Or _
                                            mConstraintName = "NSDLSIGNIMPORTED" Or mConstraintName = "" Or _
                                            mConstraintName = "") Then
                                cErrorDesc = "LD " + mTemp.Substring(0, mIndex - 1) + " must be Y or N "

                            ElseIf (mConstraintName = "INTERNETSOFTWAREPROVIDER") Then
                                cErrorDesc = "LD Internet Trading Software provider must be between 0 to 5 "

                            ElseIf (mConstraintName = "OPTIONBUYBROK" Or mConstraintName = "OPTIONSELLBROK") Then
                                cErrorDesc = "LD " + mTemp.Substring(0, mIndex - 1) + " must be + or / or P  "

                            ElseIf (mConstraintName = "ADDDELFLAG") Then
                                cErrorDesc = "NSDL POA flag must be A or D "

                            ElseIf (mConstraintName = "CLPOAHOLDER") Then
                                cErrorDesc = "NSDL POA Holder flag must be F or S or T "

                            ElseIf (mConstraintName = "CLPOAMAP") Then
                                cErrorDesc = "NSDL POA Mapping flag must be A or C or M "

                            ElseIf (mConstraintName = "CLPOASTATUS") Then
                                cErrorDesc = "NSDL POA status flag must be A or E or V or X "

                            ElseIf (mConstraintName = "POATYPE") Then
                                cErrorDesc = "NSDL POA Type must be I or C "

                            ElseIf (mConstraintName = "NSDLSTATUSFLAG") Then
                                cErrorDesc = "NSDL POA Status flag must be A or E "

                            ElseIf mConstraintName = "GROUPCODE" Then
                                cErrorDesc = "Group code not in LD Exchange Master "

                            ElseIf mConstraintName = "CK_CLIENTMASTER_CHECKERMAKER" Then
                                cErrorDesc = "Checker Maker cannot be same"

                            ElseIf mConstraintName = "CK_CLIENTMASTER_CLIENTSTATUS" Then
                                cErrorDesc = "Client Status should be 'A' or 'V' or 'T' or 'D' or 'X' "

                            End If

                            ' One box covers every ORA-02290 branch, including the raw message
                            ' when nothing matched.
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "ZENSATRO -  Application Error")

                        ' The fixed-text cases from here down show only the text. cErrorDesc keeps
                        ' the raw Oracle message, and that raw message is what SaveInDB stores.
                        Case "ORA-01034"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Oracle is not available", "Oracle Problem")
                        Case "ORA-01017"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Logon Name or Password Insufficient Rights")
                        Case "ORA-01045"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Session Privileges not granted Insufficient Rights")
                        Case "ORA-01925"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Total # of roles have increased. Change the Parameters in Init*.ora Initialization Parameters Problem")
                        Case "ORA-12203"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Oracle Database has not been Started on the Server Oracle Problem")
                        Case "ORA-12154"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Sql Net Easy Configuration not setup Sql Setup Problem")
                        Case "ORA-28000"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Account has Been Locked by ORACLE. Password Problem")
                        Case "ORA-28001"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Password has Expired. User Cannot Logon Password Problem")
                        Case "ORA-12500"
                            DevExpress.XtraEditors.XtraMessageBox.Show("ODBC Setup & SQL NET Easy setup do not match ODBC/SQL Easy Problem")
                        Case "ORA-IM002"
                            DevExpress.XtraEditors.XtraMessageBox.Show("ODBC data source not specified in Control Panel ODBC Setup Problem")
                        Case "ORA-01014", "ORA-01090"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Oracle Shutdown is in Progress. Try after Some time Oracle Shutdown")
                        Case "ORA-01005"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Password has not been entered Password Problem")
                        Case "ORA-01033"
                            DevExpress.XtraEditors.XtraMessageBox.Show("Oracle is being Started. Try after some time Oracle Startup")
                        ' Unlike the fixed-text cases above, this one replaces cErrorDesc, so the
                        ' friendly text is also what gets saved.
                        Case "ORA-01031" 'insufficient priviledge
                            cErrorDesc = "User has not rigths to access Database  "
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "ZENSATRO -  Application Error")
                        ' Also accepts a message whose first nine characters are "A-12899: "
                        ' exactly.
                        Case "ORA-12899", "A-12899: "  'Value too large for column
                            Dim cLength, cStart As Integer
                            Dim cTable As String
                            Dim cColumn As String
                            Dim cMax As String
                            Dim cCaption As String
                            ' The column-length text is cut out of a layout like
                            ' "SCHEMA"."TABLE"."COLUMN" (… maximum: N). cStart is the first
                            ' quote-dot-quote pair found after the first pair, and it is taken as the
                            ' one before the column. The table name is whatever lies between the
                            ' first pair plus 3 and cStart. If any search returns -1, Substring
                            ' throws and control goes to the Catch. In that case the user sees no
                            ' box and nothing is stored.
                            cStart = cErrorDesc.IndexOf("""" + "." + """", cErrorDesc.IndexOf("""" + "." + """", 0) + 3)
                            cTable = cErrorDesc.Substring(cErrorDesc.IndexOf("""" + "." + """", 0) + 3, cStart - (cErrorDesc.IndexOf("""" + "." + """", 0) + 3))
                            ' Example message: ORA-12899: value too large for column "S"."T"."C"
                            ' (actual: 12, maximum: 10). The first pair is at 40, so cTable starts
                            ' at 43, cStart is 44 and cTable = "T". The closing quote is at 48, so
                            ' cLength = 48 - 44 - 2 = 2, and the next line takes 1 character from
                            ' 47, giving "C".
                            cLength = cErrorDesc.IndexOf("""", cStart + 3) - cStart - 2
                            cColumn = cErrorDesc.Substring(cStart + 3, cLength - 1)
                            ' The limit runs from 9 characters past "maximum:" (the label plus one
                            ' space) up to the next ")", with both searches starting at index 46.
                            ' In the example, "maximum:" is at 63 and ")" is at 74, so cMax =
                            ' Substring(72, 2) = "10".
                            cMax = cErrorDesc.Substring(cErrorDesc.IndexOf("maximum:", 46) + 9, cErrorDesc.IndexOf(")", 46) - (cErrorDesc.IndexOf("maximum:", 46) + 9))

                            Dim cSql As String = ""
                            Dim arrSql(6) As String
                            Dim pValidate As clsValidate
                            Dim cResult As String
                            ' Quotes in the column and table names are doubled so they cannot end
                            ' the SQL literal. The table matches by name or through a synonym of
                            ' that table, limited to operator ZENSATRO.
                            arrSql(0) = "select tblcolumns.ccontrolcaption from tblcolumns where  upper(trim(tblcolumns.ccolumnname))='"
                            arrSql(1) = UCase(cColumn).Replace("'", "''")
                            arrSql(2) = "' and  (upper(trim(ctablename))='"
                            arrSql(3) = UCase(cTable).Replace("'", "''")
                            arrSql(4) = "' or upper(trim(ctablename)) In (select synonym_name from ALL_SYNONYMS where table_name = '"
                            arrSql(5) = UCase(cTable).Replace("'", "''")
                            arrSql(6) = "')) and coperator='ZENSATRO'"
                            cSql = arrSql(0) + arrSql(1) + arrSql(2) + arrSql(3) + arrSql(4) + arrSql(5) + arrSql(6)

                            ' A caption tied to this table, or to a synonym of it, is tried first.
                            pValidate = New clsValidate
                            cCaption = pValidate.GetRecord(cSql)
                            ' When the table-specific lookup returns an empty string, the caption
                            ' is looked up by column name alone, in any table.
                            If cCaption = "" Then
                                cSql = "select tblcolumns.ccontrolcaption from tblcolumns where upper(trim(tblcolumns.ccolumnname))='" + UCase(cColumn).Replace("'", "''") + "'"
                                cCaption = pValidate.GetRecord(cSql)
                            End If

                            ' With no caption from either query, the table and column names are
                            ' shown as they are, e.g. "Maximum Length of field T.C should be 10".
                            If cCaption = "" Then
                                cErrorDesc = "Maximum Length of field " + cTable + "." + cColumn + " should be " + cMax
                            Else
                                cErrorDesc = "Maximum Length of " + cCaption + " should be " + cMax
                            End If
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "Client Master Save")

                        Case "ORA-00539"
                            cErrorDesc = "Trigger Fails. In case you are inserting then Master Records does not exist and In case you are deleting then detail records exist"
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "Client Master Save")

                        Case "PLS-00904"
                            ' The text is split on line feeds and only the second line is kept. A
                            ' single-line message makes index 1 fail, and control goes to the
                            ' Catch.
                            Dim customerrorDesc As String() = cErrorDesc.Split(New Char() {vbLf})
                            cErrorDesc = customerrorDesc(1).Replace("insufficient privilege", "You do not have rights").Replace("PLS-00904", " ")
                            cErrorDesc = cErrorDesc.Replace("Object", "Procedure")
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "ZENSATRO -  Application Error")
                        Case "ORA-00904"
                            cErrorDesc = "Invalid table structure or you do not have rights to access it"
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "Client Master Save")

                        Case "ORA-01115"
                            cErrorDesc = "I/O Error. Posssible BAD Sectors on HARD DISK"
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "Client Master Save")

                        Case "ORA-02391"
                            cErrorDesc = "Exceeded Simultaneous Sessions Per User Limit"
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "Client Master Save ")

                        Case "ORA-00028"
                            cErrorDesc = "Your Session has been Killed by System Administrator"
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "Client Master Save")

                        Case "ORA-02019"
                            cErrorDesc = "Previous Year Link does not have Rights to access."
                            DevExpress.XtraEditors.XtraMessageBox.Show(cErrorDesc, "Client Master Save")
                        ' No box is shown for this code, but SaveInDB still runs, with an empty
                        ' description.
                        Case "ORA-00054"
                            cErrorDesc = ""


                        Case Else
                            Dim pcRetval As String
                            ' An unknown code is passed to CheckConstraintError, which can return
                            ' the message unchanged, a procedure's reply or "null".
                            pcRetval = CheckConstraintError(cErrorDesc)
                            ' The literal "null", after trimming and in any case, means the
                            ' procedure had no message, so the original text stays.
                            If Trim(pcRetval) <> "null" Then
                                cErrorDesc = pcRetval

                            End If
                            ' For unmapped errors the box adds the form, routine and line number,
                            ' so the user can report where the error occurred.
                            DevExpress.XtraEditors.XtraMessageBox.Show("Error~  " + cErrorDesc + vbCrLf + _
                                                                        "Option            " + cFormName + vbCrLf + _
                                                                        "Procedure      " + cSubRoutine + vbCrLf + _
                                                                        "Line Number   " & cLineNumber, "ZENSATRO -  Application Error")
                    End Select

                Else
                    ' gCompanyinfo(16) is tested for Nothing first so the string comparison below
                    ' is only made on a set value.
                    If Not (gCompanyinfo(16) Is Nothing) Then
                        If gCompanyinfo(16) = "0022" Then
                            ' When gCompanyinfo(16) equals "0022", a short Yes/No prompt replaces
                            ' the full text.
                            ShowErrormsg()
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Error~  " + cErrorDesc + vbCrLf + _
                                            "Option            " + cFormName + vbCrLf + _
                                            "Procedure      " + cSubRoutine + vbCrLf + _
                                            "Line Number   " & cLineNumber, "ZENSATRO -  Application Error")
                        End If

                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("Error~  " + cErrorDesc + vbCrLf + _
                                                                      "Option            " + cFormName + vbCrLf + _
                                                                      "Procedure      " + cSubRoutine + vbCrLf + _
                                                                      "Line Number   " & cLineNumber, "ZENSATRO -  Application Error")



                    End If


                End If


                ' Every path that does not throw reaches this save, after the box has closed.
                ' SaveInDB is inside the Try, so a failure to connect or insert lands in the
                ' Catch, and the function returns False even though the user already saw the
                ' message.
                SaveInDB(cErrorDesc, cLineNumber, cSubRoutine, cFormName, cStackTrace)

                Return True
            End If

        Catch ex As Exception

            ' Nothing is shown to the user here; the failure only goes to the Logger file log.
            Dim frameCount As Integer = 0
            Dim stackTraceData As System.Diagnostics.StackTrace = Nothing
            Dim lineNumber As Integer

            Dim currentException As Exception

            currentException = ex
            ' Only one level of InnerException is unwrapped; a deeper inner exception is not
            ' followed.
            If Not (currentException.InnerException Is Nothing) Then
                currentException = currentException.InnerException
            End If

            stackTraceData = New System.Diagnostics.StackTrace(currentException, True)

            ' The last frame of an exception's trace is the outermost one, nearest the method that
            ' caught it.
            frameCount = stackTraceData.FrameCount - 1

            ' GetFileLineNumber gives 0 when the frame has no file information, for example when
            ' no debug symbols are present.
            lineNumber = stackTraceData.GetFrame(frameCount).GetFileLineNumber

            Logger.WriteErrorLog(New ServiceError(currentException.Message, lineNumber, "Errormanager.DisplayError", " Display Error ", gcUserId, currentException.StackTrace.ToString))

        Finally
            ' The Finally runs on every path, including "StartUp" and the Catch, so the menu form
            ' never stays TopMost after this call.
            If Not (frmMenu Is Nothing) Then
                frmMenu.TopMost = False
            End If

        End Try
    End Function
    ''' <summary>
    ''' Records one error twice: first through Logger.WriteErrorLog, then as a row in TBLCCMERRORS
    ''' written with the signed-in user's credentials. Any exception from the database part is not
    ''' caught here and goes up to the caller.
    ''' </summary>
    Private Sub SaveInDB(ByVal pcErrorDesc As String, ByVal cLineNumber As String, ByVal cSubRoutine As String, _
                         ByVal cFormName As String, ByVal cStackTrace As String)
        Dim gCcmconnstring As String
        Dim gccmcon As OracleConnection = New OracleConnection
        ' Pooling=FALSE means each call opens its own physical connection. The Dispose in the
        ' Finally closes that connection.
        gCcmconnstring = "User Id=" & gcUserId & ";Password=" & gcUserPass & ";Data Source=" & gcDataString(0) & ";Pooling=FALSE;"


        Dim lnResult, lnretval As Integer
        Dim lcCommand As String
        Dim lError As Boolean

        Dim cccmcom As OracleCommand

        lcCommand = ""
        ' The length test uses the trimmed text, but the cut keeps the first 2000 characters of
        ' the untrimmed text.
        If pcErrorDesc.Trim.Length > 2000 Then
            pcErrorDesc = pcErrorDesc.Substring(0, 2000)
        End If
        ' Quotes and commas become spaces. Both the file log and the table receive this altered
        ' text, so it can differ from what the box showed.
        pcErrorDesc = pcErrorDesc.Replace("'", " ")
        pcErrorDesc = pcErrorDesc.Replace(",", " ")

        Dim errorStackTrace As String = String.Empty  ' collcect error stack trace

        If Not (cStackTrace Is Nothing) Then errorStackTrace = cStackTrace


        ' The file log is written before the database is touched, so it holds an entry even when
        ' Open or the insert fails.
        Logger.WriteErrorLog(New ServiceError(pcErrorDesc, cLineNumber, cSubRoutine, cFormName, gcUserId, errorStackTrace))

        gccmcon = New OracleConnection(gCcmconnstring)
        ' This Try has no Catch. An exception from Open or ExecuteNonQuery propagates to
        ' DisplayError's Catch after the Finally has disposed everything.
        Try
        gccmcon.Open()

        lnResult = 0
        lcCommand = ""

        ' The server fills the date with sysdate and the client address with sys_context. CSOURCE
        ' is always 'EXE' and CISEMAILED always 'N' for rows from this routine.
        lcCommand += "Insert into TBLCCMERRORS (DTRANDATE,COPTION,CERRORPROCEDURE,CERRORLINENO,CERRORMESSAGE,CLOGINUSER,"
        lcCommand += " CDBSTRING,CVERSIONNO,CMACHINEIP,CSOURCE,CISEMAILED) values ("
        lcCommand += "sysdate,:pOption,:pProcedure,:pLineNo,:pMessage,:pLoginUser,"
        lcCommand += ":pDbString,:pVersionNo,sys_context('userenv', 'ip_address'),'EXE','N')"
        cccmcom = New OracleCommand(lcCommand, gccmcon)
        ' BindByName makes each :name placeholder take the parameter with that name, rather than
        ' matching them by the order of Add.
        cccmcom.BindByName = True
        cccmcom.Parameters.Add("pOption", cFormName)
        cccmcom.Parameters.Add("pProcedure", cSubRoutine)
        ' The line number arrives as a String, converted from DisplayError's Integer argument.
        cccmcom.Parameters.Add("pLineNo", cLineNumber)
        cccmcom.Parameters.Add("pMessage", pcErrorDesc.Trim())
        cccmcom.Parameters.Add("pLoginUser", gcUserId)
        cccmcom.Parameters.Add("pDbString", gcDataString(0))
        cccmcom.Parameters.Add("pVersionNo", gcVersionNumber)
        lnResult = cccmcom.ExecuteNonQuery()
        Finally
            ' cccmcom is still Nothing if Open threw before the command was created, so it is only
            ' disposed when set.
            If Not (cccmcom Is Nothing) Then cccmcom.Dispose()
            gccmcon.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Asks the user whether to open the error log. On Yes, it shows frmErrorLog modally and, once
    ''' that dialog closes, disables the menu's error-log item.
    ''' </summary>
    Private Sub ShowErrormsg()

        Dim cchoice As Integer

        cchoice = DevExpress.XtraEditors.XtraMessageBox.Show("Error Occured . Please See log for more details.", "Error", MessageBoxButtons.YesNo)
        ' The DialogResult from the box is compared with vbYes; any other answer closes without
        ' further action.
        If cchoice = vbYes Then

            Dim pfrmErrorLog As New frmErrorLog
            pfrmErrorLog.ShowDialog()
            frmMenu.mnuErrorLog.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Looks up a message for a constraint name found in an error text. The result is the stored
    ''' procedure's reply, or pcError unchanged when the text has no ")" or no "_" before it.
    ''' </summary>
    Private Function CheckConstraintError(ByVal pcError As String) As String
        Dim mstring As String = ""
        Dim indexA As Integer
        ' InStr is 1-based and returns 0 when there is no ")", so only a found ")" leads to the
        ' lookup.
        indexA = InStr(pcError, ")", CompareMethod.Text)
        If indexA > 0 Then
            mstring = pcError.Substring(0, indexA - 1)
            Dim i As Integer
            i = InStr(mstring, "_", CompareMethod.Text)
            If i > 0 Then
                Dim mIDs As String = ""
                ' i - 3 starts two characters before the underscore, since its 0-based index is i
                ' - 1. For example, "ERR XY_Z" has "_" at 1-based 7, so Substring(4) gives "XY_Z".
                ' An underscore in the first two positions makes the start negative, and the
                ' exception goes up to DisplayError's Catch.
                mIDs = mstring.Substring(i - 3)
                Dim collParams As New ArrayList
                collParams.Add("Oresult¥O¥C¥")
                ' The extracted text goes in as the constraint name, and its first character goes
                ' in as the constraint type.
                collParams.Add("iConsname¥I¥C¥" + mIDs)
                collParams.Add("iConstraintType¥I¥C¥" + mIDs.Substring(0, 1))
                Dim retVal As String = "" 'To receive retun value
                ' Whatever the procedure returns is handed back as is. DisplayError replaces the
                ' message with it unless it is "null".
                retVal = LD_ExecProcedure("ZENSATRO.SP_ODBCMESSAGE", collParams, gcUserId, gcUserPass, gcDataString(0), 1)
                Return retVal
            Else
                Return pcError
            End If
        Else
            Return pcError
        End If
    End Function
End Module
