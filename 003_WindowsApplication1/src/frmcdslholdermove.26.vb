' Validates an entered date of birth and, depending on an option code, sets nominee minor flags,
' guardian fields or grid cells on loUsrCDSLDetails to match. ValidDOB builds a condition string
' from the date, encrypts it when the database is Oracle, and passes it to GetErrorTable. The
' first row of the returned table supplies a GROUP.SBCHANGEDATE comparison date plus DOB and FLAG
' values. Generic date checks set the result first, then the lcOption branch may show a message,
' set the result to False, or toggle controls. Option Compare Text makes every string comparison
' here case-insensitive, so "oracle" or "mnm_nominee_dob1" match too.
Option Compare Text

Imports CCMService
Imports CCMService.Common
Imports clientlevel.GenericFunctions
Imports DevExpress.Docs
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSpellChecker.Forms
Imports TORVEDOR.TORVEDOR
Imports LdSchil

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True or False for the given date, but only when GetErrorTable yields at least one
    ''' row; a Nothing or empty table skips every check and the function returns its default, False.
    ''' Neither ByRef argument is reassigned here, so callers see their values unchanged.
    ''' </summary>
    Function ValidDOB(ByRef lcDateofBirth As Date, ByRef lcOption As String) As Boolean
        Dim lcDesc As String = ""
        Dim lcWhere As String = ""
        Dim lcMessage As String = ""
        Dim lodtTable As DataTable
        Dim TotalInvestmentAmt As Double
        Try

            lcDesc = ""
            ' The condition embeds the date through implicit Date-to-String conversion, so its
            ' text follows the current culture's date format.
            lcDesc = lcDesc & "FLAG>=" & lcDateofBirth & " AND GROUP.SBCHANGEDATE<"
            ' Only for Oracle is a random suffix from Rnd appended after a quote and the text
            ' encrypted. For other databases the plain condition goes straight to GetErrorTable.
            If Key.Db = "ORACLE" Then
                ' Rnd1 is not declared in this method, so each Oracle call overwrites whatever
                ' value it already held.
                Rnd1 = CStr(Rnd())
                lcDesc = lcDesc & "'" & Rnd1

                ' The condition is logged twice under SQLENCRYPTDOB, once as plain text and once
                ' encrypted, so the two log lines can be matched up.
                Logger.WriteLog(Common.LogCategory.SQLENCRYPTDOB, "SQL : " & lcDesc)
                lcDesc = CommonCryptoEngine.EncryptSql(lcDesc, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(Common.LogCategory.SQLENCRYPTDOB, "Encrypted SQL : " & lcDesc)
            End If
            ' lcMessage is passed in with the connection details, and lodtTable is replaced by
            ' whatever table comes back.
            lodtTable = GetErrorTable(lcDesc, Key.DbServer, Key.DbUsr, Key.DbConnection(0), lcMessage, Key.Db)
            If Not lodtTable Is Nothing Then
                If lodtTable.Rows.Count > 0 Then
                    ' A date of birth later than the row's GROUP.SBCHANGEDATE value stops
                    ' validation at once with an error box and a False result. None of the option
                    ' branches below run in that case.
                    If lcDateofBirth > CDate(lodtTable.Rows(0).Item("GROUP.SBCHANGEDATE")) Then
                        Dim reg = DevExpress.XtraEditors.XtraMessageBox.Show("Account Opening Date Must be less than Date of Birth", "Error")
                        ValidDOB = False
                        Exit Function
                    End If
                    ' The comparison uses the dd/MMM/yyyy form, so a date that formats as
                    ' "01/Jan/1988" skips the day-count test and is accepted as True.
                    If Format(lcDateofBirth, "dd/MMM/yyyy") <> "01/Jan/1988" Then
                        If 0 < Month(lcDateofBirth) > 12 Then
                            ValidDOB = False
                            Exit Function
                        End If
                        ValidDOB = True
                        If 1900 < Year(lcDateofBirth) > Key.SysDate.Substring(0, 4) Then
                            ValidDOB = False
                            Exit Function
                        End If
                        ' DateDiff with "d" counts whole days from the date of birth to now. For
                        ' example, a birth date of yesterday gives 1 and the result is True, while
                        ' today or any later date gives 0 or less and the result is False.
                        TotalInvestmentAmt = DateDiff("d", lcDateofBirth, Now)
                        If TotalInvestmentAmt <= 0 Then
                            ValidDOB = False
                        Else
                            ValidDOB = True
                        End If
                    Else
                        ValidDOB = True
                    End If

                    ' The branches below leave the result from the checks above unchanged. Only
                    ' the PAN/DOB and LDM branches can lower it to False.
                    If lcOption = "MNM_NOMINEE_DOB1" Then
                        ' A DOB value later than GROUP.SBCHANGEDATE marks the first nominee as a
                        ' minor and opens the guardian section. Otherwise the minor flag is
                        ' cleared and the section is locked.
                        If CDate(lodtTable.Rows(0).Item("DOB")) > CDate(lodtTable.Rows(0).Item("GROUP.SBCHANGEDATE")) Then
                            'if CHILD DATE OF BIRTH IS GREATER THAN THE CURRENT SYSTEM DATE
                            'DONT CHECK ANYTHING and make the mandaory fields
                            loUsrCDSLDetails.chkcdslnomineeminorflag.CheckState = CheckState.Checked
                            ' The minor checkbox is disabled in both outcomes, so its state can be
                            ' changed only through this derivation.
                            loUsrCDSLDetails.chkcdslnomineeminorflag.Enabled = False
                            loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = True

                            ' Items are walked late-bound as Object. EmptySpaceItem entries are
                            ' skipped because they host no control whose Enabled or Text could be
                            ' set.
                            For Each loItem As Object In loUsrCDSLDetails.grpcdslnomineeguardian.Items
                                If Not TypeOf (loItem) Is EmptySpaceItem Then
                                    loItem.Control.Enabled = True
                                End If
                            Next loItem

                            ' Each guardian name and address field, plus the country lookup, is
                            ' flagged through Setmandatory so it must be filled once the nominee
                            ' counts as a minor.
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardianfirstname)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardianlastname)  'Partial - SOT-416

                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardianaddress1)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardianaddress2)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardianaddress3)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardiancity)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardianpin)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdslnmguardianstate)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.lecdslnmguardiancountry)  'Partial - SOT-416
                        Else
                            ' In the non-minor branch every guardian control is disabled and its
                            ' Text emptied, so stale guardian data does not remain after the DOB
                            ' changes.
                            loUsrCDSLDetails.chkcdslnomineeminorflag.CheckState = CheckState.Unchecked
                            loUsrCDSLDetails.chkcdslnomineeminorflag.Enabled = False
                            loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = False
                            For Each loItem As Object In loUsrCDSLDetails.grpcdslnomineeguardian.Items
                                If Not TypeOf (loItem) Is EmptySpaceItem Then
                                    loItem.Control.Enabled = False
                                    loItem.Control.Text = ""

                                End If
                            Next loItem

                        End If

                    ElseIf lcOption = "MNM_NOMINEE2_DOB1" Then
                        ' The same minor and guardian handling is repeated for the second
                        ' nominee's checkbox, group and fields.
                        If CDate(lodtTable.Rows(0).Item("DOB")) > CDate(lodtTable.Rows(0).Item("GROUP.SBCHANGEDATE")) Then
                            'if CHILD DATE OF BIRTH IS GREATER THAN THE CURRENT SYSTEM DATE
                            'DONT CHECK ANYTHING and make the mandaory fields
                            loUsrCDSLDetails.chkcdsl2ndnomminor.CheckState = CheckState.Checked
                            loUsrCDSLDetails.chkcdsl2ndnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = True
                            For Each loItem As Object In loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Items
                                If Not TypeOf (loItem) Is EmptySpaceItem Then
                                    loItem.Control.Enabled = True

                                End If
                            Next loItem
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname)  'Partial - SOT-416

                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress1)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress2)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress3)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguarcity)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguarpin)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl2ndnmguardianstate)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.lecdsl2ndnmguarcountry)  'Partial - SOT-416

                        Else
                            loUsrCDSLDetails.chkcdsl2ndnomminor.CheckState = CheckState.Unchecked
                            loUsrCDSLDetails.chkcdsl2ndnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = False
                            For Each loItem As Object In loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Items
                                If Not TypeOf (loItem) Is EmptySpaceItem Then
                                    loItem.Control.Enabled = False
                                    loItem.Control.Text = ""

                                End If
                            Next loItem

                        End If

                    ElseIf lcOption = "MNM_NOMINEE3_DOB1" Then
                        ' The same handling is repeated for the third nominee.
                        If CDate(lodtTable.Rows(0).Item("DOB")) > CDate(lodtTable.Rows(0).Item("GROUP.SBCHANGEDATE")) Then
                            'if CHILD DATE OF BIRTH IS GREATER THAN THE CURRENT SYSTEM DATE
                            'DONT CHECK ANYTHING and make the mandaory fields
                            loUsrCDSLDetails.chkcdsl3rdnomminor.CheckState = CheckState.Checked
                            loUsrCDSLDetails.chkcdsl3rdnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = True
                            For Each loItem As Object In loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Items
                                If Not TypeOf (loItem) Is EmptySpaceItem Then
                                    loItem.Control.Enabled = True

                                End If

                            Next loItem
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname)  'Partial - SOT-416

                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress1)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress2)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress3)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguarcity)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguarpin)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.ctxtcdsl3rdnmguardianstate)  'Partial - SOT-416
                            Setmandatory("MANDATORY", loUsrCDSLDetails.lecdsl3rdnmguarcountry)  'Partial - SOT-416

                        Else
                            loUsrCDSLDetails.chkcdsl3rdnomminor.CheckState = CheckState.Unchecked
                            loUsrCDSLDetails.chkcdsl3rdnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = False
                            For Each loItem As Object In loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Items
                                If Not TypeOf (loItem) Is EmptySpaceItem Then
                                    loItem.Control.Enabled = False
                                    loItem.Control.Text = ""

                                End If
                            Next loItem

                        End If
                    ElseIf lcOption = "MNM_NOMINEE_OPBAL" Or lcOption = "MNM_CHILD_OPBAL1" Or lcOption = "FHM_MEMBER_OPBAL" Then
                        'Validation Opening Balance CR-I7677
                        lcDesc = ""
                        ' The condition is rebuilt with a strict ">" instead of ">=" and sent
                        ' through the same Oracle encryption path before the query is run again.
                        lcDesc = "FLAG>" & lcDateofBirth & " AND GROUP.SBCHANGEDATE<"
                        If Key.Db = "ORACLE" Then
                            Rnd1 = CStr(Rnd())
                            lcDesc = lcDesc & "'" & Rnd1

                            Logger.WriteLog(Common.LogCategory.SQLENCRYPTDOB, "SQL : " & lcDesc)
                            lcDesc = CommonCryptoEngine.EncryptSql(lcDesc, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(Common.LogCategory.SQLENCRYPTDOB, "Encrypted SQL : " & lcDesc)
                        End If

                        lodtTable = GetErrorTable(lcDesc, Key.DbServer, Key.DbUsr, Key.DbConnection(0), lcMessage, Key.Db)
                        ' FLAG from the new first row is read as Object, and the "> 365" test
                        ' compares it late-bound.
                        Dim lnAgeDays As Object = lodtTable.Rows(0).Item("FLAG")
                        ' For example, a FLAG of 400 shows the one-year message while 365 does
                        ' not. Either way ValidDOB keeps the value set earlier, so the message
                        ' only informs the user.
                        If lnAgeDays > 365 Then
                            Dim reg = Key.ShowMessage("B/O Opening Balance Cannot be greater than Age 365 (One Year)", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        End If
                    ElseIf lcOption = "MNM_PAN_DATE" Or lcOption = "MNM_DOB4" Or lcOption = "MNM_DOB1" Or lcOption = "MNM_DOB2" Or lcOption = "MNM_DOB3" Then
                        ' For the PAN/DOB options, a DOB value later than GROUP.SBCHANGEDATE shows
                        ' an error and lowers the result to False. Otherwise the earlier result
                        ' stands.
                        If CDate(lodtTable.Rows(0).Item("DOB")) > CDate(lodtTable.Rows(0).Item("GROUP.SBCHANGEDATE")) Then
                            'THIS IS TO VALIDATE WHETHER DOB OR NOMINEE DOB IS GREATER THAN CURRENT DATE
                            ' IF DOB IS GREATER THAN TODAYS DATE IN ADD MODE AND EDIT MODE SHOW THE MESSAGE
                            'IF DOB YOU ARE PUTTING IS SAME AS ECISTNG THEN DO NOT SHOW THE MESSAGE
                            DevExpress.XtraEditors.XtraMessageBox.Show("Date Of Birth Greater Than Current Date", "Error")
                            ValidDOB = False
                        End If
                    ElseIf lcOption = "LDM_JNT1_NOMDOB" Or lcOption = "LDM_JNT2_NOMDOB" Or lcOption = "LDM_JNT3_NOMDOB" Or lcOption = "LDM_Nom1_DOB" Then
                        ' The joint-holder and first-nominee LDM options apply the same DOB test
                        ' with a nominee-specific message.
                        If CDate(lodtTable.Rows(0).Item("DOB")) > CDate(lodtTable.Rows(0).Item("GROUP.SBCHANGEDATE")) Then
                            Dim reg = DevExpress.XtraEditors.XtraMessageBox.Show("Nominee Date Of Birth Greater Than Current Date", "Error")
                            ValidDOB = False
                        End If
                    ElseIf lcOption = "BMM_CHILD_DOB" Then
                        Dim lnRowNo As Integer = 0
                        ' mnFocusrownom selects which nominee grid row receives the derived minor
                        ' value.
                        lnRowNo = loUsrCDSLDetails.mnFocusrownom
                        If CDate(lodtTable.Rows(0).Item("DOB")) > CDate(lodtTable.Rows(0).Item("GROUP.SBCHANGEDATE")) Then
                            ' The clmminor cell is written as "Y" when the DOB value is later than
                            ' GROUP.SBCHANGEDATE and as "N" otherwise, so the minor flag is set
                            ' without any message.
                            loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnRowNo, "clmminor", "Y")
                        Else
                            loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnRowNo, "clmminor", "N")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is passed to MyExceptionHandler and swallowed. The function then
            ' returns whatever ValidDOB held at that point: False if no assignment had happened
            ' yet, or True if an earlier check had already set it.
            Call MyExceptionHandler(ex, Nothing)
        End Try
    End Function
End Class
