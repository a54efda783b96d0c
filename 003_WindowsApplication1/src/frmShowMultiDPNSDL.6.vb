' Looks up one depository client record by account code and copies its first row into the form's
' own boxes, into the many editors of the UsrNSDLDetails1 panel, and into a few form-level fields
' kept for later use. GetNSDLclientDetails builds the query, rewrites it through the crypto engine
' when the database mode is "2", runs it through ZENSATROSearchDB.RunSQL, and then reads each
' column by a name that DecryptText returns at run time. Text boxes get trimmed strings, date
' editors get a formatted date or an empty text on null, lookups get Text and EditValue, and check
' boxes are set by comparing a column to a DecryptText constant. Because of Option Compare Text,
' every string equality test in this file ignores letter case, including the flag checks and the
' empty-string checks.
Option Compare Text

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports System.Runtime.CompilerServices
Imports CCMService
Imports GarmeLio.ScannerDll
Imports ZENSATRO.ZohoCRM
Imports ZENSATRO.Utility
Imports System.Net.Mail

Partial Public Class frmShowMultiDPNSDL
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the detail panel for the account code lccode. When the query returns Nothing or no
    ''' rows, the method returns without touching any control. Any exception is written to the error
    ''' log instead of being passed to the caller.
    ''' </summary>
    Private Sub GetNSDLclientDetails(ByVal lccode As String)
        Dim i As Integer = 0
        Dim lcCheckNsdlDetailExist As String = ""
        Dim lcNsdlQuery As String = ""
        Dim ds As New LDcommonFunctions
        Dim dt2 As New DataTable
        Dim dt12 As DataTable
        Try
            ' This field is set before the query runs, so it holds the requested code even when no
            ' record is found or the lookup fails.
            lccodefornsdl = lccode
            ' Each single quote in the code is doubled, so AB'1 becomes AB''1 and stays inside the
            ' SQL string literal. The query selects every column, which lets the reads below pick
            ' any column by name.
            lcNsdlQuery = " select a.*  from CMNNSDLDAT a where a.dpidacno='" & Replace(lccode, "'", "''") & "' "
            ' In database mode "2" the query gets an extra condition on a random number and is
            ' then replaced by the output of EncryptSql. RunSQL is also given gcDbMode, so it
            ' receives the mode the query was built for.
            If GlobalVars.gcDbMode = "2" Then
                ' Rnd returns a value at or above 0 and below 1. The value is kept in
                ' GlobalVars.gcRandomNumber and written into the condition as text, so this shared
                ' global holds the number used by the most recent query.
                GlobalVars.gcRandomNumber = Rnd()
                lcNsdlQuery += " and c2crndnumfieldname='" & GlobalVars.gcRandomNumber & "'"
                ' The query is logged at debug level once before EncryptSql and once after it, so
                ' the log holds both the readable form and the rewritten form of the same
                ' statement.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "dd+++ProcessNSDL (encrypt) +++SQU::" + lcNsdlQuery)
                ' "ProcessNSDL" is passed as the second argument, the same tag that both log lines
                ' carry.
                lcNsdlQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcNsdlQuery, "ProcessNSDL")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "dd+++ProcessNSDL (decrypt) +++SQU::" + lcNsdlQuery)
            End If
            ' RunSQL receives the connection, the user name, the first configured schema, an empty
            ' string and the database mode. Its result is either a DataTable or Nothing, and both
            ' cases are handled below.
            dt2 = ZENSATROSearchDB.RunSQL(lcNsdlQuery, GlobalVars.gcConnection, GlobalVars.gcDbUserName, GlobalVars.gcDbSchemas(0), lcCheckNsdlDetailExist, GlobalVars.gcDbMode)
            ' dt12 refers to the same table object as dt2 rather than to a copy, so both names
            ' read the same rows until dt2 is cleared after the fill.
            dt12 = dt2
            If Not dt2 Is Nothing Then
                ' Only the first row is ever read. Any further rows returned for the same code are
                ' ignored.
                If dt12.Rows.Count > 0 Then
                    ' If a read fails partway through, the controls already filled keep the new
                    ' client's data and the rest keep their earlier values, because the matching
                    ' catch only logs and returns.
                    Try

                        ' The box shows the requested code as it was passed in, not a value read
                        ' back from the table.
                        ctxtNsdlBoId.Text = lccode
                        ' One column feeds both the panel's primary name and the form's client
                        ' name box. The next pair works the same way: a single column fills both
                        ' the panel reference number and the form's client code.
                        UsrNSDLDetails1.ctxtnsdlprimaryname.Text = dt12.Rows(0)(DecryptText("VWrwXOwgv6C")).ToString.Trim
                        ctxtClientName.Text = dt12.Rows(0)(DecryptText("VWrwXOwgv6C")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdldprefno.Text = dt12.Rows(0)(DecryptText("uXumYNzc2ICd")).ToString.Trim
                        ctxtclientcode.Text = dt12.Rows(0)(DecryptText("uXumYNzc2ICd")).ToString.Trim
                        ctxtPAN.Text = dt12.Rows(0)(DecryptText("93kPvPUgj")).ToString.Trim

                        ' These PAN and Aadhaar values go into form fields instead of controls.
                        ' Other form code can use them, but this method does not display them.
                        lcNsdlPrimaryPan2 = dt12.Rows(0)(DecryptText("5nJl4t5CPCl")).ToString.Trim
                        lcNsdlPrimaryAadhar1 = dt12.Rows(0)(DecryptText("cA0kyu3Q4B4y")).ToString.Trim

                        ' Each read calls ToString and then Trim. ToString turns DBNull into an
                        ' empty string and Trim drops padding, so a missing value appears as an
                        ' empty box rather than raising an error.
                        UsrNSDLDetails1.ctxtnsdldpid.Text = dt12.Rows(0)(DecryptText("lJBYqk145Gg")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlfatherhusbandname.Text = dt12.Rows(0)(DecryptText("ZK2PIMZGX5h")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlpin.Text = dt12.Rows(0)(DecryptText("IP1SOGwmP9w")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdltelephone.Text = dt12.Rows(0)(DecryptText("THkoAkeJG5M")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlmobile.Text = dt12.Rows(0)(DecryptText("JJwq9zU7FD7")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlemail.Text = dt12.Rows(0)(DecryptText("TfsLTEnAI")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlfax.Text = dt12.Rows(0)(DecryptText("dHBHiQfTrvR")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshortname.Text = dt12.Rows(0)(DecryptText("nnnWiYkGItt")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdladdress1.Text = dt12.Rows(0)(DecryptText("LZ5JoURb")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdladdress2.Text = dt12.Rows(0)(DecryptText("MXg9Z50DsV")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdladdress3.Text = dt12.Rows(0)(DecryptText("Uv4jHGPE")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlcity.Text = dt12.Rows(0)(DecryptText("gYrm8SURj7O")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlchangereason.Text = dt12.Rows(0)(DecryptText("uX9uxd4C1lA")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbpid.Text = dt12.Rows(0)(DecryptText("D1Z90vp2eTFi")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlmapinid.Text = dt12.Rows(0)(DecryptText("D1Z9oVwm7UlnF")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshnoofauthsign.Text = dt12.Rows(0)(DecryptText("D1Z9oVwm7HF0yC")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbankaddress2.Text = dt12.Rows(0)(DecryptText("D1Z90PPp4UtTLC")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbankaddress3.Text = dt12.Rows(0)(DecryptText("D1Z90PPp0TRBaC")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbankcity.Text = dt12.Rows(0)(DecryptText("D1Z9pzCbGWE6D")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbankpin.Text = dt12.Rows(0)(DecryptText("D1Z82S9ixcH")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshname.Text = dt12.Rows(0)(DecryptText("D1ZkjNOZrLh")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlifsccode.Text = dt12.Rows(0)(DecryptText("D1ZGezEDOBj")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshmapin.Text = dt12.Rows(0)(DecryptText("D1Z9oVwmP9w")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshmobile.Text = dt12.Rows(0)(DecryptText("D1ZkYrX")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshfatherhusband.Text = dt12.Rows(0)(DecryptText("D1Z1VgYI9ZKyD")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshpan.Text = dt12.Rows(0)(DecryptText("D1ZVypQtln")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshnoofauthsign.Text = dt12.Rows(0)(DecryptText("D1ZpCMES8")).ToString.Trim

                        ' The secondary PAN is stored in a form field like the primary one and is
                        ' not shown here.
                        lcNsdlSecondaryPan2 = dt12.Rows(0)(DecryptText("D1mJ2dBKtsK¾½¶")).ToString.Trim

                        UsrNSDLDetails1.ctxtnsdlthname.Text = dt12.Rows(0)(DecryptText("D1rr7oQQP2")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshemail.Text = dt12.Rows(0)(DecryptText("D1ZGQ9bTea3ø")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthemail.Text = dt12.Rows(0)(DecryptText("D1mIvZ7ux1F")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthmobile.Text = dt12.Rows(0)(DecryptText("D1ZkYs7")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthfatherhusband.Text = dt12.Rows(0)(DecryptText("D1Z9VgYI9ZKyD")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthpan.Text = dt12.Rows(0)(DecryptText("D1Z0xRpuQjXw")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlnomineename.Text = dt12.Rows(0)(DecryptText("D1Z9nOYDm0jh")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlnomineeaddress1.Text = dt12.Rows(0)(DecryptText("D1Z9nOYym0Y=")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlnomineeaddress2.Text = dt12.Rows(0)(DecryptText("D1Z9nOYyX")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlnomineeaddress3.Text = dt12.Rows(0)(DecryptText("D1Z9nOYy29")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlnomineecity.Text = dt12.Rows(0)(DecryptText("D1Z9nOYb1FEFD")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlnomineepin.Text = dt12.Rows(0)(DecryptText("D1Z9nOYHU7")).ToString.Trim
                        ' A DBNull date clears the editor through Text. Otherwise the value is
                        ' formatted with a pattern obtained from DecryptText, and the resulting
                        ' string is assigned to DateTime, which depends on VB's implicit
                        ' string-to-date conversion under the current culture.
                        If IsDBNull(dt12.Rows(0)(DecryptText("D1vJlTC7JHn"))) Then
                            UsrNSDLDetails1.ddpnsdlnomineeDOB.Text = ""
                        Else
                            UsrNSDLDetails1.ddpnsdlnomineeDOB.DateTime = Format(dt12.Rows(0)(DecryptText("D1vJlTC7JHn")), DecryptText("7hBcyfdTyF")).ToString
                        End If
                        ' lcparentnodeoption records whether a nominee name is present. An empty
                        ' or blank name selects the first DecryptText constant and any other name
                        ' selects the second. The same two constants are compared against columns
                        ' further down.
                        If UsrNSDLDetails1.ctxtnsdlnomineename.Text.Trim = "" Then
                            lcparentnodeoption = DecryptText("7hBcyptnX")
                        Else
                            lcparentnodeoption = DecryptText("7hBcyptnY")
                        End If
                        ' When this column equals the constant, the minor box is ticked and the
                        ' guardian editors are read from one set of columns. Otherwise the box is
                        ' cleared and the same editors are read from a different set. Either way,
                        ' every guardian box is filled.
                        If dt12.Rows(0)(DecryptText("D1vJg9NnJUI")).ToString = DecryptText("7hBcyptnX") Then

                            UsrNSDLDetails1.chknsdlnomineeminor.CheckState = CheckState.Checked
                            UsrNSDLDetails1.ctxtnsdlnmguardianname.Text = dt12.Rows(0)(DecryptText("D1ZqyJLOw7d9bèðïþñóûñ")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text = dt12.Rows(0)(DecryptText("D1Z9NmYv6dvYèðïþñóûñ")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text = dt12.Rows(0)(DecryptText("D1Z9NmYvÄ")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text = dt12.Rows(0)(DecryptText("D1Z9NmYvÌ")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text = dt12.Rows(0)(DecryptText("D1Z9NmYÜàÙè")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text = dt12.Rows(0)(DecryptText("D1Z9NmYÜÆèà")).ToString.Trim
                        Else

                            UsrNSDLDetails1.chknsdlnomineeminor.CheckState = CheckState.Unchecked
                            UsrNSDLDetails1.ctxtnsdlnmguardianname.Text = dt12.Rows(0)(DecryptText("D1Z9nARrXJI")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text = dt12.Rows(0)(DecryptText("D1Z9nmZCqY9")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text = dt12.Rows(0)(DecryptText("D1Z9nmZ")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text = dt12.Rows(0)(DecryptText("D1Z9nmZi90")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text = dt12.Rows(0)(DecryptText("D1Z9nmZb1FEFD")).ToString.Trim
                            UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text = dt12.Rows(0)(DecryptText("D1Z9nmZHU7")).ToString.Trim
                        End If
                        ' lcNsdlExtraDetail is kept as form state and is not shown in any control.
                        lcNsdlExtraDetail = dt12.Rows(0)(DecryptText("D1mHgJuwghBnmAËÐÌãáã")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlforeignaddress1.Text = dt12.Rows(0)(DecryptText("D1iIzK9Q4Jtv")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlforeignaddress2.Text = dt12.Rows(0)(DecryptText("D1iIzK9Q4KN")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlforeignaddress3.Text = dt12.Rows(0)(DecryptText("D1iIzK9Q4KO")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlforeigncity.Text = dt12.Rows(0)(DecryptText("D1iIzK9Q9Id")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlforeignpin.Text = dt12.Rows(0)(DecryptText("D1iIzK9QP9w")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlforeignfax.Text = dt12.Rows(0)(DecryptText("D1iIzK9QrX")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlforeignphone.Text = dt12.Rows(0)(DecryptText("D1iIzK9QsV7")).ToString.Trim
                        ' The group code and the later status and registration numbers are plain
                        ' trimmed text. A value of any length is accepted here without validation.
                        UsrNSDLDetails1.ctxtnsdlgroupcode.Text = dt12.Rows(0)(DecryptText("D1ZqmFzgrtax")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlotherdetstatus.Text = dt12.Rows(0)(DecryptText("D1ZlwV7AC0AIÃÓÂÚãí")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlrbirefno.Text = dt12.Rows(0)(DecryptText("D1ZBsBVcGcHxJ¸¥£À")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthnoofauthsign.Text = dt12.Rows(0)(DecryptText("D1YTouukw¯¨¤ÅÅ")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthemail.Text = dt12.Rows(0)(DecryptText("D1mIvZ7uxÀÍÎèïËÏ")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlitdeductionstatus.Text = dt12.Rows(0)(DecryptText("D1YT1Sy7x4tU¯¨¤þ«¯»¯Ê")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlsebiregno.Text = dt12.Rows(0)(DecryptText("D1YS7RLof1FZ1¬¥­­µ„Úà¿ü")).ToString.Trim
                        ' The advance amount and interest rate editors receive the raw string
                        ' without Trim, so padding or an empty string from DBNull reaches the
                        ' numeric editors unchanged.
                        UsrNSDLDetails1.ntxtnsdladvanceamt.Text = dt12.Rows(0)(DecryptText("D1YW0vR7kTHvvÂÀÊ×¾")).ToString
                        UsrNSDLDetails1.ntxtnsdlinterestrate.Text = dt12.Rows(0)(DecryptText("D1YYNYUX8I2ÀÊÉ×®")).ToString
                        UsrNSDLDetails1.ctxtnsdlboid.Text = dt12.Rows(0)(DecryptText("D1YMoHovW7tZ")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbranch.Text = dt12.Rows(0)(DecryptText("D1qtEQxzi7naf")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlfamily.Text = dt12.Rows(0)(DecryptText("D1qy8SVC4tU")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshaddr1.Text = dt12.Rows(0)(DecryptText("uXuoi9QEY0BeLá×ãà")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshaddr2.Text = dt12.Rows(0)(DecryptText("uXuoi9QEY0BeDá×ãà")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshaddr3.Text = dt12.Rows(0)(DecryptText("uXuoi9QEY0BeÁá×ãà")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshcity.Text = dt12.Rows(0)(DecryptText("uXuoi9QEY0BzÓÏØÇ")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlshpin.Text = dt12.Rows(0)(DecryptText("JJwq9zO²³")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthaddr1.Text = dt12.Rows(0)(DecryptText("uXuoFpMÐÅþÔåøéÏî")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthaddr2.Text = dt12.Rows(0)(DecryptText("uXuoFpMÐÅþÔÂåøéÏî")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthaddr3.Text = dt12.Rows(0)(DecryptText("uXuoFpMÐÅþÔÃåøéÏî")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthcity.Text = dt12.Rows(0)(DecryptText("uXuoFpMÐÇÇÓæïÏ")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlthpin.Text = dt12.Rows(0)(DecryptText("uXuoFpMÐÉë")).ToString.Trim
                        ' Lookup editors are given both Text and EditValue, with EditValue
                        ' assigned through a BaseEdit cast. For some lookups both values come from
                        ' one column; for others, such as bank account type and category, they
                        ' come from two different columns.
                        UsrNSDLDetails1.lensdlbankactype.Text = dt12.Rows(0)(DecryptText("fccvARGvv")).ToString.Trim()

                        CType(UsrNSDLDetails1.lensdlbankactype, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("nFdpFa7Ww4Ueoz")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdlbillingfrequency, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXukEYdPnLiAmËãÐËË")).ToString.Trim
                        UsrNSDLDetails1.lensdlbillingfrequency.Text = dt12.Rows(0)(DecryptText("uXukEYdPnLiA")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdlcategory, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXuzDYIBkGtXèã×Ìùó÷")).ToString.Trim

                        ' The category lookup gets EditValue first and Text second, in reverse of
                        ' the bank account type above. The subtype editor below follows the
                        ' Text-then-EditValue order.
                        UsrNSDLDetails1.lensdlcategory.Text = dt12.Rows(0)(DecryptText("uX1TQBBsmTHvvÚÚÎ")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdlcategorytype, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXuzDYIBkGtXGâÔâ")).ToString.Trim
                        UsrNSDLDetails1.lensdlcategorytype.Text = dt12.Rows(0)(DecryptText("uXuzDYIBk7UzÂ")).ToString.Trim
                        UsrNSDLDetails1.lensdlcategorysubtype.Text = dt12.Rows(0)(DecryptText("uX1TQBBsmTHvvGáÙ×â")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdlcategorysubtype, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXuzDYIBkIt7")).ToString.Trim
                        ' The financial transfer lookup and the omit and speed-e lookups that
                        ' follow read the same column for both Text and EditValue.
                        CType(UsrNSDLDetails1.lensdlfintranftold, BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXu25Iv8DRfIoàãõ×åéÏ")).ToString.Trim
                        UsrNSDLDetails1.lensdlfintranftold.Text = dt12.Rows(0)(DecryptText("uXu25Iv8DRfIoàãõ×åéÏ")).ToString.Trim
                        UsrNSDLDetails1.lensdloccupation.Text = dt12.Rows(0)(DecryptText("uXu5TjcH120S")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdloccupation, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXu5TjcH120ÀàèÙæ×á")).ToString.Trim()
                        UsrNSDLDetails1.lensdlomitbill.Text = dt12.Rows(0)(DecryptText("uXuEZQ9gº±")).ToString.Trim

                        CType(UsrNSDLDetails1.lensdlomitbill, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXuEZQ9gº±")).ToString.Trim
                        UsrNSDLDetails1.lensdlomitholdstmt.Text = dt12.Rows(0)(DecryptText("uXuBVIZlxÇÍÎÐÅÂÖ")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdlomitholdstmt, DevExpress.XtraEditors.BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXuBVIZlxÇÍÎÐÅÂÖ")).ToString.Trim
                        UsrNSDLDetails1.lensdlomittranstmt.Text = dt12.Rows(0)(DecryptText("uXu2TlAqt8gߨªÂÛìò")).ToString.Trim

                        CType(UsrNSDLDetails1.lensdlomittranstmt, BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXu2TlAqt8gߨªÂÛìò")).ToString.Trim
                        UsrNSDLDetails1.lensdlspeedesmartcarduser.Text = dt12.Rows(0)(DecryptText("uXuW4hcpvOðÆÀÞÛÓ")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdlspeedesmartcarduser, BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXuW4hcpvOðÆÀÞÛÓ")).ToString.Trim

                        UsrNSDLDetails1.lensdlspeedeuserpsw.Text = dt12.Rows(0)(DecryptText("uXun1wccSm2yìä¤§¨¡")).ToString.Trim
                        CType(UsrNSDLDetails1.lensdlspeedeuserpsw, BaseEdit).EditValue = dt12.Rows(0)(DecryptText("uXun1wccSm2yìä¤§¨¡")).ToString.Trim

                        ' This pair reads through dt2, which still refers to the same table as
                        ' dt12 at this point. The pair must stay above the line that sets dt2 to
                        ' Nothing, or the read would fail with a null reference.
                        UsrNSDLDetails1.LeNSDLBONameChangeRea.Text = dt2.Rows(0)(DecryptText("D1ZkyZiuP1Jx")).ToString.Trim
                        CType(UsrNSDLDetails1.LeNSDLBONameChangeRea, BaseEdit).EditValue = dt2.Rows(0)(DecryptText("IbC8GKsr1Sc")).ToString.Trim

                        ' The second- and third-holder name-change lookups take Text and EditValue
                        ' from one column each.
                        UsrNSDLDetails1.LeNSDLShNameChRea.Text = dt12.Rows(0)(DecryptText("GVx8ob:FRN¯¨¤±£Ã")).ToString.Trim
                        CType(UsrNSDLDetails1.LeNSDLShNameChRea, BaseEdit).EditValue = dt12.Rows(0)(DecryptText("GVx8ob:FRN¯¨¤±£Ã")).ToString.Trim
                        UsrNSDLDetails1.LeNSDLThNameChRea.Text = dt12.Rows(0)(DecryptText("GVx8Ú>=AWñ¯¬®ÅÉ£")).ToString.Trim
                        CType(UsrNSDLDetails1.LeNSDLThNameChRea, BaseEdit).EditValue = dt12.Rows(0)(DecryptText("GVx8Ú>=AWñ¯¬®ÅÉ£")).ToString.Trim
                        ' Only EditValue is assigned for this lookup; its Text is left to the
                        ' editor itself.
                        CType(UsrNSDLDetails1.LeNSDLModifyCloReas, BaseEdit).EditValue = dt12.Rows(0)(DecryptText("FG|DfiujUx¿¦¸¸¨ðÊÇÅÝúåê")).ToString.Trim
                        ' The foreign preference editor gets one of two fixed DecryptText values
                        ' rather than the column itself. A match with the second constant picks
                        ' the first fixed value, and anything else, including an empty column,
                        ' picks the other. EditValue and Text are set to the same value.
                        If dt12.Rows(0)(DecryptText("GRF7YBbESos")).ToString.Trim = DecryptText("7hBcyptnY") Then

                            CType(UsrNSDLDetails1.lensdlforeignpreference, BaseEdit).EditValue = DecryptText("1qÖýä2ì¨×")
                            UsrNSDLDetails1.lensdlforeignpreference.Text = DecryptText("1qÖýä2ì¨×")

                        Else

                            CType(UsrNSDLDetails1.lensdlforeignpreference, BaseEdit).EditValue = DecryptText("gÉý-ûèù÷")
                            UsrNSDLDetails1.lensdlforeignpreference.Text = DecryptText("gÉý-ûèù÷")
                        End If
                        ' The opening and closing dates go to Text as formatted strings rather
                        ' than to DateTime, and a DBNull column leaves the text empty.
                        If IsDBNull(dt12.Rows(0)(DecryptText("IZmVv6DGq2M"))) Then
                            UsrNSDLDetails1.ddpnsdlacopeningdt.Text = ""
                        Else
                            UsrNSDLDetails1.ddpnsdlacopeningdt.Text = Format(dt12.Rows(0)(DecryptText("IZmVv6DGq2M")), DecryptText("7hBcyfdTyF")).ToString
                        End If
                        If IsDBNull(dt12.Rows(0)(DecryptText("WG|D8mxP9G0"))) Then
                            UsrNSDLDetails1.ddpnsdlacclosingdt.Text = ""
                        Else
                            UsrNSDLDetails1.ddpnsdlacclosingdt.Text = Format(dt12.Rows(0)(DecryptText("WG|D8mxP9G0")), DecryptText("7hBcyfdTyF")).ToString
                        End If

                        ' DBNull.ToString gives an empty string, so a null value takes the first
                        ' branch and clears ddpGenDOB. Any non-blank value reaches the assignment,
                        ' where IIf evaluates both arguments and passes on the column value.
                        If dt12.Rows(0)(DecryptText("GRp1ìÌÑ½¿¨xd÷ìÐĸÊ×ÙÏòÙ×Â")).ToString.Trim = "" Then
                            ddpGenDOB.Text = ""
                        Else
                            ddpGenDOB.DateTime = (IIf(IsDBNull(dt12.Rows(0)(DecryptText("GRp1ìÌÑ½¿¨xd÷ìÐĸÊ×ÙÏòÙ×Â"))), DecryptText("8oND7QBKI"), dt12.Rows(0)(DecryptText("GRp1ìÌÑ½¿¨xd÷ìÐĸÊ×ÙÏòÙ×Â"))))
                        End If
                        ' The guardian, RBI approval and holder birth dates follow the same rule:
                        ' DBNull clears the text, and any other value is formatted and converted
                        ' back into DateTime.
                        If IsDBNull(dt12.Rows(0)(DecryptText("D1vJlTC7JI4"))) Then
                            UsrNSDLDetails1.ddpnsdlnmguardianDOB.Text = ""
                        Else
                            UsrNSDLDetails1.ddpnsdlnmguardianDOB.DateTime = Format(dt12.Rows(0)(DecryptText("D1vJlTC7JI4")), DecryptText("7hBcyfdTyF")).ToString
                        End If
                        If IsDBNull(dt12.Rows(0)(DecryptText("D1mIjzmYsKZ3"))) Then
                            UsrNSDLDetails1.ddpnsdlrbiapprdt.Text = ""
                        Else
                            UsrNSDLDetails1.ddpnsdlrbiapprdt.DateTime = Format(dt12.Rows(0)(DecryptText("D1mIjzmYsKZ3")), DecryptText("7hBcyfdTyF")).ToString
                        End If
                        If IsDBNull(dt12.Rows(0)(DecryptText("GVxpdSNHm2I"))) Then
                            UsrNSDLDetails1.ddpnsdlshdob.Text = ""
                        Else
                            UsrNSDLDetails1.ddpnsdlshdob.DateTime = Format(dt12.Rows(0)(DecryptText("GVxpdSNHm2I")), DecryptText("7hBcyfdTyF")).ToString
                        End If
                        If IsDBNull(dt12.Rows(0)(DecryptText("GVx8sVfko"))) Then
                            UsrNSDLDetails1.ddpnsdlthdob.Text = ""
                        Else
                            UsrNSDLDetails1.ddpnsdlthdob.DateTime = Format(dt12.Rows(0)(DecryptText("GVx8sVfko")), DecryptText("7hBcyfdTyF")).ToString
                        End If
                        ' Each flag box is Checked only when its column equals the first constant,
                        ' ignoring case. Any other value, including DBNull (which ToString turns
                        ' into ""), leaves the box Unchecked, so every box is set explicitly
                        ' whatever it showed before.
                        If dt12.Rows(0)(DecryptText("GVxpdSNHm2IEaÍÏÏ×")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlshsmsflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlshsmsflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("GVx8sDJbU5IEaÍÏÏ×")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlthsmsflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlthsmsflag.CheckState = CheckState.Unchecked
                        End If
                        ' The power of attorney, instruction, SMS, authorisation, commodity and
                        ' holder authorisation boxes below use the same comparison, each against
                        ' its own column.
                        If dt12.Rows(0)(DecryptText("D1Z9Orpex6")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlpoaflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlpoaflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("430skRF5Odo")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlinstructionflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlinstructionflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("uNDcNo6Piqs")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlsmsflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlsmsflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("N3d3dfvbueH1òöé")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlauthoflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlauthoflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("IdheQd")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlcommodityflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlcommodityflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("NLH6KWDnJVT")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chkNsdlshAuthoflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chkNsdlshAuthoflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("uXukds3oqJd")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chkNsdlthAuthoflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chkNsdlthAuthoflag.CheckState = CheckState.Unchecked
                        End If
                        If dt12.Rows(0)(DecryptText("xTNegMCddhH")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlbsdaflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlbsdaflag.CheckState = CheckState.Unchecked
                        End If
                        ' This is the last flag set through If and Else. The flags after the
                        ' alternate email use IIf, which has the same effect.
                        If dt12.Rows(0)(DecryptText("HzeBfj")).ToString = DecryptText("7hBcyptnX") Then
                            UsrNSDLDetails1.chknsdlregssflag.CheckState = CheckState.Checked
                        Else
                            UsrNSDLDetails1.chknsdlregssflag.CheckState = CheckState.Unchecked
                        End If
                        ' The alternate email id is read between the two groups of flags and is
                        ' trimmed like the other text fields.
                        UsrNSDLDetails1.ctxtnsdlaltemailid.Text = dt12.Rows(0)(DecryptText("UPiSVgNvZFokHYARQgV¢ÇÆÀ¿È")).ToString.Trim
                        ' IIf yields 1 or 0, and these convert implicitly to CheckState.Checked
                        ' and CheckState.Unchecked. For example, a column equal to the constant
                        ' gives 1 and ticks chknsdlautopledge, while a DBNull column becomes ""
                        ' and gives 0.
                        UsrNSDLDetails1.chknsdlautopledge.CheckState = IIf(dt12.Rows(0)(DecryptText("CsjsycMUgQk")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlEstatement.CheckState = IIf(dt12.Rows(0)(DecryptText("HcgvVgoiYv1k")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlrecannlreport.CheckState = IIf(dt12.Rows(0)(DecryptText("D1Z9lZoYvkGkTrX")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlemailfamflag.CheckState = IIf(dt12.Rows(0)(DecryptText("5ZGVHiynHIrkHTåãÎØÐÃ¯")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chkNSDLMobFamFlag.CheckState = IIf(dt12.Rows(0)(DecryptText("4WGVYbervi3kHyCï¸ÁÚÌÂÇÅèæã")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlsaral.CheckState = IIf(dt12.Rows(0)(DecryptText("GH4qyFsZAei")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.Chknsdlproofaddsub.CheckState = IIf(dt12.Rows(0)(DecryptText("DE3T8:vbOS7")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlposconf.CheckState = IIf(dt12.Rows(0)(DecryptText("o5LpCn")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlshreceiveannualrpt.CheckState = IIf(dt12.Rows(0)(DecryptText("WMzuJOzllvYt8UåÚÂÏÄÐÍ")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.Chknsdlthreceiveannualrpt.CheckState = IIf(dt12.Rows(0)(DecryptText("WMzuJOzOuz:VçÚÂÏÄÐÍ")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlshemailfamflag.CheckState = IIf(dt12.Rows(0)(DecryptText("NIhgSy5f6RRFseÇÇÒÓÝËÛÜã¾¬")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlshmobilefamflag.CheckState = IIf(dt12.Rows(0)(DecryptText("NIhgG3iweRJeseÇÇÒÓÝËÛÜã¾¬")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlthemailfamflag.CheckState = IIf(dt12.Rows(0)(DecryptText("NDJbjC3khjpqseÇÇÒÓÝËÛÜã¾¬")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        UsrNSDLDetails1.chknsdlthmobilefamflag.CheckState = IIf(dt12.Rows(0)(DecryptText("NDJbjyVpwV3qseÇÇÒÓÝËÛÜã¾¬")).ToString = DecryptText("7hBcyptnX"), 1, 0)
                        ' The bank account number, bank name, first bank address line and MICR
                        ' code are filled last. The other bank address lines, city and pin were
                        ' filled earlier from their own columns.
                        UsrNSDLDetails1.ctxtnsdlbankacnumber.Text = dt12.Rows(0)(DecryptText("D1Z9nyBsUn2Ó×þññø")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbankname.Text = dt12.Rows(0)(DecryptText("wH1TIt")).ToString.Trim
                        UsrNSDLDetails1.ctxtnsdlbankaddress1.Text = dt12.Rows(0)(DecryptText("yc5FWh1rEpGwgRÓÖþ")).ToString.Trim

                        UsrNSDLDetails1.ctxtnsdlbankmicr.Text = dt12.Rows(0)(DecryptText("wH1i9v")).ToString.Trim

                        ' Setting dt2 to Nothing clears only this local reference. dt12 still
                        ' points at the table until the assignment after the row check.
                        dt2 = Nothing

                    Catch ex As Exception
                        ' The error is logged without extra context and the method returns at
                        ' once, so the outer handler never sees exceptions raised during the fill.
                        GlobalVars.WriteErrorLog(ex, Nothing)
                        Exit Sub
                    End Try
                Else
                    ' With zero rows the method returns quietly. Nothing is logged, and every
                    ' control keeps whatever it held before the call.
                    Exit Sub
                End If
            Else
            End If
            ' Execution reaches this line after a completed fill, or when RunSQL returned Nothing.
            dt12 = Nothing
        Catch ex As Exception
            ' Failures while building, encrypting or running the query are caught here and logged.
            ' The method then ends normally, so the caller cannot tell a failure from an empty
            ' result.
            GlobalVars.WriteErrorLog(ex, Nothing)
        End Try
    End Sub


End Class
