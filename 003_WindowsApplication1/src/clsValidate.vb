' Validation helpers for DevExpress WinForms screens: recursive read-only and enable toggles over
' control trees, key-press filters, e-mail and PAN-shaped regex checks, database-backed date and
' password rules, and a client-registration check that returns its findings as DataTable rows.
' Database reads go through GetDataTable on the global gConnectionOpen, gTransactionOpen and
' gConnections(0). When gDBTYPE equals gPOSTGRESQL, the query text first gets a random trailing
' SQL comment, is logged, is encrypted with CommonCryptoEngine.EncryptSql and is logged again.
' Option Compare Text makes string =, <> and Select Case comparisons in this file
' case-insensitive.
Option Compare Text
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

Public Class clsValidate
    ''' <summary>
    ''' Last error text built by the catch blocks of LD_SetReadonly and LD_SetEnable; each failure
    ''' overwrites it, and LD_SetReadonly only stores it here without showing it to the user.
    ''' </summary>
    Private lcerr As String
    ''' <summary>
    ''' Instance-level LDconnection; GetRecord declares a local of the same name, so that method
    ''' works on its own new instance rather than on this field.
    ''' </summary>
    Dim loConnect As LDconnection
    ''' <summary>
    ''' Text form of the latest Rnd() value, appended as an SQL comment to each query built for
    ''' gPOSTGRESQL; every such query overwrites it, so it carries nothing from one query to the
    ''' next.
    ''' </summary>
    Dim lcuniqueno As String

    ''' <summary>
    ''' Walks a control tree through late binding, since e is Object. A DevExpress TextEdit,
    ''' DateEdit, CheckEdit or LookUpEdit gets Properties.ReadOnly set to p_Enable, and anything
    ''' else is treated as a container whose Controls are visited recursively. The children of a
    ''' matched editor are not visited. Pass True to lock the editors and False to unlock them. An
    ''' object without a Controls member raises an exception that ends up only in lcerr.
    ''' </summary>
    Public Sub LD_SetReadonly(ByVal e As Object, ByVal p_Enable As Boolean)
        Try
            ' TypeOf tests are tried in order, so a control matching an earlier type never reaches
            ' the later branches; every branch performs the same late-bound assignment.
            If TypeOf e Is TextEdit Then
                e.Properties.[ReadOnly] = p_Enable
            ElseIf TypeOf e Is DateEdit Then
                e.Properties.[ReadOnly] = p_Enable
            ElseIf TypeOf e Is CheckEdit Then
                e.Properties.[ReadOnly] = p_Enable
            ElseIf TypeOf e Is LookUpEdit Then
                e.Properties.[ReadOnly] = p_Enable
            Else
                ' Recursion ends at controls whose Controls collection is empty, so a form or
                ' panel is covered down to its deepest editor.
                For Each c In e.Controls
                    LD_SetReadonly(c, p_Enable)
                Next
            End If
        Catch ex As Exception
            Dim lnlineno As Integer
            ' Recovers a line number from the stack trace text, which carries line information
            ' only when debug symbols are present; without a match lnlineno stays 0 and the
            ' message reports 0.
            If Regex.IsMatch(ex.StackTrace, "line (\d)*") Then
                If Val(Regex.Match(ex.StackTrace, "line (\d)*").Index) > 0 Then

                    lnlineno = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line (\d)*").Index + 6)
                End If
            End If
            ' Stored only: the caller gets no signal that the walk stopped, and editors handled
            ' before the failure keep their new state.
            lcerr = "Error: " + ex.Message + " Error From: " + MethodInfo.GetCurrentMethod.Name + " Error Line No: " & lnlineno
        End Try
    End Sub

    ''' <summary>
    ''' Sets Enabled on the direct children of e that are DevExpress editors of the four listed
    ''' types, or on the Control hosted by a LayoutControlItem, and counts how many it changed. It
    ''' then recurses into every child, whether matched or not, so nested containers and the inner
    ''' controls of editors are reached as well.
    ''' </summary>
    Public Sub LD_SetEnable(ByVal e As Object, ByVal p_Enable As Boolean)
        Dim tcControl
        Dim lnCount As Integer = 0
        Try
            ' e must expose a Controls collection; otherwise the late-bound call throws and the
            ' catch shows the composed error.
            For Each c In e.Controls
                tcControl = c
                If TypeOf tcControl Is TextEdit Then
                    tcControl.Enabled = p_Enable
                    lnCount = lnCount + 1
                ElseIf TypeOf tcControl Is DateEdit Then
                    tcControl.Enabled = p_Enable
                    lnCount = lnCount + 1
                ElseIf TypeOf tcControl Is CheckEdit Then
                    tcControl.Enabled = p_Enable
                    lnCount = lnCount + 1
                ElseIf TypeOf tcControl Is LookUpEdit Then
                    tcControl.Enabled = p_Enable
                    lnCount = lnCount + 1
                ElseIf TypeOf tcControl Is DevExpress.XtraLayout.LayoutControlItem Then
                    tcControl.Control.Enabled = p_Enable
                    lnCount = lnCount + 1

                End If


            Next
            ' The recursion runs only after all direct children at this level are updated, so each
            ' level is switched before its descendants.
            For Each c In e.Controls
                LD_SetEnable(c, p_Enable)
            Next
            Dim ab = MsgBox(lnCount)
        Catch ex As Exception
            Dim lnlineno As Integer
            If Regex.IsMatch(ex.StackTrace, "line (\d)*") Then
                If Val(Regex.Match(ex.StackTrace, "line (\d)*").Index) > 0 Then

                    lnlineno = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line (\d)*").Index + 6)
                End If
            End If
            lcerr = "Error: " + ex.Message + " Error From: " + MethodInfo.GetCurrentMethod.Name + " Error Line No: " & lnlineno
            ' Unlike LD_SetReadonly, the error is both kept in lcerr and shown in an
            ' XtraMessageBox.
            Dim msg = XtraMessageBox.Show(lcerr)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a query and returns the first column of the first row as a string, or an empty string
    ''' when the table comes back with no rows. p_SqlEncrypt is passed straight through as the last
    ''' argument of GetDataTable; callers in this file pass gDBTYPE there. The query runs on the
    ''' global connection objects, not on the LDconnection created inside.
    ''' </summary>
    Public Function GetRecord(ByVal lcQuery As String, Optional ByVal p_SqlEncrypt As Integer = 0) As String
        Dim lcResult As String = ""
        Dim lcerror As String = ""
        ' Blank or whitespace-only queries return before any database work and before the
        ' connection object is created.
        If lcQuery.Trim = "" Then
            Return False
        End If
        Dim dt As DataTable
        ' Each call builds its own LDconnection, which is closed, disposed and dropped at the end
        ' of the method.
        Dim loConnect As New LDconnection()
        dt = GetDataTable(lcQuery, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, p_SqlEncrypt)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ' A database NULL in that cell becomes an empty string through ToString.
                lcResult = dt.Rows(0)(0).ToString
            End If
        End If
        dt.Dispose()
        ' Closes and disposes the gConnectionOpen member of the local LDconnection, then releases
        ' the reference.
        loConnect.gConnectionOpen.Close()
        loConnect.gConnectionOpen.Dispose()
        loConnect = Nothing
        Return lcResult
    End Function
    ''' <summary>
    ''' Returns True only when lcfirstdate is strictly later than lcseconddate. Equal dates, or an
    ''' earlier first date, show a message and return False. For example, a first date one day after
    ''' the second gives Date.Compare 1 and True, while two identical dates give 0 and False. The
    ''' ByRef arguments are read but never changed.
    ''' </summary>
    Public Function Datecompare(ByRef lcfirstdate As Date, ByRef lcseconddate As Date, Optional ByVal lccalledfrom As String = "") As Boolean
        Datecompare = True

        If Not Date.Compare(lcfirstdate, lcseconddate) > 0 Then


            ' The message depends on lccalledfrom: empty picks the first text, 'chkdateval' or
            ' 'chkdateval1' (case-insensitive) picks the second, and any other value returns False
            ' without a message.
            If lccalledfrom = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("From Date Should Not Be Greater Than End Date", "ZENSATRO Error")
            ElseIf lccalledfrom = "chkdateval" Or lccalledfrom = "chkdateval1" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("To Date Should Not Be Lesser Than From Date", "ZENSATRO Error")
            End If
            Return False
        End If

        Return Datecompare
    End Function

    ''' <summary>
    ''' Asks the database for its current sysdate and returns False, after a message, when
    ''' lcfirstdate lies after it; otherwise it returns True. If no row comes back, the checks on
    ''' the row are skipped and the result stays True.
    ''' </summary>
    Public Function Validatedate(ByRef lcfirstdate As Date) As Boolean
        Dim lcQuery As String = ""
        Dim lcerror As String = ""
        Validatedate = True
        lcQuery = ""
        ' The date is spliced in as text through VB's Date-to-String conversion, which follows the
        ' current culture, so the database must accept that format. The WHERE clause returns a row
        ' only when sysdate is not after the given date; a date earlier than sysdate yields an
        ' empty table and the method passes.
        lcQuery = lcQuery + "Select sysdate From dual Where sysdate<= '" & lcfirstdate & "'"
        ' For gPOSTGRESQL the query gets ';-- ldld' plus a random number, which ends the statement
        ' and adds a line comment, so repeated calls produce different text. The text is logged
        ' before and after CommonCryptoEngine.EncryptSql, and only the encrypted form reaches
        ' GetDataTable. The same block is repeated before other queries in this file.
        If gDBTYPE = gPOSTGRESQL Then
            lcuniqueno = Rnd()
            lcQuery += ";-- ldld " + lcuniqueno
            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

        End If

        ' gDBTYPE goes into the last argument, the slot that GetRecord names p_SqlEncrypt.
        Dim dt As DataTable = GetDataTable(lcQuery, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ' A returned row already means sysdate is not after lcfirstdate, so this message
                ' appears only when the date is strictly later than the SYSDATE value read back
                ' through CDate.
                If lcfirstdate > CDate(dt.Rows(0)("SYSDATE")) Then

                    XtraMessageBox.Show("From Date Should Not Be Greater Than System Date", "ZENSATRO Error")
                    Validatedate = False

                End If

                If 0 < Month(lcfirstdate) > 12 Then
                    XtraMessageBox.Show("Month Should Not be greater than 12", "ZENSATRO Error")
                    Validatedate = False

                End If

            End If
        End If
        ' Only the reference is released; unlike GetRecord, no connection is closed here.
        dt = Nothing
        Return Validatedate
    End Function

    ''' <summary>
    ''' Checks a candidate password and returns False after showing the first failed rule, or True
    ''' otherwise. With lcvalidateforuti = 'Y', the rules come from the database and apply only when
    ''' gUserInfo(16) is UTI, ADM or UBL and gPasswordCheck is 'Y'; other users in that mode get
    ''' True unchecked. Any other lcvalidateforuti value runs a fixed set: at least 8 characters, at
    ''' least one character that is neither a letter nor a digit, and a digit whenever letters are
    ''' present.
    ''' </summary>
    Public Function validatepassword(ByRef lcuserid As String, ByVal lcpassword As String, Optional ByVal lcvalidateforuti As String = "N", Optional ByVal lcprofileid As String = Nothing) As Boolean
        Dim lcerror As String = ""
        Dim lnminpasswordlength As Integer = 0
        Dim lcAplhaNumericPass As Char = "N"
        Dim lcPassalpha As Char = "N"
        Dim lcpassdigit As Char = "N"
        Dim lcAtLeastOneUpperCase As Char = "N"
        Dim lcAtLeastOneSpecialChar As Char = "N"

        Dim lcSqlStatement As String = ""
        validatepassword = True
        If lcvalidateforuti = "Y" Then
            If (gUserInfo(16) = "UTI" Or gUserInfo(16) = "ADM" Or gUserInfo(16) = "UBL") And gPasswordCheck = "Y" Then

                ' A Nothing profile id and an empty one both compare equal to Nothing in VB string
                ' comparison, so the user id is used; otherwise the profile id selects the
                ' configuration.
                If lcprofileid = Nothing Then
                    lcSqlStatement = "Select "
                    ' Single quotes are doubled so that the id can sit inside the SQL string
                    ' literal.
                    lcSqlStatement = lcSqlStatement + "SECURITYADM.FN_GETPASSWORLDCONFIGPROFILE('" + Replace(lcuserid, "'", "''") + "') from dual"
                Else
                    lcSqlStatement = "Select "
                    lcSqlStatement = lcSqlStatement + "SECURITYADM.FN_GETPASSWORLDCONFIGPROFILE('" + Replace(lcprofileid, "'", "''") + "') from dual"
                End If

                ' Val turns the function's result into a number; an empty or non-numeric result
                ' becomes 0, which the default below replaces with 8.
                lnminpasswordlength = Val(GetRecord(lcSqlStatement, gDBTYPE))
                ' Only the first row of mspasswordlengthconfig is read. The three flags stay 'N'
                ' when no row is returned, which switches those rules off.
                lcSqlStatement = "Select Length,AlphaNum,AlphaandDigit,AtleaseoneUpperletter,AtleastoneDegit,AtleasteoneSpecialchar from mspasswordlengthconfig"
                If gDBTYPE = gPOSTGRESQL Then
                    lcuniqueno = Rnd()
                    lcSqlStatement += ";-- ldld " + lcuniqueno
                    Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcSqlStatement)
                    lcSqlStatement = CommonCryptoEngine.EncryptSql(lcSqlStatement, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcSqlStatement)

                End If

                Dim dt As DataTable = GetDataTable(lcSqlStatement, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)

                If Not dt Is Nothing Then


                    If dt.Rows.Count > 0 Then

                        ' Each flag is the trimmed column text converted to Char, so only its
                        ' first character is compared with 'Y' below.
                        lcpassdigit = dt.Rows(0)("AtleastoneDegit").ToString.Trim
                        lcAtLeastOneUpperCase = dt.Rows(0)("AtleaseoneUpperletter").ToString.Trim

                        lcAtLeastOneSpecialChar = dt.Rows(0)("AtleasteoneSpecialchar").ToString.Trim

                    End If

                End If
                If lnminpasswordlength = 0 Then
                    lnminpasswordlength = 8
                End If

                If lnminpasswordlength > 0 Then
                    ' Length is measured after trimming, so surrounding spaces do not count: '
                    ' abc1234  ' trims to 7 characters and fails an 8-character minimum.
                    If lcpassword.Trim.Length < lnminpasswordlength Then
                        XtraMessageBox.Show("Minimum  Length of Password Should be " & lnminpasswordlength, "ZENSATRO Error")
                        ' A length failure returns at once, so the character rules are not reached
                        ' for a short password.
                        Return False

                    End If
                End If

                ' Identity lambda: it returns its Object argument converted to Boolean, so each
                ' test below is the flag comparison combined by And with llResult.
                Dim loTest As Func(Of Object, Boolean) = Function(v) v
                Dim llResult As Boolean

                ''Check for Plain Alphabets as Password()
                llResult = lcpassword.All(AddressOf Char.IsLetterOrDigit)
                ' The rules nest through Else, so they run in the order special character, digit,
                ' letter case, and only the first failure is reported.
                If loTest(lcAtLeastOneSpecialChar = "Y" And llResult) Then

                    XtraMessageBox.Show("Password Can't Contain Alphabet And is digit Only", "ZENSATRO Error")
                    Return False

                Else
                    ''Check for at least one digit in the Password()
                    llResult = Not lcpassword.Any(AddressOf Char.IsDigit) AndAlso lcpassword.Any(AddressOf Char.IsLetter)
                    If loTest(lcpassdigit = "Y" And llResult) Then

                        XtraMessageBox.Show("Password Should Contain at least one digit", "ZENSATRO Error")
                        Return False

                    Else
                        ''Check for both uppercase and lowercase letters in the Password()
                        llResult = Not (lcpassword.Any(Function(c) Char.IsLetter(c) And Char.IsUpper(c)) And lcpassword.Any(Function(c) Char.IsLetter(c) And Char.IsLower(c)))
                        If loTest(lcAtLeastOneUpperCase = "Y" And llResult) Then

                            XtraMessageBox.Show("Password Should Contain At Least One UpperCase Cahracter", "ZENSATRO Error")
                            Return False

                        End If
                    End If
                End If
            End If
        Else
            ' Fixed rules for the non-'Y' mode: both flags are forced to 'Y', so the
            ' special-character and digit rules always apply and no letter-case rule is checked.
            ' 'password1' fails the first rule; 'pass word' (9 characters) passes the first and
            ' fails the digit rule.
            lnminpasswordlength = 8
            lcAplhaNumericPass = "Y"
            lcPassalpha = "Y"

            If lcpassword.Trim.Length < lnminpasswordlength Then
                XtraMessageBox.Show("Minimum  Length of Password Should be " & lnminpasswordlength, "ZENSATRO Error")
                Return False

            Else
                Dim loTest As Func(Of Object, Boolean) = Function(v) v
                Dim llResult As Boolean

                ''Check for Plain Alphabets as Password()
                llResult = lcpassword.All(AddressOf Char.IsLetterOrDigit)
                If loTest(lcPassalpha = "Y" And llResult) Then

                    XtraMessageBox.Show("Password Can't Contain Alphabet And is digit Only", "ZENSATRO Error")
                    Return False

                Else
                    ''Check for at least one digit in the Password()
                    llResult = Not lcpassword.Any(AddressOf Char.IsDigit) AndAlso lcpassword.Any(AddressOf Char.IsLetter)
                    If loTest(lcAplhaNumericPass = "Y" And llResult) Then

                        XtraMessageBox.Show("Password Should Contain at least one digit", "ZENSATRO Error")
                        Return False

                    End If

                End If

            End If


        End If

        ' Reached only when no rule rejected the password; the function name still holds the True
        ' set at the start.
        Return validatepassword


    End Function


    ''' <summary>
    ''' Collects registration errors for one client record instead of stopping at the first. Each
    ''' comma-separated token of tcExchange runs through a block shared by both handled exchange
    ''' codes, then a block for the first code, then one for the second, and every failed rule adds
    ''' a row. The returned table has two string columns: the first receives the exchange token and
    ''' the second the message, so an empty table means the record passed. Several checks query
    ''' UCCADM tables or ldbankcodes on the global connection.
    ''' </summary>
    Public Function Validateforucconsave(ByVal tcOption As String, ByVal tcExchange As String, ByVal tcAddressline1 As String, ByVal tcPAddressline1 As String, ByVal tcCity As String, ByVal tcPCity As String, ByVal tcpin As String, ByVal tcperpin As String, ByVal tccstate As String, ByVal tcpstate As String, ByVal tcccountry As String, ByVal tcpcountry As String, ByVal tctelephone1 As String, ByVal tctelephone2 As String, ByVal tctelephone3 As String, ByVal tcmobileno As String, ByVal tcpan As String, ByVal tcuid As String, ByVal tcAdressline2 As String, ByVal tcAdresline3 As String, ByVal tcPAddressline2 As String, ByVal tcPAddressline3 As String, ByVal tcclientname As String, ByVal tcpassportnumber As String, ByVal tclicenceno As String, ByVal tcvoterid As String, ByVal tcregno As String, ByVal tcregcardno As String, ByVal tcbankaccountno As String, ByVal tcpassportissuedate As String, ByVal tcpassportexpirydate As String, ByVal tcdrivinglicissuedate As String, ByVal tcdrivinglicexpdate As String, ByVal tcvoterissuedate As String, ByVal tcucccategory As String, ByVal tccorporatewitncin As String, ByVal tcNoofDirectors As String, ByVal tcregistrationdate As String, ByVal tcbseparticipant As String, ByVal tcdateofbirth As String, ByVal tcfatherhusbandname As String, ByVal tcmaritalstatus As String, ByVal tcnationality As String, ByVal tcoccupation As String, ByVal tcotheroccupation As String, ByVal tcgender As String, ByVal tcregdate As String, ByVal tcregauthority As String, ByVal tcregplace As String, ByVal tccorporatecin As String, ByVal tcothernationality As String, ByVal tcstdno As String, ByVal tcisdno As String, ByVal tcmnpcommonclientnumber As String, ByVal tcemailaddres As String, ByVal tcnetworth As String, ByVal tcnetworthdate As String, ByVal tcinstitution As String, ByVal tcbankname As String, ByVal tcbankmicrcode As String, ByVal tcpanexempted As String, ByVal tctypeofservices As String, ByVal tcbankcode As String, ByVal tcreferecode1 As String, ByVal tcreferecode2 As String, ByVal tcrefcode3 As String) As DataTable
        Dim lcQuery As String = ""
        Dim lcerror As String = ""
        Dim dt As DataTable

        Dim dataTab = New DataTable()
        Dim ErrorDiscription = dataTab.Columns.Add("ErrorDiscription", GetType(String))
        dataTab.Columns.Add("ErrorDescription1", GetType(String))

        ' Tokens are not trimmed, so in a list written as 'X, Y' the second token keeps its
        ' leading space and matches no Case label. A token repeated in the list adds its rows
        ' twice. Case labels compare case-insensitively.
        Dim ExchangeList As String() = Split(tcExchange, ",")
        For Each cExchange In ExchangeList
            Select Case cExchange

                Case "NSE", "BSE"
                    ' Fails only when both the registered and the permanent first address lines
                    ' are blank after RTrim; one filled line is enough.
                    If (RTrim(tcAddressline1) = "" Or Len(RTrim(tcAddressline1)) = 0) And (tcPAddressline1 = "" Or Len(RTrim(tcPAddressline1)) = 0) Then
                        dataTab.Rows.Add(cExchange, "Enter Atleast One Regd/Comm Address In Address Details For Correspondence")
                    End If

                    ' Same either-or rule for the city pair.
                    If (tcCity = "" Or Len(RTrim(tcCity)) = 0) And (tcPCity = "" Or Len(RTrim(tcPCity)) = 0) Then
                        dataTab.Rows.Add(cExchange, "Enter Atleast One Common/PermanentCity For Address")
                    End If

                    ' Val reads a blank or non-numeric pin as 0, so 'abc' in both pin fields
                    ' counts as missing, while a non-zero number in either field passes.
                    If Val(tcpin) = 0 And Val(tcperpin) = 0 Then
                        dataTab.Rows.Add(cExchange, "Enter Atleast One Common/Permanent Pinno For Address")
                    End If

                    ' And binds tighter than Or, so this reduces to the state field alone being
                    ' empty or made only of spaces.
                    If tccstate = "" Or Len(tccstate) = 0 And RTrim(tccstate) = "" Or Len(RTrim(tccstate)) = 0 Then
                        dataTab.Rows.Add(cExchange, "Select The State In Address Details")
                    End If

                    ' With And binding tighter than Or, the row is added when either country is
                    ' blank: a filled tcccountry with an empty tcpcountry still fails.
                    If RTrim(tcccountry) = "" Or Len(RTrim(tcccountry)) = 0 And RTrim(tcpcountry) = "" Or Len(RTrim(tcpcountry)) = 0 Then
                        dataTab.Rows.Add(cExchange, "Select The Country in Address Details")
                    End If

                    ' The row is added when the PAN is empty after RTrim.
                    If RTrim(tcpan) = " " Or Len(RTrim(tcpan)) = 0 Then
                        dataTab.Rows.Add(cExchange, "Enter The Pancard Number ")
                    End If

                    ' Only over-length values are caught: an empty field or any value of 12
                    ' characters or fewer passes.
                    If Len(tcuid) > 12 Then
                        dataTab.Rows.Add(cExchange, "Invalid Aadhar Number")
                    End If

                    ' The comparison runs after Trim and is case-insensitive, so 'Main Road' and
                    ' 'MAIN ROAD ' count as a repeat; the outer test excludes the case of two
                    ' blank lines.
                    If Trim(tcAddressline1) <> "" Or Trim(tcAdressline2) <> "" Then

                        If Trim(tcAddressline1) = Trim(tcAdressline2) Then
                            dataTab.Rows.Add(cExchange, "Both Address line2 & 3 Should Not Repeat Address Line1")
                        End If
                    End If

                    If Trim(tcPAddressline1) <> "" Or Trim(tcPAddressline2) <> "" Then
                        If Trim(tcPAddressline1) = Trim(tcPAddressline2) Then
                            dataTab.Rows.Add(cExchange, "Both P-Address line2 & 3 Should Not Repeat P-Address Line1")
                        End If
                    End If

                    ' A line that is present but shorter than five characters fails, for example
                    ' 'A-12'; a blank line is left to the either-or rule above.
                    If Trim(tcAddressline1) <> "" And Len(Trim(tcAddressline1)) < 5 Then
                        dataTab.Rows.Add(cExchange, "Compulsory Enter Address line In Address Details")
                    End If

                    If Trim(tcPAddressline1) <> "" And Len(Trim(tcPAddressline1)) < 5 Then

                        dataTab.Rows.Add(cExchange, "Compulsory Enter Correspondence Address Line  In Address Details")

                    End If
                    If Trim(tcPAddressline1) <> "" And Trim(tcPAddressline2) = Trim(tcclientname) Then
                        dataTab.Rows.Add(cExchange, "Both Address Line 2 And Clientname Are Same Please Enter another Address Line 2 ")

                    End If

                    ' The three trimmed permanent lines together must total 3 to 150 characters:
                    ' all blank gives 0 and fails, and lines of 60, 60 and 40 characters give 160
                    ' and fail.
                    If (Len(Trim(tcPAddressline1)) + Len(Trim(tcPAddressline2)) + Len(Trim(tcPAddressline3))) < 3 Or (Len(Trim(tcPAddressline1)) + Len(Trim(tcPAddressline2)) + Len(Trim(tcPAddressline3))) > 150 Then

                        dataTab.Rows.Add(cExchange, "Enter Correspondence Joint Address Lines In Address Details")

                    End If

                    ' A trimmed client name of 0 or 1 characters fails.
                    If Len(Trim(tcclientname)) < 2 Then

                        dataTab.Rows.Add(cExchange, "Invalid Name")
                    End If

                    ' The nested Ifs add the row only when every ID field in the chain is blank;
                    ' filling any one of them skips it.
                    If RTrim(tcpan) = "" Or Len(RTrim(tcpan)) = 0 Then
                        If RTrim(tcpassportnumber) = "" Or Len(tcpassportnumber) = 0 Then
                            If RTrim(tclicenceno) = " " Or Len(RTrim(tclicenceno)) = 0 Then
                                If tcvoterid = "" Or Len(RTrim(tcvoterid)) = 0 Then
                                    If RTrim(tcregno) = "" Or Len(RTrim(tcregno)) = 0 Then
                                        If RTrim(tcregcardno) = "" Then
                                            dataTab.Rows.Add(cExchange, "At Least Enter One ID Section Details")
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Any row in UCCADM.cl_location with the same trimmed PAN adds the duplicate
                    ' message, whichever client that row belongs to; quotes in the PAN are doubled
                    ' before it is placed in the literal.
                    If Trim(tcpan) <> "" Then
                        lcQuery = "Select clientcode FROM UCCADM.cl_location WHERE panno = '" + Replace(Trim(tcpan), "'", "''") + "'"

                        If gDBTYPE = gPOSTGRESQL Then
                            lcuniqueno = Rnd()
                            lcQuery += ";-- ldld " + lcuniqueno
                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
                            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

                        End If

                        dt = GetDataTable(lcQuery, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
                        If dt.Rows.Count > 0 Then

                            dataTab.Rows.Add(cExchange, "Combination of Clientcode + " + Trim(tcpan) + " is already in the database")
                        End If
                    End If

                    ' Same chain as above, extended by the bank account number, so a record with
                    ' all ID fields and the account blank receives both this message and the
                    ' earlier one.
                    If RTrim(tcpan) = "" Or Len(RTrim(tcpan)) = 0 Then
                        If RTrim(tcpassportnumber) = "" Or Len(tcpassportnumber) = 0 Then
                            If RTrim(tclicenceno) = " " Or Len(RTrim(tclicenceno)) = 0 Then
                                If tcvoterid = "" Or Len(RTrim(tcvoterid)) = 0 Then
                                    If RTrim(tcregno) = "" Or Len(RTrim(tcregno)) = 0 Then
                                        If RTrim(tcregcardno) = "" Then
                                            If RTrim(tcbankaccountno) = "" Then
                                                dataTab.Rows.Add(cExchange, "Atleast one identity accounts Must Be Selected Either pancard or passport or dl no or v-id or registration no")

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The document-date rules below are consulted only when the PAN is blank.
                    If RTrim(tcpan) = "" Or Len(RTrim(tcpan)) = 0 Then

                        If RTrim(tcpassportnumber) <> "" Or Len(RTrim(tcpassportnumber)) <> 0 Then

                            If Trim(tcpassportexpirydate) <> "" Or tcpassportexpirydate < tcpassportissuedate Then

                                dataTab.Rows.Add(cExchange, "Passport ExpiryDate Should be Greater Than PassportIssueDate")
                            End If

                        End If

                        If RTrim(tclicenceno) = "" Or Len(RTrim(tclicenceno)) = 0 Then

                            If Trim(tcdrivinglicexpdate) <> "" Or tcdrivinglicexpdate < tcdrivinglicissuedate Then
                                dataTab.Rows.Add(cExchange, "D-L ExpiryDate Should be Greater Than LicenceIssueDate")
                            End If

                        End If

                        If RTrim(tcvoterid) = "" Or Len(RTrim(tcvoterid)) = 0 Then

                            If Trim(tcvoterissuedate) <> "" Then

                                dataTab.Rows.Add(cExchange, "compulsory Enter V-ID Issue Date")

                            End If

                        End If

                    End If

                    ' The condition holds for category '04' or an empty category when
                    ' tcbseparticipant is blank; the message embeds the category text.
                    If (tcucccategory = "04" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "") And Trim(tcbseparticipant) = "" Then
                        dataTab.Rows.Add(cExchange, "compulsory Enter " + tcucccategory + "IN BSEPARTICIPANTCASE")
                    End If

                    If Trim(tcemailaddres) = "" Or InStr(UCase(tcemailaddres), "") > 0 Then
                        dataTab.Rows.Add(cExchange, "" + tcemailaddres + "'")
                    End If

                    If tcinstitution <> "Y" And Trim(tcmobileno) = " " Then
                        dataTab.Rows.Add(cExchange, "")
                    End If

                    If Trim(tcmobileno) = "" Then
                        dataTab.Rows.Add(cExchange, "" + tcmobileno + "'")
                    End If
            End Select

            Select Case cExchange
                Case "NSE"
                    Dim lnPhoneType As Integer

                    ' Applies to categories '01', '02', '03', '05' and '09', and to the empty
                    ' category.
                    If tcucccategory = "01" Or tcucccategory = "02" Or tcucccategory = "03" Or tcucccategory = "" Or tcucccategory = "05" Or tcucccategory = "" Or tcucccategory = "09" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Then
                        If tcucccategory = "01" Or tccorporatewitncin = "Y" Then
                            If Val(tcNoofDirectors) = 0 Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                            If Not Len(Trim(tccorporatewitncin)) = 21 Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                        End If
                        ' Within those categories, a blank tcregcardno adds the message asking for
                        ' the registration details together.
                        If Trim(tcregcardno) = "" Then
                            dataTab.Rows.Add(cExchange, "COMPULSORY ENTER REGNO, REG DATE ,REGISTRATION AUTHORITY AND PLACE OF REGISTERTOGETHER")
                        End If
                    End If

                    If tcucccategory = "01" Or tccorporatecin = "Y" Then
                        If RTrim(tcreferecode1) <> "" And Len(RTrim(tcreferecode1)) <> 0 Then
                            lcQuery = ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery += ""
                            lcQuery = lcQuery + "" + Replace(tcreferecode1, "'", "''") + "'"
                            If gDBTYPE = gPOSTGRESQL Then
                                lcuniqueno = Rnd()
                                lcQuery += ";-- ldld " + lcuniqueno
                                Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
                                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                                Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

                            End If

                            dt = GetDataTable(lcQuery, gUccConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
                            If dt.Rows("").ToString() = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                            If dt.Rows("").ToString() = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                            If dt.Rows("").ToString() = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                            If dt.Rows("").ToString() = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                            If dt.Rows("").ToString() = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                            If dt.Rows("").ToString() = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                            If dt.Rows("").ToString() = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                        End If
                        If tcucccategory <> "05" Then
                            If RTrim(tcreferecode2) <> "" And Len(RTrim(tcreferecode2)) <> 0 Then
                                lcQuery = ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery += ""
                                lcQuery = lcQuery + "" + Replace(tcreferecode2, "'", "''") + "'"
                                If gDBTYPE = gPOSTGRESQL Then
                                    lcuniqueno = Rnd()
                                    lcQuery += ";-- ldld " + lcuniqueno
                                    Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
                                    lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                                    Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

                                End If

                                dt = GetDataTable(lcQuery, gUccConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
                                If dt.Rows("").ToString() = "" Then
                                    dataTab.Rows.Add(cExchange, "")
                                End If
                                If dt.Rows("").ToString() = "" Then
                                    dataTab.Rows.Add(cExchange, "")
                                End If
                                If dt.Rows("").ToString() = "" Then
                                    dataTab.Rows.Add(cExchange, "")
                                End If
                                If dt.Rows("").ToString() = "" Then
                                    dataTab.Rows.Add(cExchange, "")
                                End If
                                If dt.Rows("").ToString() = "" Then
                                    dataTab.Rows.Add(cExchange, "")
                                End If
                                If dt.Rows("").ToString() = "" Then
                                    dataTab.Rows.Add(cExchange, "")
                                End If
                                If UCase(Trim(tcreferecode2)) <> "" And dt.Rows("").ToString() = "" Then
                                    dataTab.Rows.Add(cExchange, "")
                                End If
                            End If
                            If Trim(tcrefcode3) <> "" Then
                                If RTrim(tcrefcode3) <> "" And Len(RTrim(tcrefcode3)) <> 0 Then
                                    lcQuery = ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery += ""
                                    lcQuery = lcQuery + "" + Replace(tcrefcode3, "'", "''") + "'"
                                    If gDBTYPE = gPOSTGRESQL Then
                                        lcuniqueno = Rnd()
                                        lcQuery += ";-- ldld " + lcuniqueno
                                        Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
                                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                                        Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

                                    End If

                                    dt = GetDataTable(lcQuery, gUccConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
                                    If dt.Rows("").ToString() = "" Then
                                        dataTab.Rows.Add(cExchange, "")
                                    End If
                                    If dt.Rows("").ToString() = "" Then
                                        dataTab.Rows.Add(cExchange, "")
                                    End If
                                    If dt.Rows("").ToString() = "" Then
                                        dataTab.Rows.Add(cExchange, "")
                                    End If
                                    If dt.Rows("").ToString() = "" Then
                                        dataTab.Rows.Add(cExchange, "")
                                    End If
                                    If dt.Rows("").ToString() = "" Then
                                        dataTab.Rows.Add(cExchange, "")
                                    End If
                                    If dt.Rows("").ToString() = "" Then
                                        dataTab.Rows.Add(cExchange, "")
                                    End If
                                    If UCase(Trim(tcreferecode2)) <> "" And dt.Rows("").ToString() = "" Then
                                        dataTab.Rows.Add(cExchange, "")
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Phone type is 3 when both mobile and telephone1 are filled, 1 for telephone
                    ' only and 2 for mobile only; when both are blank, no branch assigns it.
                    If Trim(tcmobileno) <> "" And Trim(tctelephone1) <> "" Then
                        lnPhoneType = 3
                    ElseIf Trim(tcmobileno) = "" And Trim(tctelephone1) <> "" Then
                        lnPhoneType = 1
                    ElseIf Trim(tcmobileno) <> "" And Trim(tctelephone1) = "" Then
                        lnPhoneType = 2
                    End If

                    ' The following checks run only when a landline is present (types 1 and 3); a
                    ' mobile-only record, such as mobile '9876543210' with telephone1 blank, skips
                    ' them all.
                    If lnPhoneType = 1 Or lnPhoneType = 3 Then
                        ' A landline needs an STD code.
                        If Trim(tcstdno) = "" Then
                            dataTab.Rows.Add(cExchange, "")
                        End If
                        If Trim(tcucccategory) <> "" And UCase(Trim(tcccountry)) = "" And Not Len(Trim(tcmobileno)) = 10 Then
                            dataTab.Rows.Add(cExchange, "")
                        End If
                        ' Category '04' or an empty category requires an e-mail address here.
                        If tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "04" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Then
                            If Trim(tcemailaddres) = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                        End If
                        ' For '01', '02', '03', '05', '09' or an empty category, both the bank
                        ' code and the account number must be filled.
                        If tcucccategory = "02" Or tcucccategory = "03" Or tcucccategory = "" Or tcucccategory = "05" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "09" Or tcucccategory = "" Or tcucccategory = "01" Or tcucccategory = "" Then
                            If Trim(tcbankcode) = "" Or Trim(tcbankaccountno) = "" Then
                                dataTab.Rows.Add(cExchange, "")
                            End If
                        End If
                        If tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "05" Or tcucccategory = "02" Or tcucccategory = "03" Or tcucccategory = "01" Or tcucccategory = "09" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "20" Or tcucccategory = "" Then
                            If tcinstitution = "" Or tcucccategory = "" Or tcucccategory = "09" Then
                                ' The query looks for this client's row at the latest NETWORTHDATE
                                ' found across the whole table, not at the client's own latest
                                ' date.
                                lcQuery = "SELECT NETWORTH,NETWORTHDATE FROM UCCADM.CL_NETWORTHDETAILS "
                                lcQuery = lcQuery + "WHERE CLIENTCODE='" + Replace(tcmnpcommonclientnumber, "'", "''") + "'"
                                lcQuery += " AND NETWORTHDATE = (SELECT MAX(NETWORTHDATE) FROM UCCADM.CL_NETWORTHDETAILS)"

                                If gDBTYPE = gPOSTGRESQL Then
                                    lcuniqueno = Rnd()
                                    lcQuery += ";-- ldld " + lcuniqueno
                                    Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
                                    lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                                    Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

                                End If

                                dt = GetDataTable(lcQuery, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
                                ' No matching row adds the not-found message; otherwise a blank or
                                ' zero entered amount, which Val reads as 0, adds the amount
                                ' message.
                                If dt.Rows.Count = 0 Then
                                    dataTab.Rows.Add(cExchange, "Networth Not Found For This Clientcode")
                                Else
                                    If Val(Trim(tcnetworth)) = 0 Then

                                        dataTab.Rows.Add(cExchange, "compulsory enter Networth AMOUNT in networth details")
                                    Else
                                        If tcnetworth > 0 And tcnetworthdate = "" Then

                                            dataTab.Rows.Add(cExchange, "Enter Networth Date Compulsorily in networth details.")

                                        End If

                                        lcQuery = ""
                                        If gDBTYPE = gPOSTGRESQL Then
                                            lcuniqueno = Rnd()
                                            lcQuery += ";-- ldld " + lcuniqueno
                                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
                                            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

                                        End If

                                        dt = GetDataTable(lcQuery, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, Nothing)
                                        If dt.Rows("").ToString() > 365 Then

                                            dataTab.Rows.Add(cExchange, "Networth date should be updated within one year for NRI Case")


                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' A bank code is required when the category is neither empty nor '04' and
                    ' tcinstitution is blank.
                    If tcucccategory <> "" And tcucccategory <> "" And tcucccategory <> "04" And tcucccategory <> "" And tcucccategory <> "" And tcucccategory <> "" And tcinstitution = "" Then
                        If Trim(tcbankcode) = "" Then
                            dataTab.Rows.Add(cExchange, "")
                        End If
                    End If
            End Select

            Select Case cExchange
                Case "BSE"
                    ' lcPanExempted is set only for 'Y', so the next test adds its row when
                    ' tcpanexempted trims to 'Y' in either letter case.
                    Dim lcPanExempted As String

                    If Trim(tcpanexempted) = "Y" Then
                        lcPanExempted = "Y"
                    End If

                    If lcPanExempted = "Y" Then
                        dataTab.Rows.Add(cExchange, "Panno Is Compulsory")
                    End If

                    ' Together with the check further down, a nationality of 'IND' can add two
                    ' rows. This one trims tcothernationality and the later one compares it
                    ' untrimmed, so a value made only of spaces fails here but not there, while an
                    ' empty value fails both.
                    If tcnationality = "IND" And Trim(tcothernationality) = "" Then

                        dataTab.Rows.Add(cExchange, "Compulsory Enter Other Nationality If Indian Nationality Is Selected ")

                    End If
                    ' Personal-detail checks; every value listed in this condition is the empty
                    ' category.
                    If tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Then
                        If Trim(tcdateofbirth) = "" Then
                            dataTab.Rows.Add(cExchange, "COMPULSORY ENTER DATE OF BIRTH IN PERSONAL DETAILS")
                        End If

                        If Trim(tcmaritalstatus) = "" Then
                            dataTab.Rows.Add(cExchange, "COMPULSORY ENTER MARITAL STATUS IN PERSONAL DETAILS")
                        End If

                        If Trim(tcnationality) = "" Or tcnationality = 0 Then
                            dataTab.Rows.Add(cExchange, "COMPULSORY ENTER NATIONALITY IN PERSONAL DETAILS")
                        End If

                        ' Occupation '07' counts as missing here. The other-occupation row is
                        ' required only when occupation is blank, so a blank occupation gives both
                        ' rows and '07' gives only this one.
                        If Trim(tcoccupation) = "" Or Trim(tcoccupation) = "07" Then
                            dataTab.Rows.Add(cExchange, "COMPULSORY ENTER OCCUPATION IN PERSONAL DETAILS")
                        End If

                        If Trim(tcoccupation) = "" Then

                            If tcotheroccupation = "" Then

                                dataTab.Rows.Add(cExchange, "COMPULSORY ENTER OTHER OCCUPATION IN PERSONAL DETAILS")

                            End If

                        End If

                        If Trim(tcgender) = "" Then
                            dataTab.Rows.Add(cExchange, "COMPULSORY ENTER GENDER IN PERSONAL DETAILS")
                        End If

                    End If

                    ' Registration details must be all filled or all blank. The ElseIf chain picks
                    ' the first blank field in the order date, number, authority, place, and adds
                    ' one row if any of the other three is filled. Number 'R1' with the rest blank
                    ' fails in the date branch; four blank or four filled fields add nothing.
                    If tcucccategory = "02" Or tcucccategory = "03" Or tcucccategory = "01" Or tcucccategory = "09" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "20" Then
                        If Trim(tcregdate) = "" Then
                            If Trim(tcregno) <> "" Or Trim(tcregauthority) <> "" Or Trim(tcregplace) <> "" Then
                                dataTab.Rows.Add(cExchange, "COMPULSORY ENTER REGNO, REG DATE ,REGISTRATION AUTHORITY AND PLACE OF REGISTERTOGETHER")

                            End If

                        ElseIf Trim(tcregno) = "" Then

                            If Trim(tcregdate) <> "" Or Trim(tcregauthority) <> "" Or Trim(tcregplace) <> "" Then

                                dataTab.Rows.Add(cExchange, "COMPULSORY ENTER REGNO, REG DATE ,REGISTRATION AUTHORITY AND PLACE OF REGISTERTOGETHER")

                            End If
                        ElseIf Trim(tcregauthority) = "" Then

                            If Trim(tcregdate) <> "" Or Trim(tcregno) <> "" Or Trim(tcregplace) <> "" Then

                                dataTab.Rows.Add(cExchange, "COMPULSORY ENTER REGNO, REG DATE ,REGISTRATION AUTHORITY AND PLACE OF REGISTERTOGETHER")

                            End If

                        ElseIf Trim(tcregplace) = "" Then

                            If Trim(tcregdate) <> "" Or Trim(tcregno) <> "" Or Trim(tcregauthority) <> "" Then

                                dataTab.Rows.Add(cExchange, "COMPULSORY ENTER REGNO, REG DATE ,REGISTRATION AUTHORITY AND PLACE OF REGISTERTOGETHER")

                            End If

                        End If
                    End If
                    If tcnationality = "IND" Then
                        If tcothernationality = "" Then
                            dataTab.Rows.Add(cExchange, "compulsory Enter OTHER NATIONALITY IN OTHER DETAILS For indian Case")
                        End If
                    End If

                    ' E-mail is required for categories '04', '08', '19', '23', '06' and '22'; the
                    ' test is on the untrimmed text, so a value made of spaces passes.
                    If tcucccategory = "04" Or tcucccategory = "08" Or tcucccategory = "19" Or tcucccategory = "23" Or tcucccategory = "06" Or tcucccategory = "22" Then
                        If tcemailaddres = "" Then
                            dataTab.Rows.Add(cExchange, "compulsory Enter EMAIL ADDRESS")
                        End If
                    End If
                    ' Category '01' requires a corporate CIN.
                    If tcucccategory = "01" Then

                        If tccorporatecin = "" Then

                            dataTab.Rows.Add(cExchange, "compulsory enter corporate cin in corporate details which is same pan")
                        End If

                    End If

                    ' Same net-worth lookup as in the first exchange block, but here the ElseIf
                    ' adds at most one of the amount and date rows.
                    If tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "05" Or tcucccategory = "02" Or tcucccategory = "" Or tcucccategory = "01" Or tcucccategory = "09" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Or tcucccategory = "" Then
                        lcQuery = "SELECT NETWORTH,NETWORTHDATE FROM UCCADM.CL_NETWORTHDETAILS "
                        lcQuery = lcQuery + "WHERE CLIENTCODE='" + Replace(tcmnpcommonclientnumber, "'", "''") + "'"
                        lcQuery += " AND NETWORTHDATE = (SELECT MAX(NETWORTHDATE) FROM UCCADM.CL_NETWORTHDETAILS)"

                        If gDBTYPE = gPOSTGRESQL Then
                            lcuniqueno = Rnd()
                            lcQuery += ";-- ldld " + lcuniqueno
                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQuery)
                            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQuery)

                        End If

                        dt = GetDataTable(lcQuery, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
                        If dt.Rows.Count = 0 Then
                            dataTab.Rows.Add(cExchange, "Networth Not Found For This Clientcode")
                        Else
                            If Val(Trim(tcnetworth)) = 0 Then

                                dataTab.Rows.Add(cExchange, "compulsory enter Networth AMOUNT in networth details")
                            ElseIf tcnetworth > 0 And tcnetworthdate = "" Then

                                dataTab.Rows.Add(cExchange, "Enter Networth Date Compulsorily in networth details.")

                            End If
                        End If
                    End If
                    ' Categories '02', '03', '05', '01', '09' and '20' need reference code 1, and
                    ' all of them except '05' also need reference code 2.
                    If tcucccategory = "02" Or tcucccategory = "03" Or tcucccategory = "05" Or tcucccategory = "01" Or tcucccategory = "09" Or tcucccategory = "20" Then
                        If Trim(tcreferecode1) = "" Then
                            dataTab.Rows.Add(cExchange, "as recode1 is a mandatory Field for this category so pls enter it")
                        End If
                        If tcucccategory <> "05" Then
                            If Trim(tcreferecode2) = "" Then
                                dataTab.Rows.Add(cExchange, "as code2 is a mmadatory field category so pls enter it")

                            End If
                        End If
                    End If

                    If Trim(tctelephone1) <> "" Or Trim(tctelephone2) <> "" Or Trim(tctelephone3) <> "" Then
                        If Trim(tcstdno) = "" Then
                            If Trim(tcisdno) = "" Then
                                If Trim(tcisdno) = "07" Then
                                    dataTab.Rows.Add(cExchange, "Enter Atleast One STD/ISD In Address Details")
                                End If
                            End If
                        End If
                    End If

                    ' A non-blank bank name is looked up by equality in ldbankcodes. A miss and a
                    ' length outside 3 to 60 characters each add a row, so a name 'AB' that is not
                    ' in the table yields two rows.
                    If Trim(tcbankname) <> "" Then
                        Dim lcQueryBank As String = "Select * from ldbankcodes " &
                        "Where BankName ='" & Replace(tcbankname, "'", "''") & "' "

                        If gDBTYPE = gPOSTGRESQL Then
                            lcuniqueno = Rnd()
                            lcQueryBank += ";-- ldld " + lcuniqueno
                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - INPUT STRING" + lcQueryBank)
                            lcQueryBank = CommonCryptoEngine.EncryptSql(lcQueryBank, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.Debug, "DATACONVERSION - OUTPUT STRING" + lcQueryBank)

                        End If

                        dt = GetDataTable(lcQueryBank, gConnectionOpen, gTransactionOpen, gConnections(0), lcerror, gDBTYPE)
                        If dt.Rows.Count = 0 Then

                            dataTab.Rows.Add(cExchange, "'" & tcbankname & "'" & " Bankname Not Found In LDBankcodes Table")
                        End If
                        If Len(Trim(tcbankname)) < 3 Or Len(Trim(tcbankname)) > 60 Then

                            dataTab.Rows.Add(cExchange, "'" & tcbankname & "'" & " wrong Bankname more than maximun charactors dot allowed in bank name.")
                        End If
                    End If

            End Select

        Next


        ' Rows from every token accumulate in this one table; an empty table means no rule failed
        ' for any token.
        Return dataTab
    End Function
    ''' <summary>
    ''' Blocks typing a special character from lcSppecialCharSet when the existing text already ends
    ''' with that same character, by setting e.Handled. Only the end of lxText is examined, so the
    ''' caret position is ignored: 'abc-' with '-' typed is blocked, while 'a-bc' with '-' is
    ''' allowed. No value is assigned to the result, so the function returns its default False and
    ''' the effect comes only through e.Handled.
    ''' </summary>
    Public Function ValidateContiOccurence(lxText As String, ByRef e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        ' Disable continuous occurence of the same special character
        Dim lcSppecialCharSet As String
        ' Try to add more special characters into below field for validating contineous occurence of special character
        lcSppecialCharSet = "~!@#$%^&*()_+`,.\/;:'-{}|[]<>="
        Dim occurence As Integer = 0
        ' Empty text has nothing to repeat, so the first character typed is let through.
        If lxText.Length > 0 Then
            If lcSppecialCharSet.Contains(e.KeyChar) Then
                Dim lcCharSet() As Char = lxText.ToCharArray()
                ' The loop only needs to find one character equal to the key; LastIndexOf then
                ' tests whether the last occurrence sits at the final position, which is the same
                ' as the text ending with the key.
                For Each lcCh As Char In lcCharSet
                    If lcCh = e.KeyChar Then
                        If lxText.LastIndexOf(lcCh) = lxText.Length - 1 Then
                            e.Handled = True
                        End If
                    End If
                Next
            End If
        End If
    End Function
    ''' <summary>
    ''' Counts the characters of lcValue that compare equal to ch.
    ''' </summary>
    Public Function CountCharacter(ByVal lcValue As String, ByVal ch As Char) As Integer
        Return lcValue.Count(Function(c) c = ch)
    End Function
    ''' <summary>
    ''' Accepts a key that is a digit, an ASCII letter, a space or one of the ValidateCommonOnes
    ''' codes, or a character in lcValidAddress. The helpers are called with SelfHandle False, so
    ''' only this method sets e.Handled. Or evaluates all three calls, so ValidateCharacter runs
    ''' every time and a typed letter is uppercased: 'a' becomes 'A' and passes, while '#' is
    ''' rejected.
    ''' </summary>
    Public Function ValidateAddress(ByRef e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal SelfHandle As Boolean = False) As Boolean
        Dim lcValidAddress As String
        lcValidAddress = "-,(),/.,."
        If (ValidateNumber(e, False, True) Or ValidateCharacter(e, False, True) Or ValidateSpecialChars(e, lcValidAddress, False, True)) Then
            Return True
        Else
            If SelfHandle Then
                e.Handled = True
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Digits are codes 48 to 57. Anything else falls back to ValidateCommonOnes, which is told not
    ''' to set Handled so that the decision stays here.
    ''' </summary>
    Public Function ValidateNumber(ByRef e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal SelfHandle As Boolean = False, Optional ByVal ValidateSpace As Boolean = True) As Boolean
        'Numbers, Space(Optionally), BackSpace, SelectAll, Enter
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or ValidateCommonOnes(e, False, ValidateSpace) Then
            Return True
        Else
            If SelfHandle Then
                e.Handled = True
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only the unaccented ASCII letters pass (codes 65 to 90 and 97 to 122), so 'é' is rejected.
    ''' On acceptance the key is replaced by its uppercase form, which leaves control keys and the
    ''' space unchanged.
    ''' </summary>
    Public Function ValidateCharacter(ByRef e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal SelfHandle As Boolean = False, Optional ByVal ValidateSpace As Boolean = True) As Boolean
        'Characters, Space(Optionally), BackSpace, SelectAll, Enter
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Or ValidateCommonOnes(e, False, ValidateSpace) Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
            Return True
        Else
            If SelfHandle Then
                e.Handled = True
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' TreatCharAsValid switches between a whitelist (True: accept only characters in SpecialChars)
    ''' and a blacklist (False: accept every character not in it). With no As clause, the function
    ''' returns an Object holding the Boolean.
    ''' </summary>
    Public Function ValidateSpecialChars(ByRef e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal SpecialChars As String = "~`!@#$%^&*()+=[]{}|\;:'"",<>/?", Optional ByVal SelfHandle As Boolean = False, Optional ByVal TreatCharAsValid As Boolean = True)
        If TreatCharAsValid Then
            If SpecialChars.Contains(e.KeyChar) Then
                Return True
            Else
                If SelfHandle Then
                    e.Handled = True
                End If
                Return False
            End If
        Else
            If Not SpecialChars.Contains(e.KeyChar) Then
                Return True
            Else
                If SelfHandle Then
                    e.Handled = True
                End If
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Key codes 8, 3, 22 and 13 are accepted in both modes; code 32, the space, is accepted only
    ''' when ValidateSpace is True.
    ''' </summary>
    Public Function ValidateCommonOnes(ByRef e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal SelfHandle As Boolean = False, Optional ByVal ValidateSpace As Boolean = True) As Boolean
        'BackSpace, SelectAll, Enter
        If ValidateSpace Then
            If Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 32 Or Asc(e.KeyChar) = 3 Or Asc(e.KeyChar) = 22 Or Asc(e.KeyChar) = 13 Then
                Return True
            Else
                If SelfHandle Then
                    e.Handled = True
                End If
                Return False
            End If
        Else
            If Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 3 Or Asc(e.KeyChar) = 22 Or Asc(e.KeyChar) = 13 Then
                Return True
            Else
                If SelfHandle Then
                    e.Handled = True
                End If
                Return False
            End If
        End If
    End Function


    Public Function EmailCheck(ByVal p_EmailAddress As String) As Boolean
        'Return True If p_EmailAddress Matches Email Regular Expression Else Returns False
        If p_EmailAddress.Trim = String.Empty Then
            Return True
        End If
        Const EmailRE As String = "^[A-Za-z][\w\.-]*[A-Za-z0-9]@[A-Za-z0-9][\w\.-]*[A-Za-z0-9]\.[A-Za-z][A-Za-z\.]*[A-Za-z]$"
        Return System.Text.RegularExpressions.Regex.Match(p_EmailAddress, EmailRE).Success
    End Function
    ''' <summary>
    ''' Blank input returns True. The pattern is anchored only at the end, so it checks that the
    ''' value ends with five letters, four digits and one letter: 'ABCDE1234F' matches, and so does
    ''' any longer value that ends that way.
    ''' </summary>
    Public Function PANCheck(ByVal p_PANNumber As String) As Boolean
        'Return True If p_PANNumber Matches PAN Regular Expression Else Returns False
        If p_PANNumber.Trim = String.Empty Then
            Return True
        End If
        Const PANRE As String = "[A-Za-z]{5}\d{4}[A-Za-z]{1}$"

        Return System.Text.RegularExpressions.Regex.Match(p_PANNumber, PANRE).Success
    End Function
    ''' <summary>
    ''' List overload: blank entries are skipped, the first invalid address returns False, and an
    ''' empty list, or one holding only blanks, returns True.
    ''' </summary>
    Public Function EmailCheck(ByVal lcEmailIds As System.Collections.Generic.IList(Of String)) As Boolean
        'Returns True If All EmailIds Are Valid
        For Each lcEmailId As String In lcEmailIds
            If lcEmailId.Trim = String.Empty Then
                Continue For
            ElseIf Not EmailCheck(lcEmailId) Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Two modes. With SelfHandle, the key is suppressed when lcText starts with lcStartChar, and
    ''' the Object result is left as Nothing. Without it, the method returns whether lcText starts
    ''' with that character, for example True for '0123' and '0'.
    ''' </summary>
    Public Function StartWith(ByRef e As System.Windows.Forms.KeyPressEventArgs, ByVal lcText As String, ByVal lcStartChar As Char, Optional SelfHandle As Boolean = False)
        If SelfHandle Then
            If lcText.StartsWith(lcStartChar) Then
                e.Handled = True
            End If
        Else
            If lcText.StartsWith(lcStartChar) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Enables or disables every bar item with pbEnable, then gives the item named lcmnuname its
    ''' own state pbEnableSave and sets its Hint to its name. The second pass must come after the
    ''' first so that the named item keeps its own state: a call with only the BarManager enables
    ''' all items and disables 'Save'. Name matching is case-insensitive, and if no item has that
    ''' name, only the first pass takes effect.
    ''' </summary>
    Public Sub EnableMenu(ByVal pBarManager As DevExpress.XtraBars.BarManager, Optional ByVal pbEnable As Boolean = True, Optional ByVal lcmnuname As String = "Save", Optional ByVal pbEnableSave As Boolean = False)
        For Each item In pBarManager.Items
            item.Enabled = pbEnable
            item.ItemShortcut = item.ItemShortcut
        Next
        Dim items = From bi As DevExpress.XtraBars.BarItem In pBarManager.Items
                    Where bi.Name = lcmnuname
                    Select bi
        ' Set new settings for the selected items.
        For Each bi As DevExpress.XtraBars.BarItem In items
            bi.Enabled = pbEnableSave
            bi.Hint = bi.Name

        Next
    End Sub

    ''' <summary>
    ''' Adds its own Validate and NewValidate methods on top of the DevExpress ValidationRule.
    ''' ConditionValidationRulech is Shared, so every instance and both methods rewrite the same
    ''' rule object on each call.
    ''' </summary>
    Public Class CustomValidationRule
        Inherits DevExpress.XtraEditors.DXErrorProvider.ValidationRule
        ''' <summary>
        ''' Tooltip control used when the caller passes lcControl as True.
        ''' </summary>
        Private CustomTooltip As New CCMToolTipCtrl
        Private ValidateProvider As New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider()
        Shared ConditionValidationRulech As New ConditionValidationRule

        ''' <summary>
        ''' Splits lcCheckString into single characters, mapping '_' to a carriage return, and tests
        ''' the value against each one with ValidationHelper.Validate under the Contains operator.
        ''' On the first character that matches while the value is non-empty, it shows the rule's
        ''' error text as a tooltip (lcControl True) or as a message box whose title ends with
        ''' loLayoyutControl, then exits with the default False. True means no character matched,
        ''' and an empty lcCheckString returns True. Exceptions go to LogError and also yield False.
        ''' </summary>
        Public Function NewValidate(loControl As System.Windows.Forms.Control, loValueToCheck As Object, lcCheckString As String, loLayoyutControl As String, Optional ByVal lcControl As Boolean = False) As Boolean
            Try
                With ConditionValidationRulech
                    .ConditionOperator = ConditionOperator.Contains
                    .Value1 = lcCheckString
                    .ErrorText = "Please enter a value"
                    .ErrorType = ErrorType.Warning
                End With

                ' A new DXValidationProvider is created on every call and given the shared rule
                ' for loControl; only this local variable holds it.
                Dim validationprovider1 As New DXValidationProvider
                validationprovider1.SetValidationRule(loControl, ConditionValidationRulech)


                Dim lcvalueToCheck As String
                lcvalueToCheck = loValueToCheck

                ' Len(lcCheckString) - 1 gives -1 for an empty string, which VB accepts as an
                ' empty array, so the loop below does not run.
                Dim loCheckstring(Len(lcCheckString) - 1) As String
                Dim isoobj As Boolean
                Dim lcobjstring As String
                ' Each position becomes a one-character string, and an underscore in the check
                ' list is tested as a carriage return.
                For i = 0 To Len(lcCheckString) - 1
                    loCheckstring(i) = lcCheckString.Substring(i, 1)
                    If loCheckstring(i) = "_" Then
                        loCheckstring(i) = vbCr
                    End If
                Next

                ' The value gets the same mapping only when it is exactly '_', so it stays
                ' comparable with the mapped check characters.
                If lcvalueToCheck = "_" Then
                    lcvalueToCheck = vbCr
                End If


                isoobj = False
                lcobjstring = " "

                For Each lcobjstring In loCheckstring


                    If ValidationHelper.Validate(lcvalueToCheck, ConditionValidationRulech.ConditionOperator, lcobjstring, lcvalueToCheck, loCheckstring, False) Then

                        Dim lcvaltocheck As String

                        ' Substring(0) yields the same text; the length test keeps an empty value
                        ' from raising the warning.
                        lcvaltocheck = lcvalueToCheck.Substring(0)
                        If lcvaltocheck.Length > 0 Then
                            If lcControl Then
                                CustomTooltip.ShowToolTip(loControl, ConditionValidationRulech.ErrorText, System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)

                            Else

                                Dim msg = XtraMessageBox.Show(ConditionValidationRulech.ErrorText, "ZENSATRO Message Box-" + loLayoyutControl, System.Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

                            End If
                            isoobj = False
                            Exit Function
                        End If
                    End If
                Next

                Return True

            Catch ex As Exception
                LogError(ex, Me)

            End Try
        End Function

        ''' <summary>
        ''' Same steps as NewValidate, except that loLayoyutControl is optional and defaults to
        ''' empty, which leaves the message-box title ending at its hyphen.
        ''' </summary>
        Public Function Validate(loControl As System.Windows.Forms.Control, loValueToCheck As Object, lcCheckString As String, Optional loLayoyutControl As String = "", Optional ByVal lcControl As Boolean = False) As Boolean
            Try
                With ConditionValidationRulech
                    .ConditionOperator = ConditionOperator.Contains
                    .Value1 = lcCheckString
                    .ErrorText = "Please enter a value"
                    .ErrorType = ErrorType.Warning
                End With

                Dim validationprovider1 As New DXValidationProvider
                ' As in NewValidate, the shared rule is reset and attached to loControl through a
                ' fresh provider on each call.
                validationprovider1.SetValidationRule(loControl, ConditionValidationRulech)


                Dim lcvalueToCheck As String
                lcvalueToCheck = loValueToCheck

                Dim loCheckstring(Len(lcCheckString) - 1) As String
                Dim isoobj As Boolean
                Dim lcobjstring As String
                For i = 0 To Len(lcCheckString) - 1
                    loCheckstring(i) = lcCheckString.Substring(i, 1)
                    If loCheckstring(i) = "_" Then
                        loCheckstring(i) = vbCr
                    End If
                Next

                If lcvalueToCheck = "_" Then
                    lcvalueToCheck = vbCr
                End If


                isoobj = False
                lcobjstring = " "

                For Each lcobjstring In loCheckstring
                    If ValidationHelper.Validate(lcvalueToCheck, ConditionValidationRulech.ConditionOperator, lcobjstring, lcvalueToCheck, loCheckstring, False) Then

                        Dim lcvaltocheck As String

                        lcvaltocheck = lcvalueToCheck.Substring(0)
                        If lcvaltocheck.Length > 0 Then
                            If lcControl Then
                                CustomTooltip.ShowToolTip(loControl, ConditionValidationRulech.ErrorText, System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)

                            Else

                                Dim msg = XtraMessageBox.Show(ConditionValidationRulech.ErrorText, "ZENSATRO Message Box-" + loLayoyutControl, System.Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

                            End If

                            isoobj = False
                            Exit Function
                        End If
                    End If
                Next

                Return True

            Catch ex As Exception
                ' Failures are logged together with this rule instance, and the function returns
                ' its default False.
                LogError(ex, Me)

            End Try
        End Function

    End Class


End Class
