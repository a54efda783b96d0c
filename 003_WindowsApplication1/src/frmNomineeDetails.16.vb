' Checks a nominee's date of birth against a row fetched from the server and uses that row to mark
' the nominee as a minor or not on the nominee form. ValidDOB sends the birth date through
' obj.getnomineedetail, turns the XML reply into a DataTable with clsConvert.XmltoDatabase, and
' reads the servertime and nmdenomineedob columns of the first row. It then checks the date and,
' depending on the option code, sets minor checkboxes, enables or disables guardian layout groups,
' or writes a minor code into a nominee grid row. Before the call, obj must be assigned, and for
' the grid-based options i_RhandAMP must point at the row being edited. Option Compare Text makes
' every string comparison here ignore case, including the Select Case on the option code and the
' date-format comparison.
Option Compare Text

Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports CCMS.GlobalVariables
Imports TORVEDOR

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' ValidDOB calls this object without checking it; if it is Nothing the NullReferenceException
    ''' is caught and logged and the function returns False.
    ''' </summary>
    Dim obj As clsClientMaster
    ''' <summary>
    ''' Row handle used by the three grid-based options in ValidDOB; the method only reads it, so
    ''' whatever sets it must do so before the call.
    ''' </summary>
    Dim i_RhandAMP As Integer

    ''' <summary>
    ''' Minor checkbox that ValidDOB drives for the LDDENOMINEE2DOB option.
    ''' </summary>
    Friend WithEvents chkldshnomineeminor As DevExpress.XtraEditors.CheckEdit

    ''' <summary>
    ''' The result starts as False, so a Nothing or empty table, or an exception before any
    ''' assignment, yields False. lcOption chooses which controls or grid are updated, and the
    ''' method only reads it.
    ''' </summary>
    Public Function ValidDOB(ByVal lcDateofBirth As Date, ByRef lcOption As String) As Boolean

        Dim lcdob As String = ""
        Dim lcTempClientmasterID As String = ""
        Dim lcReturnMessage As String = ""
        Dim lcret As Double

        Try
            ' The reply is an XML string; action code 5 and the empty third argument are passed as
            ' they stand.
            lcdob = obj.getnomineedetail(gv_lcClientmasterid, 5, "", lcDateofBirth, gv_lctempClientmasterid)
            ' Only row 0 of the resulting table is read; if it lacks servertime or nmdenomineedob,
            ' the access throws and the Catch below handles it.
            Dim dt As DataTable = clsConvert.XmltoDatabase(lcdob, gv_lcUserName, gv_lcSessionID, gv_isCdslCheck(0), lcReturnMessage, gv_lctempClientmasterid)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then

                    ' A birth date later than the server's time is rejected with a message before
                    ' any other check or control change.
                    If lcDateofBirth > CDate(dt.Rows(0)("servertime")) Then
                        Dim lcret3 As DialogResult = XtraMessageBox.Show("Please update the data", "CCMS")
                        Return False
                    End If

                    ' A date that formats as 01011900 skips the month, year and age checks and
                    ' counts as valid.
                    If Format(lcDateofBirth, "ddMMyyyy") <> "01011900" Then
                        If 0 < Month(CDate(lcDateofBirth)) > 12 Then
                            Return False
                        Else
                            ValidDOB = True
                        End If

                        If 1900 < Year(lcDateofBirth) > gv_lcServerDate.Substring(0, 4) Then
                            ValidDOB = False
                            Exit Function
                        End If

                        ' DateDiff with "yyyy" counts year boundaries crossed, not completed
                        ' years: a birth on the last day of one year checked on the first day of
                        ' the next gives 1, while any birth date in the current year gives 0 and
                        ' fails below.
                        lcret = DateDiff("yyyy", CDate(lcDateofBirth), Now)

                        If lcret <= 0 Then
                            ValidDOB = False
                        Else
                            ValidDOB = True
                        End If
                    Else
                        ValidDOB = True
                    End If

                    ' The first matching Case wins. When no Case matches, the result from the date
                    ' checks above is returned unchanged. The minor decision in every branch comes
                    ' from the server row's nmdenomineedob compared with servertime, not from
                    ' lcDateofBirth.
                    Select Case lcOption
                        ' The checkbox is disabled in both branches, so the date alone decides the
                        ' CDSL first nominee's minor flag. The guardian group and its controls
                        ' follow that flag.
                        Case "CDSLDENOMINEE1DOB"  'cdsl denommee1  DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chkcdslnomineeminorflag.CheckState = CheckState.Checked
                                chkcdslnomineeminorflag.Enabled = False

                                grpcdslnomineeguardian.Enabled = True
                                ' EmptySpaceItem entries hold no control and are skipped. lcitem
                                ' is typed Object, so .Control on every other item is resolved at
                                ' run time.
                                For Each lcitem As Object In grpcdslnomineeguardian.Items
                                    If TypeOf (lcitem) Is DevExpress.XtraLayout.EmptySpaceItem Then
                                    Else
                                        lcitem.Control.Enabled = True
                                    End If


                                Next

                            Else

                                chkcdslnomineeminorflag.CheckState = CheckState.Unchecked
                                chkcdslnomineeminorflag.Enabled = False
                                grpcdslnomineeguardian.Enabled = False
                                For Each lcitem As Object In grpcdslnomineeguardian.Items

                                    If TypeOf (lcitem) Is DevExpress.XtraLayout.EmptySpaceItem Then
                                    Else
                                        lcitem.Control.Enabled = False


                                    End If

                                Next

                            End If

                        ' Same pattern as the first CDSL nominee, applied to the second nominee's
                        ' checkbox and guardian group.
                        Case "CDSL2NDNOMINEEDOB" 'cdsl denommee2  DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chkcdsl2ndnomminor.CheckState = CheckState.Checked
                                chkcdsl2ndnomminor.Enabled = False
                                grpcdsl2ndNmguardiandet.Enabled = True
                                For Each lcitem As Object In grpcdsl2ndNmguardiandet.Items
                                    If TypeOf (lcitem) Is DevExpress.XtraLayout.EmptySpaceItem Then
                                    Else
                                        lcitem.Control.Enabled = True
                                    End If


                                Next

                            Else

                                chkcdsl2ndnomminor.CheckState = CheckState.Unchecked
                                chkcdsl2ndnomminor.Enabled = False
                                grpcdsl2ndNmguardiandet.Enabled = False
                                For Each lcitem As Object In grpcdsl2ndNmguardiandet.Items

                                    If TypeOf (lcitem) Is DevExpress.XtraLayout.EmptySpaceItem Then
                                    Else
                                        lcitem.Control.Enabled = False


                                    End If

                                Next

                            End If
                        ' Same pattern again, for the third CDSL nominee.
                        Case "CDSL3RDNOMINEEDOB" 'cdsl denommee3  DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chkcdsl3rdnomminor.CheckState = CheckState.Checked
                                chkcdsl3rdnomminor.Enabled = False
                                grpcdsl3rdNmguardiandet.Enabled = True
                                For Each lcitem As Object In grpcdsl3rdNmguardiandet.Items
                                    If TypeOf (lcitem) Is DevExpress.XtraLayout.EmptySpaceItem Then
                                    Else
                                        lcitem.Control.Enabled = True
                                    End If


                                Next


                            Else

                                chkcdsl3rdnomminor.CheckState = CheckState.Unchecked
                                chkcdsl3rdnomminor.Enabled = False
                                grpcdsl3rdNmguardiandet.Enabled = False
                                For Each lcitem As Object In grpcdsl3rdNmguardiandet.Items

                                    If TypeOf (lcitem) Is DevExpress.XtraLayout.EmptySpaceItem Then
                                    Else
                                        lcitem.Control.Enabled = False


                                    End If

                                Next

                            End If

                        ' Unlike the CDSL options, the checkbox stays enabled when the nominee is
                        ' a minor and is disabled otherwise, and no guardian group is touched.
                        Case "LDDENOMINEE1DOB"   'ld denommee1 DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chkldnomineeminor.CheckState = CheckState.Checked
                                chkldnomineeminor.Enabled = True
                            Else

                                chkldnomineeminor.CheckState = CheckState.Unchecked
                                chkldnomineeminor.Enabled = False

                            End If

                        Case "LDDENOMINEE2DOB"   'ld denom 2 DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chkldshnomineeminor.CheckState = CheckState.Checked
                                chkldshnomineeminor.Enabled = True
                            Else

                                chkldshnomineeminor.CheckState = CheckState.Unchecked
                                chkldshnomineeminor.Enabled = False

                            End If

                        Case "LDDENOMINEE3DOB"   'ld denom 3 DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chkldthnomineeminor.CheckState = CheckState.Checked
                                chkldthnomineeminor.Enabled = True
                            Else

                                chkldthnomineeminor.CheckState = CheckState.Unchecked
                                chkldthnomineeminor.Enabled = False

                            End If

                        ' The NSDL options only set the check state and leave the checkbox's
                        ' Enabled state as it was.
                        Case "NSDLDENOMINEE1DOB"   'nsdl denom1 DOb
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chknsdlnomineeminor.CheckState = CheckState.Checked

                            Else

                                chknsdlnomineeminor.CheckState = CheckState.Unchecked

                            End If

                        Case "NSDLDENOMINEE2DOB"   'nsdl denom 2 DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chknsdl2ndnomminorflag.CheckState = CheckState.Checked

                            Else

                                chknsdl2ndnomminorflag.CheckState = CheckState.Unchecked

                            End If

                        Case "NSDLDENOMINEE3DOB"   'nsdl denom 3 DOB
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then
                                chknsdl3rdnomminorflag.CheckState = CheckState.Checked

                            Else

                                chknsdl3rdnomminorflag.CheckState = CheckState.Unchecked

                            End If

                        Case "CDSLDENOMINEE1DOB", "CDSL2NDNOMINEEDOB", "CDSL3RDNOMINEEDOB", "LDDENOMINEE1DOB", "LDDENOMINEE2DOB"
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then

                                XtraMessageBox.Show("Please update the date of birth, check the minor flag", "CCMS")
                                Return False
                            End If
                        ' These option codes change no controls; they only warn and return False
                        ' when the nominee's birth date is later than the server time.
                        Case "CDSLDENOMINEE1", "CDSL2NDNOMINEE", "CDSL3RDNOMINEE", "NSDLDENOMINEE1"
                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then

                                Dim lcret3 As DialogResult = XtraMessageBox.Show("Please check minor flag  ", "CCMS")
                                Return False
                            End If


                        ' Grid-based option: row i_RhandAMP of the CDSL nominee grid gets "02" in
                        ' nomineeminortf when the nominee counts as a minor and "01" otherwise.
                        Case "nmdenomineedob"  'form based updation

                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then

                                grvwcdslnominee.SetRowCellValue(i_RhandAMP, "nomineeminortf", "02")
                            Else
                                grvwcdslnominee.SetRowCellValue(i_RhandAMP, "nomineeminortf", "01")
                            End If

                        ' Same "02"/"01" rule, written into the NSDL nominee grid.
                        Case "nsdldenomineeminor"  'form based updation

                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then

                                grvwnsdlnom.SetRowCellValue(i_RhandAMP, "nomineeminortf", "02")
                            Else
                                grvwnsdlnom.SetRowCellValue(i_RhandAMP, "nomineeminortf", "01")
                            End If

                        ' Same "02"/"01" rule, written into the LD nominee grid.
                        Case "lddenominordob"  'form based updation

                            If CDate(dt.Rows(0)("nmdenomineedob")) > CDate(dt.Rows(0)("servertime")) Then

                                grvwldnom.SetRowCellValue(i_RhandAMP, "nomineeminortf", "02")
                            Else
                                grvwldnom.SetRowCellValue(i_RhandAMP, "nomineeminortf", "01")
                            End If

                    End Select

                End If
            End If
        Catch ex As Exception
            ' After logging, the function returns whatever ValidDOB held when the error occurred.
            ' An exception raised inside the Select Case after the date checks set True therefore
            ' still returns True.
            Call saveerror(ex, Nothing)
        End Try
    End Function

End Class
