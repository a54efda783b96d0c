' Checks a date of birth entered on the client master form against the current branch's cut-off
' date read from tblbranch, and decides whether an owner or nominee is a minor on that date.
' ValidDOB first queries the cut-off, encrypting the SQL when lcTranses is 1. It then rejects
' dates after the cut-off and runs basic calendar checks. Finally the caller's option string
' chooses which CDSL, NSDL or legal-details nominee controls to update, or which cases to refuse.
' Option Compare Text makes every string comparison here case-insensitive, including the option
' names.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Xpo
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ZENSATRO.ZENSATRO
Imports ZENSATRO
Imports System.Security.Cryptography
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True when the date passes the checks. As a side effect it sets minor flags, guardian
    ''' groups and mandatory markers on the detail user controls that lcOption chooses. The result
    ''' stays False whenever it is never assigned: no table, no branch row, or an exception before
    ''' any assignment. Neither ByRef argument is changed here.
    ''' </summary>
    Public Function ValidDOB(ByRef lcDateofBirth As Date, ByRef lcOption As String) As Boolean
        Dim lcStr As String = ""
        Dim lcStrTemp As String = ""
        Dim lcDateDiff As Double
        Dim lcMsgStr As String = ""
        Dim lcTable As DataTable
        Try
            lcStr = String.Empty
            ' Reads the cut-off for the first entry of DefaultBranch_New. Both the after-cut-off
            ' rejection and the minor test compare against this one value.
            lcStr = lcStr & "select t.brscutoffdate from tblbranch t where t.brsbranchcode ='" & DefaultBranch_New(0) & "'"
            ' When lcTranses is 1 the statement is sent encrypted. The random number goes after
            ' "--", so it is a SQL comment that leaves the result unchanged but makes each issued
            ' text differ. The plain text is logged before encryption, so the log stays readable.
            If lcTranses = 1 Then
                gcRndValue = Rnd()
                lcStr = lcStr & " --" & gcRndValue
                Logger.WriteLog(LogCategory.Sql, "SQL : " & lcStr)
                lcStr = CommonCryptoEngine.EncryptSql(lcStr, "Transaction")
            End If
            ' lcTranses is passed on so GetDataFromSqlTable receives the same mode the SQL was
            ' prepared for.
            lcTable = GetDataFromSqlTable(lcStr, gnDealerCode_New, GenCompCode_New, DefaultBranch_New(0), lcMsgStr, lcTranses)
            If Not lcTable Is Nothing Then
                If lcTable.Rows.Count > 0 Then
                    ' A birth date later than the cut-off is refused outright, before any
                    ' option-specific handling, so no controls are touched in that case.
                    If (lcDateofBirth > CType(lcTable.Rows(0)("brscutoffdate"), Date)) Then
                        Dim lsmg As DialogResult = XtraMessageBox.Show("Date of birth is after the branch cut off date.", "Branch Not Allowed")
                        ValidDOB = False
                        Exit Function
                    End If
                    ' Because of Option Compare Text, the formatted string matches regardless of
                    ' case. This one date is accepted without the month, year and age checks that
                    ' follow.
                    If Format(lcDateofBirth, "dd/MMM/yyyy") = "01/Jan/1900" Then
                        ValidDOB = True
                    Else
                        If Not 0 < Month(lcDateofBirth) > 12 Then
                            ValidDOB = True
                        Else
                            ValidDOB = False
                            Exit Function
                        End If
                        If 1900 < Year(lcDateofBirth) > lcNewTring.Substring(0, 4) Then
                            ValidDOB = False
                            Exit Function
                        End If

                        ' DateDiff with "yyyy" counts calendar-year boundaries crossed, not
                        ' completed years. A birth on 31 Dec of last year gives 1 on 1 Jan, while
                        ' any date in the current year gives 0 and is refused. The option block
                        ' below still runs after a False here, because there is no Exit Function.
                        lcDateDiff = DateDiff("yyyy", lcDateofBirth, Now)
                        If lcDateDiff <= 0 Then
                            ValidDOB = False
                        Else
                            ValidDOB = True
                        End If
                    End If

                    ' A nominee is a minor while the 18th birthday falls after the branch cut-off date.
                    Dim lbMinor As Boolean = DateAdd(DateInterval.Year, 18, lcDateofBirth) > CType(lcTable.Rows(0)("brscutoffdate"), Date)
                    ' Worked example of lbMinor with a cut-off of 31 Mar 2025: a birth on 15 Jun
                    ' 2007 adds up to 15 Jun 2025, which is later, so it is a minor; a birth on 1
                    ' Mar 2007 is not. Each option branch below can only lower the result to
                    ' False, never raise it to True.
                    If lcOption = "Gen" Then
                        If lbMinor Then
                            ' For the first CDSL nominee the minor box follows the computed age
                            ' and is disabled either way, so the user cannot override it.
                            loUsrCDSLDetails.chkcdslnomineeminorflag.CheckState = CheckState.Checked
                            loUsrCDSLDetails.chkcdslnomineeminorflag.Enabled = False
                            loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = True
                            ' Layout items are walked late-bound as Object. EmptySpaceItem entries
                            ' are skipped because they hold no editor; every other item's Control
                            ' is enabled.
                            For Each loControl As Object In loUsrCDSLDetails.grpcdslnomineeguardian.Items
                                If TypeOf loControl Is EmptySpaceItem Then
                                    Continue For
                                Else
                                    loControl.Control.Enabled = True
                                End If
                            Next
                            ' Guardian name, address, city, PIN, state and country are marked
                            ' mandatory only in the minor case. The non-minor branch disables and
                            ' blanks the group instead.
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardianfirstname)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardianlastname)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardianaddress1)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardianaddress2)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardianaddress3)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardiancity)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardianpin)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdslnmguardianstate)
                            Setmandatory("M", loUsrCDSLDetails.lecdslnmguardiancountry)
                        Else
                            loUsrCDSLDetails.chkcdslnomineeminorflag.CheckState = CheckState.Unchecked
                            loUsrCDSLDetails.chkcdslnomineeminorflag.Enabled = False
                            loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = False
                            For Each loControl As Object In loUsrCDSLDetails.grpcdslnomineeguardian.Items
                                If TypeOf loControl Is EmptySpaceItem Then
                                    Continue For
                                Else
                                    ' Disabled guardian editors are also cleared, so no guardian
                                    ' text from an earlier minor date remains.
                                    loControl.Control.Enabled = False
                                    loControl.Control.Text = ""
                                End If
                            Next
                        End If
                    ElseIf lcOption = "Second" Then
                        ' Same handling as "Gen", applied to the second CDSL nominee's checkbox,
                        ' guardian group and fields.
                        If lbMinor Then
                            loUsrCDSLDetails.chkcdsl2ndnomminor.CheckState = CheckState.Checked
                            loUsrCDSLDetails.chkcdsl2ndnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = True
                            For Each loControl As Object In loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Items
                                If TypeOf loControl Is EmptySpaceItem Then
                                    Continue For
                                Else
                                    loControl.Control.Enabled = True
                                End If
                            Next
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress1)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress2)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress3)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguarcity)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguarpin)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl2ndnmguardianstate)
                            Setmandatory("M", loUsrCDSLDetails.lecdsl2ndnmguarcountry)
                        Else
                            loUsrCDSLDetails.chkcdsl2ndnomminor.CheckState = CheckState.Unchecked
                            loUsrCDSLDetails.chkcdsl2ndnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = False
                            For Each loControl As Object In loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Items
                                If TypeOf loControl Is EmptySpaceItem Then
                                    Continue For
                                Else
                                    loControl.Control.Enabled = False
                                    loControl.Control.Text = ""
                                End If
                            Next
                        End If
                    ElseIf lcOption = "Third" Then
                        ' Same handling again for the third CDSL nominee.
                        If lbMinor Then
                            loUsrCDSLDetails.chkcdsl3rdnomminor.CheckState = CheckState.Checked
                            loUsrCDSLDetails.chkcdsl3rdnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = True
                            For Each loControl As Object In loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Items
                                If TypeOf loControl Is EmptySpaceItem Then
                                    Continue For
                                Else
                                    loControl.Control.Enabled = True
                                End If
                            Next
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress1)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress2)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress3)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguarcity)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguarpin)
                            Setmandatory("M", loUsrCDSLDetails.ctxtcdsl3rdnmguardianstate)
                            Setmandatory("M", loUsrCDSLDetails.lecdsl3rdnmguarcountry)
                        Else
                            loUsrCDSLDetails.chkcdsl3rdnomminor.CheckState = CheckState.Unchecked
                            loUsrCDSLDetails.chkcdsl3rdnomminor.Enabled = False
                            loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = False
                            For Each loControl As Object In loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Items
                                If TypeOf loControl Is EmptySpaceItem Then
                                    Continue For
                                Else
                                    loControl.Control.Enabled = False
                                    loControl.Control.Text = ""
                                End If
                            Next
                        End If
                    ElseIf lcOption = "PANMASTER" Then
                        If lbMinor Then
                            ' For the NSDL nominee, a minor result is refused with a message when
                            ' the general-info minor flag is already checked. Otherwise the NSDL
                            ' minor box is checked, its guardian group enabled and focus moved to
                            ' the guardian name.
                            If loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                                Dim lsmg As DialogResult = XtraMessageBox.Show("Please Fill NSDL Nominee Guardian Details", "Branch Cut Off Date")
                                ValidDOB = False
                            Else
                                loUsrNSDLDetails.chknsdlnomineeminor.CheckState = CheckState.Checked
                                loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True
                                loUsrNSDLDetails.ctxtnsdlnmguardianname.Focus()
                            End If
                        Else
                            ' In the non-minor case this clears the guardian name, three address
                            ' lines, city and PIN. Any other fields in the group keep their text.
                            loUsrNSDLDetails.chknsdlnomineeminor.CheckState = CheckState.Unchecked
                            loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False
                            loUsrNSDLDetails.ctxtnsdlnmguardianaddress1.Text = ""
                            loUsrNSDLDetails.ctxtnsdlnmguardianaddress2.Text = ""
                            loUsrNSDLDetails.ctxtnsdlnmguardianaddress3.Text = ""
                            loUsrNSDLDetails.ctxtnsdlnmguardianname.Text = ""
                            loUsrNSDLDetails.ctxtnsdlnmguardiancity.Text = ""
                            loUsrNSDLDetails.ctxtnsdlnmguardianpin.Text = ""
                        End If
                    ElseIf lcOption = "Legal" Then
                        ' For the legal-details nominees, the minor checkbox is checked and left
                        ' editable only when minor, and unchecked and locked otherwise.
                        If lbMinor Then
                            loUsrLDDetails.chkldnomineeminor.CheckState = CheckState.Checked
                            loUsrLDDetails.chkldnomineeminor.Enabled = True
                        Else
                            loUsrLDDetails.chkldnomineeminor.CheckState = CheckState.Unchecked
                            loUsrLDDetails.chkldnomineeminor.Enabled = False
                        End If
                    ElseIf lcOption = "Second_Legal" Then
                        If lbMinor Then
                            loUsrLDDetails.chkldshnomineeminor.CheckState = CheckState.Checked
                            loUsrLDDetails.chkldshnomineeminor.Enabled = True
                        Else
                            loUsrLDDetails.chkldshnomineeminor.CheckState = CheckState.Unchecked
                            loUsrLDDetails.chkldshnomineeminor.Enabled = False
                        End If
                    ElseIf lcOption = "Third_Legal" Then
                        If lbMinor Then
                            loUsrLDDetails.chkldthnomineeminor.CheckState = CheckState.Checked
                            loUsrLDDetails.chkldthnomineeminor.Enabled = True
                        Else
                            loUsrLDDetails.chkldthnomineeminor.CheckState = CheckState.Unchecked
                            loUsrLDDetails.chkldthnomineeminor.Enabled = False
                        End If
                    ElseIf lcOption = "SECONDNSDL" Then
                        ' The second and third NSDL nominees only get their checkbox state set.
                        ' Enabled state and guardian fields are left as they were.
                        If lbMinor Then
                            loUsrNSDLDetails.chknsdl2ndnomminorflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdl2ndnomminorflag.CheckState = CheckState.Unchecked
                        End If
                    ElseIf lcOption = "THIRDNSDL" Then
                        If lbMinor Then
                            loUsrNSDLDetails.chknsdl3rdnomminorflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdl3rdnomminorflag.CheckState = CheckState.Unchecked
                        End If
                    ElseIf lcOption = "GENCMR" Or lcOption = "PANMASTER-CMR" Or lcOption = "PCK-CMR" Or lcOption = "FLAG-GUIDLN" Or lcOption = "FLAG-GUIDLNMINOR" Or lcOption = "LD-CLIENT" Or lcOption = "Minor Flag SHNM" Then
                        If lbMinor Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Date of birth is exceeding branch cut off date.", "Branch Cut Off Date")
                            ValidDOB = False
                        End If
                    ElseIf lcOption = "NSDLCMR" Or lcOption = "NSDLCMRMINORFLAG" Or lcOption = "NSDLBAT" Or lcOption = "NSDLUSER" Then
                        If lbMinor Then
                            Dim lsmg As DialogResult = XtraMessageBox.Show("Date of birth is exceeding branch cut off date. Please Fill NSDL Nominee Guardian Details", "Branch Cut Off Date")
                            ValidDOB = False
                        End If
                    ElseIf lcOption = "SECONDNOM" Then
                        ' Writes "Y" or "N" into the minor-flag column of the CDSL nominee grid,
                        ' at the row index the user control keeps in mnFocusrownom. The result is
                        ' correct only if that index points at the row being edited.
                        Dim lnCurrRow As Integer = 0
                        lnCurrRow = loUsrCDSLDetails.mnFocusrownom
                        If lbMinor Then
                            loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnCurrRow, "cdslnonomifminorflag", "Y")
                        Else
                            loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnCurrRow, "cdslnonomifminorflag", "N")
                        End If
                    ElseIf lcOption = "NSDLSECONDNOM" Then
                        ' Same as above for the NSDL nominee grid, using mnNSDLFocusrownom.
                        Dim lnCurrRow As Integer = 0
                        lnCurrRow = loUsrNSDLDetails.mnNSDLFocusrownom
                        If lbMinor Then
                            loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCurrRow, "nsdlnomifminorflag", "Y")
                        Else
                            loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCurrRow, "nsdlnomifminorflag", "N")
                        End If
                    End If
                End If
                ' Reached whether or not the table had rows, as long as no earlier Exit Function
                ' returned.
                lcTable.Dispose()
            End If
        Catch ex As Exception
            ' Any exception is logged rather than shown or rethrown. The function then returns the
            ' value last assigned to ValidDOB, or False if none was.
            ErrorLog(ex, Nothing)
        End Try
    End Function

End Class
