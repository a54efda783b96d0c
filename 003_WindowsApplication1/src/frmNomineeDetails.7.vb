' Validates the nominee entries on this form before a transmission is confirmed, choosing which
' checks to run from the numeric transaction type in ntxgptrantype. Separate blocks cover the LD,
' NSDL and CDSL nominee text boxes and grids, and one type can fall into several blocks. Checks
' run in a fixed order, and most failures show a message and leave ValidateAndTransmit, so the
' user fixes one problem at a time; a few ratio prompts only warn and let the loop or block go on.
' For CDSL, typed nominee and guardian names are compared with names fetched through
' cGroup.getcdslnomineedetails and GV.FillDataSet, and a changed name needs a reason code. Once
' every check passes and the user confirms, dealer permission is checked through
' cld_CheckDEALER_Allowed and the nominee grids are disabled. Option Compare Text makes every =
' and <> on strings in this file ignore letter case, so name and status comparisons treat "abc"
' and "ABC" as equal.
Option Compare Text

Imports DevExpress.XtraEditors

Imports CCMService.Common

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs when the form raises TransmitClicked. Most checks below end with Exit Sub on failure,
    ''' so the confirmation prompt further down is reached only when every check that applies to the
    ''' current ntxgptrantype has passed.
    ''' </summary>
    Private Sub ValidateAndTransmit() Handles Me.TransmitClicked
        ' Any exception raised while reading grid cells or fetching data is caught at the end,
        ' logged and reported, and the sub returns without reaching the confirmation prompt.
        Try
            ' PhyTrans receives the result of the deceased-customer check and is set only when
            ' that check runs.
            Dim PhyTrans As Boolean
            ' dolnomineecount, k and i hold the running ratio totals of the LD, NSDL and CDSL
            ' nominee grids. strConfirm later holds the answer to the confirmation prompt.
            Dim i As Decimal, j As Integer, k As Decimal, dolnomineecount As Decimal, strConfirm As String
            PhyTrans = False
            dolnomineecount = 0
            i = 0
            k = 0
            ' Types 1, 3, 5 and 7 get the LD contact, guardian and grid-content checks. The ratio
            ' block below uses the wider set 1, 3, 5, 6 and 7, so type 6 gets the LD ratio checks
            ' without these.
            If ntxgptrantype = 1 Or ntxgptrantype = 3 Or ntxgptrantype = 5 Or ntxgptrantype = 7 Then
                If Not ctxtldnomineename.Text.Trim() Is "" Then
                    ' Inside the first-nominee guard, mobile is checked before email; whichever is
                    ' blank first is the one reported.
                    If ctxtldnomineemobile.Text.Trim() = "" Then
                        Dim dalmo As DialogResult = XtraMessageBox.Show("Pl provide the mobile number of the nominee" & vbCr & _
                            "Nominee will not be created without Mobile")
                        Exit Sub
                    End If
                    If ctxtldnomemailid.Text.Trim() = "" Then
                        XtraMessageBox.Show("Pl provide the email Id of the nominee" & vbCr & _
                                       "Nominee will not be created without Email Id")
                        Exit Sub
                    End If
                End If
                ' The shared nominee's mobile and email are required only when its name box is
                ' filled; a blank name skips both checks.
                If ctxtldshnomname.Text.Trim() <> "" And ctxtldshnommobile.Text.Trim() = "" Then
                    Dim daled As DialogResult = XtraMessageBox.Show("Pl Provide Contact number of the Shared Nominee" & vbCr & _
                       "Nominee will not be created without mobile number")
                    Exit Sub
                End If
                If ctxtldshnomname.Text.Trim() <> "" And ctxtldshnomemailid.Text.Trim() = "" Then
                    Dim daled As DialogResult = XtraMessageBox.Show("Pl Provide Email Id of the Shared Nominee" & vbCr & _
                       "Nominee Should be ' such_a_Name@Domain ")
                    Exit Sub
                End If
                ' The third LD nominee follows the same order as the first: mobile, then email.
                If ctxtldthnomname.Text.Trim() <> "" Then
                    If ctxtldthnommobile.Text.Trim() = "" Then
                        XtraMessageBox.Show("Pl provide the mobile number of the nominee" & vbCr & _
                                                                "Nominee will not be created without Mobile")
                        Exit Sub
                    End If
                    If ctxtldthnomemail.Text.Trim() = "" Then
                        Dim daled As DialogResult = XtraMessageBox.Show("Pl provide the email Id of the nominee" & vbCr & _
                                       "Nominee will not be created without Email Id")
                        Exit Sub
                    End If
                End If
                ' A ticked minor box needs a guardian name for the matching nominee. An unticked
                ' or indeterminate box skips the check, because only CheckState.Checked is tested.
                If chkldnomineeminor.CheckState = CheckState.Checked Then
                    If ctxtldguardianname.Text.Trim() = "" Then
                        Dim daled As DialogResult = XtraMessageBox.Show("Pl Provide the details of Guardian of Nominee", "CCM")
                        Exit Sub
                    End If
                End If
                If chkldshnomineeminor.CheckState = CheckState.Checked Then
                    If ctxtldshguarname.Text.Trim() = "" Then
                        XtraMessageBox.Show("Pl Provide the details of Guardian of Shared Nominee", "CCM")
                        Exit Sub
                    End If
                End If
                If chkldthnomineeminor.CheckState = CheckState.Checked Then
                    If ctxtldthguarname.Text.Trim() = "" Then
                        Dim daled As DialogResult = XtraMessageBox.Show("Pl Provide the details of Guardian of Third Nominee", "CCM")
                        Exit Sub
                    End If
                End If
                ' Only grid rows with a Category count as filled; rows with a blank Category are
                ' skipped. For each filled row, First Name is checked before Relationshiptype
                ' through ElseIf, so a row missing both reports only the name.
                For intRow = 0 To grvwldnom.RowCount - 1 Step +1
                    If grvwldnom.GetRowCellValue(intRow, "Category").ToString().Trim() <> "" Then
                        If grvwldnom.GetRowCellValue(intRow, "First Name").ToString().Trim() = "" Then
                            Dim daled As DialogResult = XtraMessageBox.Show("Pl fill the Nominee Name :" & grvwldnom.GetRowCellValue(intRow, "Nominee Name").ToString())
                            Exit Sub
                        ElseIf grvwldnom.GetRowCellValue(intRow, "Relationshiptype").ToString().Trim() = "" Then
                            Dim daled As DialogResult = XtraMessageBox.Show("Pl fill the Nominee Relation :" & grvwldnom.GetRowCellValue(intRow, "Nominee Name").ToString())
                            Exit Sub
                        End If
                        ' The guardian row is read from grvwldguar at the same index as the
                        ' nominee row, so the two grids are expected to line up row for row. A
                        ' Minor value of "1" with a blank guardian Category stops here.
                        If CBool(grvwldnom.GetRowCellValue(intRow, "Minor") = "1" And grvwldguar.GetRowCellValue(intRow, "Category") = "") = True Then
                            XtraMessageBox.Show("Pl provide the Guardian details of the minor Nominee :" & grvwldnom.GetRowCellValue(intRow, "Nominee Name"))
                            Exit Sub
                        End If
                    End If
                Next
            End If
            ' LD ratio rules: a named nominee needs a ratio, and the three text-box ratios plus
            ' the grid total must come to exactly 100.
            If ntxgptrantype = 1 Or ntxgptrantype = 3 Or ntxgptrantype = 6 Or ntxgptrantype = 7 Or ntxgptrantype = 5 Then
                For intRow = 0 To grvwldnom.RowCount - 1 Step +1
                    ' Val reads only the leading number of the cell text, so a blank or
                    ' non-numeric ratio adds 0 and "25%" adds 25. The running total keeps the
                    ' fractional part of every row.
                    dolnomineecount = CDec(Val(grvwldnom.GetRowCellValue(intRow, "New Ratio").ToString().Trim())) + dolnomineecount
                    ' A filled row with a blank ratio only shows a prompt, and the loop goes on.
                    ' That row added 0 to the total, so the sum check below will usually stop with
                    ' the "less than 100%" message.
                    If grvwldnom.GetRowCellValue(intRow, "Category").ToString().Trim() <> "" And grvwldnom.GetRowCellValue(intRow, "New Ratio").ToString().Trim() = "" Then
                        XtraMessageBox.Show("Pl provide the ratio of the nominee :" & _
                                                grvwldnom.GetRowCellValue(intRow, "Nominee Name").ToString().Trim(), "Nominee Ratio")
                    End If
                Next
                ' Each named fixed nominee must have a share percentage; the three checks exit on
                ' the first blank one.
                If ctxtldnomineename.Text.Trim() <> "" And ctxtldnomsharepercentage.Text.Trim() = "" Then
                    Dim daiy As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the Nominee", "Nominee Ratio")
                    Exit Sub
                End If
                If ctxtldshnomname.Text.Trim() <> "" And ctxtldshnomsharepercentage.Text.Trim() = "" Then
                    Dim daled As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the Nominee", "Nominee Ratio")
                    Exit Sub
                End If
                If ctxtldthnomname.Text.Trim() <> "" And ctxtldthnomsharepercentage.Text.Trim() = "" Then
                    Dim daled As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the Nominee", "Nominee Ratio")
                    Exit Sub
                End If
                ' The sum check is skipped only when all three names are blank and the grid total
                ' is 0. For example, ratios 40, 30 and blank with grid rows of 20 and 10 give 40 +
                ' 30 + 0 + 30 = 100 and pass; changing a grid row to 15 gives 105, and the
                ' "exceeds" message stops the sub.
                If (ctxtldnomineename.Text.Trim() <> "" Or ctxtldshnomname.Text.Trim() <> "" Or ctxtldthnomname.Text.Trim() <> "" Or dolnomineecount <> 0) Then
                    If Val(ctxtldnomsharepercentage.Text.Trim()) + Val(ctxtldshnomsharepercentage.Text.Trim()) + Val(ctxtldthnomsharepercentage.Text.Trim()) + Val(dolnomineecount) > 100 Then
                        XtraMessageBox.Show("Total ratio of the Nominees exceeds 100%", "Nominee Ratio")
                        Exit Sub
                    ElseIf Val(ctxtldnomsharepercentage.Text.Trim()) + Val(ctxtldshnomsharepercentage.Text.Trim()) + Val(ctxtldthnomsharepercentage.Text.Trim()) + Val(dolnomineecount) < 100 Then
                        Dim daled As DialogResult = XtraMessageBox.Show("Total ratio of the Nominees is less than 100%", "Nominee Ratio")
                        Exit Sub
                    End If
                End If
            End If
            ' NSDL grid ratios are summed the same way as in the LD grid above.
            If ntxgptrantype = 4 Or ntxgptrantype = 5 Then
                ' The NSDL grid total k is built before the text-box checks and includes every
                ' row, whether or not it has a Category.
                For intRow = 0 To grvwnsdlnom.RowCount - 1 Step +1
                    k = CDec(Val(grvwnsdlnom.GetRowCellValue(intRow, "New Ratio").ToString().Trim())) + k
                    ' Here the ratio cell is compared without Trim, so a cell holding only spaces
                    ' gives no prompt yet still adds 0 to k. A prompt in this loop does not stop
                    ' the sub.
                    If grvwnsdlnom.GetRowCellValue(intRow, "Category").ToString().Trim() <> "" And grvwnsdlnom.GetRowCellValue(intRow, "New Ratio").ToString() = "" Then
                        Dim dapdry As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the nominee :" & grvwnsdlnom.GetRowCellValue(intRow, "Nominee Name").ToString().Trim(), "Nominee Ratio")
                    End If
                Next

                ' All NSDL text-box ratio checks, including the sum, run only when the first NSDL
                ' nominee name is filled. With it blank, the grid ratios are not totalled against
                ' 100 here.
                If ctxtnsdlnomineename.Text.Trim() <> "" Then
                    ' A missing ratio for any of the three NSDL nominees only warns; the sum check
                    ' that follows is what stops the sub.
                    If ctxtnsdlnomineename.Text.Trim() <> "" And ctxtnsdl1stnomshareper.Text.Trim() = "" Then
                        Dim dapdwt As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the Nominee", "Nominee Ratio")
                    End If
                    If ctxtnsdl2ndnomname.Text.Trim() <> "" And ctxtnsdl2ndnomshareper.Text.Trim() = "" Then
                        Dim dapdwt As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the Nominee", "Nominee Ratio")
                    End If
                    If ctxtnsdl3rdnomname.Text.Trim() <> "" And ctxtnsdl3rdnomshareper.Text.Trim() = "" Then
                        Dim dapdwt As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the Nominee", "Nominee Ratio")
                    End If
                    ' The sum runs when any share box is filled or k is nonzero. For example, 50
                    ' and 50 with an empty grid give 100 and pass; 60 and 50 give 110, show
                    ' "exceeds" and put focus in the first share box.
                    If (ctxtnsdl1stnomshareper.Text.Trim() <> "" Or ctxtnsdl2ndnomshareper.Text.Trim() <> "" Or ctxtnsdl3rdnomshareper.Text.Trim() <> "" Or Val(k) <> 0) Then
                        If Val(ctxtnsdl1stnomshareper.Text.Trim()) + Val(ctxtnsdl2ndnomshareper.Text.Trim()) + Val(ctxtnsdl3rdnomshareper.Text.Trim()) + Val(k) > 100 Then
                            Dim dapdft As DialogResult = XtraMessageBox.Show("Total ratio of the Nominees exceeds 100%", "CCM")
                            ctxtnsdl1stnomshareper.Focus()
                            Exit Sub
                        ElseIf Val(ctxtnsdl1stnomshareper.Text.Trim()) + Val(ctxtnsdl2ndnomshareper.Text.Trim()) + Val(ctxtnsdl3rdnomshareper.Text.Trim()) + Val(k) < 100 Then
                            Dim dapdft As DialogResult = XtraMessageBox.Show("Total ratio of the Nominees is less than 100%", "CCM")
                            ctxtnsdl1stnomshareper.Focus()
                            Exit Sub
                        End If
                    End If
                End If

            End If
            ' CDSL checks for types 2, 3, 6 and 7. The first part compares typed names with the
            ' names fetched for nominees 1, 2 and 3 and then for each grid row; the later parts
            ' check contact, ID, relationship and residual-flag fields.
            If ntxgptrantype = 2 Or ntxgptrantype = 3 Or ntxgptrantype = 6 Or ntxgptrantype = 7 Then
                '************************* CDSL Nominee validations new ************************************
                Dim vStrClientCodes As String = cGroup.getcdslnomineedetails(GV.User, 1, ctxtclientcode.Text.Trim(), clientcode, 1, GV.dbname)
                dsCheck = GV.FillDataSet(vStrClientCodes, GV.dbname)
                ' When no row comes back there is no earlier nominee to compare with, so nothing
                ' is checked for this position.
                If dsCheck.Rows.Count > 0 Then
                    ' The comparison is made only when a first name came back. A difference in
                    ' first, middle or last name with a blank reason code stops the sub, unless
                    ' the status lookup's text is exactly 100000004. A change of letter case alone
                    ' needs no reason code, because of Option Compare Text.
                    If dsCheck.Rows(0)("strnomineefirstname").ToString.Trim <> "" Then
                        If CBool((ctxtcdslnomineefirstname.Text.Trim() <> dsCheck.Rows(0)("strnomineefirstname").ToString.Trim) Or _
                            (ctxtcdslnomineemiddlename.Text.Trim() <> dsCheck.Rows(0)("strnomineemiddlename").ToString.Trim) Or _
                            (ctxtcdslnomineelastname.Text.Trim() <> dsCheck.Rows(0)("strnomineelastname").ToString.Trim)) And _
                            ctxtcdslnomReasoncode.Text.Trim = "" Then
                            If lecdslnomstatus.Text <> "100000004" Then
                                Dim russ As DialogResult = XtraMessageBox.Show("First Nominee name has been changed. Pl provide the Reason Code", "CCM")
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The first nominee's guardian follows the same rule, with the status test
                    ' made before the name comparison; the outcome is the same either way.
                    If dsCheck.Rows(0)("strguardianfirstname").ToString.Trim <> "" Then
                        If lecdslnmguarstatus.Text <> "100000004" Then
                            If CBool((ctxtcdslnmguardianfirstname.Text.Trim() <> dsCheck.Rows(0)("strguardianfirstname").ToString.Trim) Or _
                                (ctxtcdslnmguardianmiddlename.Text.Trim() <> dsCheck.Rows(0)("strguardianmiddlename").ToString.Trim) Or _
                                (ctxtcdslnmguardianlastname.Text.Trim() <> dsCheck.Rows(0)("strguardianlastname").ToString.Trim)) And _
                                ctxtcdslnmguarReasoncode.Text.Trim = "" Then
                                Dim russ As DialogResult = XtraMessageBox.Show("Guardian name of the First Nominee has been changed. Pl provide the Reason Code", "CCM")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Same lookup and rules for the second nominee, selected by 2 and compared with
                ' the second-nominee boxes and their own status and reason-code fields.
                vStrClientCodes = cGroup.getcdslnomineedetails(GV.User, 1, ctxtclientcode.Text.Trim(), clientcode, 2, GV.dbname)
                dsCheck = GV.FillDataSet(vStrClientCodes, GV.dbname)
                If dsCheck.Rows.Count > 0 Then
                    If dsCheck.Rows(0)("strnomineefirstname").ToString.Trim <> "" Then
                        If CBool((ctxtcdsl2ndnomfirstname.Text.Trim() <> dsCheck.Rows(0)("strnomineefirstname").ToString.Trim) Or _
                            (ctxtcdsl2ndnommiddlename.Text.Trim() <> dsCheck.Rows(0)("strnomineemiddlename").ToString.Trim) Or _
                            (ctxtcdsl2ndnomlastname.Text.Trim() <> dsCheck.Rows(0)("strnomineelastname").ToString.Trim)) And _
                            ctxtcdsl2ndnomReasoncode.Text.Trim = "" Then
                            If lecdsl2nmstatus.Text <> "100000004" Then
                                Dim russ As DialogResult = XtraMessageBox.Show("Second Nominee name has been changed. Pl provide the Reason Code", "CCM")
                                Exit Sub
                            End If
                        End If
                    End If
                    If dsCheck.Rows(0)("strguardianfirstname").ToString.Trim <> "" Then
                        If lecdsl2ndnmguarstatus.Text <> "100000004" Then
                            If CBool((ctxtcdsl2ndnmguarfirstname.Text.Trim() <> dsCheck.Rows(0)("strguardianfirstname").ToString.Trim) Or _
                                (ctxtcdsl2ndnmguarmiddlename.Text.Trim() <> dsCheck.Rows(0)("strguardianmiddlename").ToString.Trim) Or _
                                (ctxtcdsl2ndnmguarlastname.Text.Trim() <> dsCheck.Rows(0)("strguardianlastname").ToString.Trim)) And _
                                ctxtcdsl2ndnmguarReasoncode.Text.Trim = "" Then
                                Dim russ As DialogResult = XtraMessageBox.Show("Guardian name of the Second Nominee has been changed. Pl provide the Reason Code", "CCM")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Same again for the third nominee, selected by 3.
                vStrClientCodes = cGroup.getcdslnomineedetails(GV.User, 1, ctxtclientcode.Text.Trim(), clientcode, 3, GV.dbname)
                dsCheck = GV.FillDataSet(vStrClientCodes, GV.dbname)
                If dsCheck.Rows.Count > 0 Then
                    If dsCheck.Rows(0)("strnomineefirstname").ToString.Trim <> "" Then
                        If CBool((ctxtcdsl3rdnomfirstname.Text.Trim() <> dsCheck.Rows(0)("strnomineefirstname").ToString.Trim) Or _
                                (ctxtcdsl3rdnommiddlename.Text.Trim() <> dsCheck.Rows(0)("strnomineemiddlename").ToString.Trim) Or _
                                (ctxtcdsl3rdnomlastname.Text.Trim() <> dsCheck.Rows(0)("strnomineelastname").ToString.Trim)) And _
                                ctxtcdsl3rdnomReasoncode.Text.Trim = "" Then
                            If lecdsl3rdnmstatus.Text <> "100000004" Then
                                Dim russ As DialogResult = XtraMessageBox.Show("Third Nominee name has been changed. Pl provide the Reason Code", "CCM")
                                Exit Sub
                            End If
                        End If
                    End If
                    If dsCheck.Rows(0)("strguardianfirstname").ToString.Trim <> "" Then
                        If lecdsl3rdnmguarstatus.Text <> "100000004" Then
                            If CBool((ctxtcdsl3rdnmguarfirstname.Text.Trim() <> dsCheck.Rows(0)("strguardianfirstname").ToString.Trim) Or _
                                (ctxtcdsl3rdnmguarmiddlename.Text.Trim() <> dsCheck.Rows(0)("strguardianmiddlename").ToString.Trim) Or _
                                (ctxtcdsl3rdnmguarlastname.Text.Trim() <> dsCheck.Rows(0)("strguardianlastname").ToString.Trim)) And _
                                ctxtcdsl3rdnmguarReasoncode.Text.Trim = "" Then
                                Dim russ As DialogResult = XtraMessageBox.Show("Guardian name of the Third Nominee has been changed. Pl provide the Reason Code", "CCM")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' For grid nominees, each row is looked up by passing its Nominee Name cell text
                ' where the fixed blocks above pass 1, 2 or 3. The same name and reason-code rule
                ' is then applied per row.
                For intRow = 0 To grvwcdslnominee.RowCount - 1
                    j = CInt(Val(grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim()))
                    vStrClientCodes = cGroup.getcdslnomineedetails(GV.User, 1, ctxtclientcode.Text.Trim(), clientcode, grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim(), GV.dbname)
                    dsCheck = GV.FillDataSet(vStrClientCodes, GV.dbname)
                    If dsCheck.Rows.Count > 0 Then
                        If dsCheck.Rows(0)("strnomineefirstname").ToString.Trim <> "" Then
                            If CBool((grvwcdslnominee.GetRowCellValue(intRow, "First Name").ToString().Trim() <> dsCheck.Rows(0)("strnomineefirstname").ToString.Trim) Or _
                                (grvwcdslnominee.GetRowCellValue(intRow, "Middle Name").ToString().Trim() <> dsCheck.Rows(0)("strnomineemiddlename").ToString.Trim) Or _
                                (grvwcdslnominee.GetRowCellValue(intRow, "Last Name").ToString().Trim() <> dsCheck.Rows(0)("strnomineelastname").ToString.Trim)) And _
                                grvwcdslnominee.GetRowCellValue(intRow, "Reason Code").ToString().Trim = "" Then
                                ' For grid rows, the skip value 100000004 is read from the row's
                                ' own Minor cell instead of from a status lookup.
                                If grvwcdslnominee.GetRowCellValue(intRow, "Minor").ToString().Trim <> "100000004" Then
                                    Dim russ As DialogResult = XtraMessageBox.Show("Name of the Nominee " & grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & " has been changed. Pl provide the Reason Code", "CCM")
                                    Exit Sub
                                End If
                            End If
                        End If
                        If dsCheck.Rows(0)("strguardianfirstname").ToString.Trim <> "" Then
                            ' The guardian row comes from grvwcdslnmguardian at the same index as
                            ' the nominee row, so both grids must hold the same nominees in the
                            ' same order.
                            If grvwcdslnmguardian.GetRowCellValue(intRow, "Minor").ToString().Trim <> "100000004" Then
                                If CBool((grvwcdslnmguardian.GetRowCellValue(intRow, "First Name").ToString().Trim() <> dsCheck.Rows(0)("strguardianfirstname").ToString.Trim) Or _
                                    (grvwcdslnmguardian.GetRowCellValue(intRow, "Middle Name").ToString().Trim() <> dsCheck.Rows(0)("strguardianmiddlename").ToString.Trim) Or _
                                    (grvwcdslnmguardian.GetRowCellValue(intRow, "Last Name").ToString().Trim() <> dsCheck.Rows(0)("strguardianlastname").ToString.Trim)) And _
                                    grvwcdslnmguardian.GetRowCellValue(intRow, "Reason Code").ToString().Trim = "" Then
                                    XtraMessageBox.Show("Name of the Guardian " & grvwcdslnmguardian.GetRowCellValue(intRow, "Guardian Name").ToString().Trim() & " has been changed. Pl provide the Reason Code", "CCM")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                    ' The per-row content checks run for every grid row, whether or not a lookup
                    ' row came back. The order is relationship, ratio, fully blank details, Input
                    ' Chk, then a minor's guardian.
                    If grvwcdslnominee.GetRowCellValue(intRow, "Relationshiptype").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl check the details of the Nominee : " & grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & " (CDSL)")
                        Exit Sub
                    End If
                    ' A blank New Ratio stops here, before the all-blank rule that follows, so a
                    ' row lacking everything is reported as missing its ratio.
                    If grvwcdslnominee.GetRowCellValue(intRow, "New Ratio").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the ratio of the Nominee : " & grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & " (CDSL)")
                        Exit Sub
                    End If
                    If grvwcdslnominee.GetRowCellValue(intRow, "New Ratio").ToString().Trim() = "" And grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() = "" And _
                             grvwcdslnominee.GetRowCellValue(intRow, "Guardian Category").ToString().Trim() = "" And grvwcdslnominee.GetRowCellValue(intRow, "Address1").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the details of the Nominee : " & grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & ".")
                        Exit Sub
                    End If
                    ' Input Chk must be non-blank. Only when it is filled does the ElseIf test a
                    ' Minor value of "1" against a blank Guardian Name.
                    If grvwcdslnominee.GetRowCellValue(intRow, "Input Chk").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl check the input of the Nominee : " & grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim())
                        Exit Sub
                    ElseIf CBool(grvwcdslnominee.GetRowCellValue(intRow, "Minor").ToString().Trim() = "1" And grvwcdslnominee.GetRowCellValue(intRow, "Guardian Name").ToString().Trim() = "") Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the Guardian details of the Nominee : " & grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & " as the Nominee is a Minor", "CCM")
                        Exit Sub
                    End If
                Next
                ' From here, the first CDSL nominee's email, phone, ID and relationship are
                ' required without testing whether a first name is filled. The second and third
                ' nominees below are checked only when named.
                If ctxtcdslnomineeEmail.Text.Trim() = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the Email Id of the First Nominee")
                    Exit Sub
                End If
                If ctxtcdslnomineePhone.Text.Trim() = "" Then
                    XtraMessageBox.Show("Pl provide the Phone number of the First Nominee")
                    ctxtcdslnomineePhone.Focus()
                    Exit Sub
                End If
                ' Any one of the four ID boxes is enough; the prompt shows only when all four are
                ' blank.
                If ctxtcdslnomineepan.Text.Trim() = "" And ctxtcdslnomineeDriving.Text.Trim() = "" And ctxtcdslnomineePassport.Text.Trim() = "" And ctxtcdslnomineeuid.Text.Trim() = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl provide any one of PAN / Driving Licence / Passport / UID of the First Nominee")
                    Exit Sub
                End If
                ' An EditValue of Nothing is read as an empty string, so an unselected lookup
                ' shows this prompt.
                If Convert.ToString(lecdslnomrelation.EditValue).Trim() = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Relationship of the First Nominee")
                    lecdslnomrelation.Focus()
                    Exit Sub
                End If
                ' Each named nominee or guardian needs a residual flag. The first one missing is
                ' reported, in the order first, second and third nominee, then their guardians.
                If ctxtcdslnomineefirstname.Text.Trim() <> "" And lecdslnomresidualflag.EditValue = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Residual Flag of the First Nominee", "CCM")
                    Exit Sub
                End If
                If ctxtcdsl2ndnomfirstname.Text.Trim() <> "" And lecdslshnomresidualflag.EditValue = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Residual Flag of the Second Nominee", "CCM")
                    Exit Sub
                End If
                If ctxtcdsl3rdnomfirstname.Text.Trim() <> "" And lecdslthnomresidualflag.EditValue = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Residual Flag of the Third Nominee", "CCM")
                    Exit Sub
                End If
                If ctxtcdslnmguardianfirstname.Text.Trim() <> "" And lecdslgurresidualflag.EditValue = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Residual Flag of the Guardian of First Nominee", "CCM")
                    Exit Sub
                End If
                If ctxtcdsl2ndnmguarfirstname.Text.Trim() <> "" And lecdslshgurresidualflag.EditValue = "" Then
                    XtraMessageBox.Show("Pl select the Residual Flag of the Guardian of Second Nominee", "CCM")
                    Exit Sub
                End If
                If ctxtcdsl3rdnmguarfirstname.Text.Trim() <> "" And lecdslthgurresidualflag.EditValue = "" Then
                    XtraMessageBox.Show("Pl select the Residual Flag of the Guardian of Third Nominee", "CCM")
                    Exit Sub
                End If
                ' Second nominee, only when its first name is filled: email, phone, any one ID,
                ' then relationship.
                If ctxtcdsl2ndnomfirstname.Text.Trim() <> "" And ctxtcdsl2ndnomEmail.Text.Trim() = "" Then
                    XtraMessageBox.Show("Pl provide the Email Id of the Second Nominee")
                    Exit Sub
                End If
                If ctxtcdsl2ndnomfirstname.Text.Trim() <> "" And ctxtcdsl2ndnomPhone.Text.Trim() = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the Phone number of the Second Nominee")
                    Exit Sub
                End If
                If ctxtcdsl2ndnomfirstname.Text.Trim() <> "" And (ctxtcdsl2ndnompan.Text.Trim() = "" And ctxtcdsl2ndnmDriving.Text.Trim() = "" And ctxtcdsl2ndnmpassport.Text.Trim() = "" And ctxtcdsl2ndnomuid.Text.Trim() = "") Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl provide any one of PAN / Driving Licence / Passport / UID of the Second Nominee")
                    Exit Sub
                End If
                If ctxtcdsl2ndnomfirstname.Text.Trim() <> "" And lecdslshnomrelation.EditValue = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Relationship of the Second Nominee")
                    lecdslshnomrelation.Focus()
                    Exit Sub
                End If
                ' When a second nominee is named, the first nominee's residual flag is tested
                ' again, this time through its Text rather than its EditValue.
                If ctxtcdsl2ndnomfirstname.Text.Trim() <> "" And lecdslnomresidualflag.Text = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Residual Flag of the First Nominee", "CCM")
                    Exit Sub
                End If
                ' The third-nominee rules follow the second: email, phone, any one ID, then
                ' relationship.
                If ctxtcdsl3rdnomfirstname.Text.Trim() <> "" And ctxtcdsl3rdnomEmail.Text.Trim() = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the Email Id of the Third Nominee")
                    Exit Sub
                End If
                If ctxtcdsl3rdnomfirstname.Text.Trim() <> "" And ctxtcdsl3rdnomPhone.Text.Trim() = "" Then
                    XtraMessageBox.Show("Pl provide the Phone number of the Third Nominee")
                    Exit Sub
                End If
                If ctxtcdsl3rdnomfirstname.Text.Trim() <> "" And (ctxtcdsl3rdnompan.Text.Trim() = "" And ctxtcdsl3rdnmDrivinglic.Text.Trim() = "" And ctxtcdsl3rdnmpassport.Text.Trim() = "" And ctxtcdsl3rdnomuid.Text.Trim() = "") Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl provide any one of PAN / Driving Licence / Passport / UID of the Third Nominee")
                    Exit Sub
                End If
                If ctxtcdsl3rdnomfirstname.Text.Trim() <> "" And lecdslthnomrelation.EditValue = "" Then
                    Dim russ As DialogResult = XtraMessageBox.Show("Pl select the Relationship of the Third Nominee")
                    lecdslnomrelation.Focus()
                    Exit Sub
                End If

                ' Types 2 and 3 only: the third nominee's phone and ISD code must be given
                ' together or both left blank.
                If ntxgptrantype = 2 Or ntxgptrantype = 3 Then
                    If ctxtcdsl3rdnomPhone.Text.Trim() <> "" And ctxtcdsl3rdnomISDno.Text.Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the ISD code of the Phone number of the Third Nominee", "CCM")
                        Exit Sub
                    End If
                    If ctxtcdsl3rdnomPhone.Text.Trim() = "" And ctxtcdsl3rdnomISDno.Text.Trim() <> "" Then
                        XtraMessageBox.Show("ISD code is provided without the Phone number of the Third Nominee", "CCM")
                        Exit Sub
                    End If
                    ' The percentage-of-shares rules run only if at least one of the three
                    ' percentage boxes is filled. If all three are blank, the grid percentages are
                    ' not totalled at all.
                    If ctxtcdslnomperofshares.Text.Trim() <> "" Or ctxtcdslshnomperofshares.Text.Trim() <> "" Or ctxtcdslthnomperofshares.Text.Trim() <> "" Then
                        For intRow = 0 To grvwcdslnominee.RowCount - 1
                            ' i sums the grid's New Ratio cells. A row with a first name and a
                            ' blank ratio only warns and adds 0.
                            i = CDec(Val(grvwcdslnominee.GetRowCellValue(intRow, "New Ratio").ToString().Trim())) + i
                            If grvwcdslnominee.GetRowCellValue(intRow, "First Name").ToString().Trim() <> "" And grvwcdslnominee.GetRowCellValue(intRow, "New Ratio").ToString().Trim() = "" Then
                                Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the percentage of shares of the nominee :" & grvwcdslnominee.GetRowCellValue(intRow, "Nominee Name").ToString().Trim(), "Nominee Ratio")
                            End If
                        Next
                        If ctxtcdslnomineefirstname.Text.Trim() <> "" And ctxtcdslnomperofshares.Text.Trim() = "" Then
                            Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the percentage of shares of the First Nominee", "Nominee Ratio")
                            Exit Sub
                        End If
                        If ctxtcdsl2ndnomfirstname.Text.Trim() <> "" And ctxtcdslshnomperofshares.Text.Trim() = "" Then
                            XtraMessageBox.Show("Pl provide the percentage of shares of the Second Nominee", "Nominee Ratio")
                            Exit Sub
                        End If
                        If ctxtcdsl3rdnomfirstname.Text.Trim() <> "" And ctxtcdslthnomperofshares.Text.Trim() = "" Then
                            Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the percentage of shares of the Third Nominee", "Nominee Ratio")
                            Exit Sub
                        End If
                        ' For example, 50, 25 and 25 in the boxes with an empty grid total 100 and
                        ' pass. 50, 25 and 20 total 95, show "less than 100%" and return focus to
                        ' the first percentage box.
                        If (Val(ctxtcdslnomperofshares.Text.Trim()) + Val(ctxtcdslshnomperofshares.Text.Trim()) + Val(ctxtcdslthnomperofshares.Text.Trim()) + Val(i) > 100) Then
                            Dim russ As DialogResult = XtraMessageBox.Show("Total percentage of shares of the Nominees exceeds 100%", "CCM")
                            ctxtcdslnomperofshares.Focus()
                            Exit Sub
                        ElseIf Val(ctxtcdslnomperofshares.Text.Trim()) + Val(ctxtcdslshnomperofshares.Text.Trim()) + Val(ctxtcdslthnomperofshares.Text.Trim()) + Val(i) < 100 Then
                            Dim dsdy As DialogResult = XtraMessageBox.Show("Total percentage of shares of the Nominees is less than 100%", "CCM")
                            ctxtcdslnomperofshares.Focus()
                            Exit Sub
                        End If
                    End If
                    '*************************************** CDSL Nominee Validations Ends *********************************************
                End If
            End If
            ' NSDL contact and ID rules for types 4 and 5, each applied only when that nominee's
            ' name is filled. The first nominee is checked for email before mobile; the second and
            ' third are checked for mobile before email.
            If ntxgptrantype = 4 Or ntxgptrantype = 5 Then
                If ctxtnsdlnomineename.Text.Trim() <> "" And ctxtnsdl1stnompan.Text.Trim() = "" And ctxtnsdl1stnomaadhaarid.Text.Trim() = "" And ctxtnsdlnmpassport.Text.Trim() = "" And ctxtnsdlnmdrivinglic.Text.Trim() = "" Then
                    Dim dapdft As DialogResult = XtraMessageBox.Show("Pl provide any one of PAN / Aadhaar / Passport / Driving Licence of the First Nominee")
                    Exit Sub
                End If
                If ctxtnsdlnomineename.Text.Trim() <> "" And ctxtnsdl1stnomnemailid.Text.Trim() = "" Then
                    XtraMessageBox.Show("Pl provide the Email Id of the First Nominee")
                    Exit Sub
                End If
                If ctxtnsdlnomineename.Text.Trim() <> "" And ctxtnsdl1stnomnmobileno.Text.Trim() = "" Then
                    XtraMessageBox.Show("Pl provide the Mobile number of the First Nominee")
                    Exit Sub
                End If

                ' The second and third NSDL nominees follow the same ID rule as the first: any one
                ' of PAN, Aadhaar, passport or driving licence.
                If ctxtnsdl2ndnomname.Text.Trim() <> "" And ctxtnsdl2ndnompan.Text.Trim() = "" And ctxtnsdl2ndnomaadhaarid.Text.Trim() = "" And ctxtnsdl2ndnmpassportno.Text.Trim() = "" And ctxtnsdl2ndnmdrivinglic.Text.Trim() = "" Then
                    Dim dapdft As DialogResult = XtraMessageBox.Show("Pl provide any one of PAN / Aadhaar / Passport / Driving Licence of the Second Nominee")
                    Exit Sub
                End If
                If ctxtnsdl2ndnomname.Text.Trim() <> "" And ctxtnsdl2ndnomnmobileno.Text.Trim() = "" Then
                    Dim dapdwt As DialogResult = XtraMessageBox.Show("Pl provide the Mobile number of the Second Nominee")
                    Exit Sub
                End If
                If ctxtnsdl2ndnomname.Text.Trim() <> "" And ctxtnsdl2ndnomnemailid.Text.Trim() = "" Then
                    Dim dapdwt As DialogResult = XtraMessageBox.Show("Pl provide the Email Id of the Second Nominee")
                    Exit Sub
                End If

                If ctxtnsdl3rdnomname.Text.Trim() <> "" And ctxtnsdl3rdnompan.Text.Trim() = "" And ctxtnsdl3rdnomaadhaarid.Text.Trim() = "" And ctxtnsdl3rdnmpassportno.Text.Trim() = "" And ctxtnsdl3rdnmDrivinglic.Text.Trim() = "" Then
                    Dim dapdft As DialogResult = XtraMessageBox.Show("Pl provide any one of PAN / Aadhaar / Passport / Driving Licence of the Third Nominee")
                    Exit Sub
                End If
                If ctxtnsdl3rdnomname.Text.Trim() <> "" And ctxtnsdl3rdnomnmobileno.Text.Trim() = "" Then
                    XtraMessageBox.Show("Pl provide the Mobile number of the Third Nominee")
                    Exit Sub
                End If
                If ctxtnsdl3rdnomname.Text.Trim() <> "" And ctxtnsdl3rdnomnemailid.Text.Trim() = "" Then
                    XtraMessageBox.Show("Pl provide the Email Id of the Third Nominee")
                    Exit Sub
                End If
                ' Every NSDL grid row must have a Reason Code and a relationship. It also needs at
                ' least one of first name, last name, guardian category and address, and a
                ' Category when Minor is "1". The first failing rule across the rows is reported.
                For intRow = 0 To grvwnsdlnom.RowCount - 1
                    If grvwnsdlnom.GetRowCellValue(intRow, "Reason Code").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl check the details of the Nominee : " & grvwnsdlnom.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & " (NSDL)")
                        Exit Sub
                    End If
                    If grvwnsdlnom.GetRowCellValue(intRow, "Relationshiptype").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the Relationship of the Nominee : " & grvwnsdlnom.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & " (NSDL)")
                        Exit Sub
                    End If
                    If grvwnsdlnom.GetRowCellValue(intRow, "First Name").ToString().Trim() = "" And grvwnsdlnom.GetRowCellValue(intRow, "Last Name").ToString().Trim() = "" And grvwnsdlnom.GetRowCellValue(intRow, "Guardian Category").ToString().Trim() = "" And grvwnsdlnom.GetRowCellValue(intRow, "Nominee Address").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the details of the Nominee : " & grvwnsdlnom.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & "!")
                        Exit Sub
                    End If
                    If grvwnsdlnom.GetRowCellValue(intRow, "Minor").ToString().Trim() = "1" And grvwnsdlnom.GetRowCellValue(intRow, "Category").ToString().Trim() = "" Then
                        Dim russ As DialogResult = XtraMessageBox.Show("Pl provide the Guardian Category of the minor Nominee : " & grvwnsdlnom.GetRowCellValue(intRow, "Nominee Name").ToString().Trim() & " (NSDL)")
                        Exit Sub
                    End If

                Next
            End If
            '''''''''''''''''''''''''''''''''''''''''''''
            If GV.OSclsGeneral(16) = "Y" Then
                ' Runs only when entry 16 of GV.OSclsGeneral is "Y". A customer sub-status of
                ' DECEASED defers to cld_PAN_JT_Customer_Check, and a True result stops the sub;
                ' any other status skips that call.
                If lecdslcustsubstatus.Text.ToString.ToUpper = "DECEASED" Then
                    'in case customer deceased - SR should not allowed to create
                    PhyTrans = cld_PAN_JT_Customer_Check()

                    If PhyTrans Then
                        Dim daly As DialogResult = XtraMessageBox.Show("Customer is deceased.Kindly verify the details of primary holder/Joint holder(s).SR cannot be created", "CCM")
                        Exit Sub
                    End If
                End If
                '' check if any of the nominee address is invalid
                If ctxtldnomineeaddress1.Text <> "" And ctxtldnomineepin.Text.Length < 6 Then
                    ' Each nominee address with its first line filled needs a pin of at least six
                    ' characters. Only the length is tested, so a blank pin fails and any six
                    ' characters pass; focus moves to the pin box that failed.
                    XtraMessageBox.Show("Please check the pincode entered for the Nominee Address!", "CCM")
                    ctxtldnomineepin.Focus()
                    Exit Sub
                End If
                If ctxtcdsl2ndnomaddress1.Text <> "" And ctxtcdsl2ndnompin.Text.Length < 6 Then
                    Dim dali As DialogResult = XtraMessageBox.Show("Please check the pincode entered for the Nominee Address!", "CCM")
                    ctxtcdsl2ndnompin.Focus()
                    Exit Sub
                End If
                If ctxtcdsl3rdnomaddress1.Text <> "" And ctxtcdsl3rdnompin.Text.Length < 6 Then
                    Dim dali As DialogResult = XtraMessageBox.Show("Please check the pincode entered for the Nominee Address!", "CCM")
                    ctxtcdsl3rdnompin.Focus()
                    Exit Sub
                End If
                If ctxtnsdlnomineeaddress1.Text <> "" And ctxtnsdlnomineepin.Text.Length < 6 Then
                    Dim dali As DialogResult = XtraMessageBox.Show("Please check the pincode entered for the Nominee Address!", "CCM")
                    ctxtnsdlnomineepin.Focus()
                    Exit Sub
                End If
                If ctxtnsdl2ndnomaddress1.Text <> "" And ctxtnsdl2ndnompincode.Text.Length < 6 Then
                    Dim dali As DialogResult = XtraMessageBox.Show("Please check the pincode entered for the Nominee Address!", "CCM")
                    ctxtnsdl2ndnompincode.Focus()
                    Exit Sub
                End If
                If ctxtnsdl3rdnomaddress1.Text <> "" And ctxtnsdl3rdnompincode.Text.Length < 6 Then
                    XtraMessageBox.Show("Please check the pincode entered for the Nominee Address!", "CCM")
                    ctxtnsdl3rdnompincode.Focus()
                    Exit Sub
                End If
            End If
            ' Reached only after all applicable checks pass; cbui_visibleEnable is called before
            ' the confirmation prompt is shown.
            cbui_visibleEnable()
            ' The DialogResult is stored in the String strConfirm and compared back against
            ' DialogResult values in the branches below.
            strConfirm = XtraMessageBox.Show("Are you sure you want to transmit the Nominee details?", "Confirm Transmission Of " & Me.Text, MessageBoxButtons.YesNoCancel)
            If strConfirm = DialogResult.Yes Then
                ' On Yes, the client's dealer permission is checked first. A False result leaves
                ' the form unchanged, with no success message.
                If Not cld_CheckDEALER_Allowed(clientcode) Then ''Checks whether the dealer is allowed the PC in CDSL
                    Exit Sub
                End If
                Dim vPANDetailsCode As String = String.Empty
                Dim vdtPanPAS As New DataTable
                Dim vThirdholderpanCode As Integer = 0
                Dim vSecondholderpanCode As Integer = 0

                ' With PAN-wise update ticked, the lookup's selected values are split on ";" and
                ' each client code is looked up. The third-holder code of each returned row must
                ' also pass the dealer check, and one failure stops the whole transmission. Codes
                ' that return no row are skipped.
                If chkPANwiseUpdate.Checked = True Then
                    vPANDetailsCode = lePANClientDetails.SelectedValues
                    If vPANDetailsCode.Trim <> "" Then
                        Dim arrPanClientCode() As String = Split(vPANDetailsCode, ";")
                        For Each item As String In arrPanClientCode
                            Dim vStrPANDetails As String = cGroup.getnomineedetail(GV.User, 3, item, "", GV.dbname)
                            vdtPanPAS = GV.FillDataSet(vStrPANDetails, GV.dbname)
                            If vdtPanPAS.Rows.Count > 0 Then
                                vThirdholderpanCode = CInt(vdtPanPAS.Rows(0)("ThirdHolderCode"))
                                vSecondholderpanCode = CInt(vdtPanPAS.Rows(0)("SecondHolderCode"))
                                If Not cld_CheckDEALER_Allowed(vThirdholderpanCode) Then Exit Sub
                            End If
                        Next
                    End If
                End If

                ' On success, after the message, the LD editors are switched off through
                ' clsLD.LD_EnableChange and the four nominee and guardian grid controls are
                ' disabled, so the details cannot be edited after transmission.
                XtraMessageBox.Show("Nominee details transmitted successfully", Me.Text)
                clsLD.LD_EnableChange(Me, False)
                grconcdslnominee.Enabled = False
                grconcdslnmguardian.Enabled = False
                GrconnsdlNom.Enabled = False
                grconnsdlguar.Enabled = False
                ' Menu items tagged cmdTransmit are hidden and every other item is shown;
                ' cmdTransmit itself is left enabled.
                For Each cmi As Object In brMainMenu.Items
                    If cmi.tag = "cmdTransmit" Then
                        cmi.Visible = False
                        cmdTransmit.Enabled = True
                    Else
                        cmi.Visible = True
                    End If
                Next
            ElseIf strConfirm = DialogResult.No Then
                ' No leaves the form as it is; Cancel hands control to clddivoa007.
                Exit Sub
            ElseIf strConfirm = DialogResult.Cancel Then
                clddivoa007()
            End If
        Catch ex As Exception
            ' Only the stack trace goes to the log; GV.ReportError receives the full exception
            ' together with the form.
            Logger.WriteLog(LogCategory.General, ex.StackTrace)
            GV.ReportError(ex, Me)
        End Try
    End Sub

End Class
