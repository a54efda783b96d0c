' Validates the date-of-birth editor and spreads the result to the other customer detail panels,
' and switches the dummy-record grid between read-only and editable. The validator looks up the
' client's row in ClClientMinor and compares the entered date with its clclbecome18 date,
' cancelling the edit for under-18 entries. It then sets or clears the minor flag and the CDSL
' guardian controls according to account type and product. Finally it copies the date into the LD
' and CDSL panels and, for the passport module, writes a computed age into the first row of a
' specs grid. Option Compare Text makes every string "=" and Select Case test below
' case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Age in whole completed years, set only on the passport-module path of the date validator and
    ''' pushed into the specs grid.
    ''' </summary>
    Private Claclage As Integer

    Private Sub ddpgendob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpgendob.Validating

        Dim ltblAge As DataTable
        Dim lcsql As String

        Dim lcErrmsg As String ' Output variable
        Dim rc As DialogResult

        lcErrmsg = String.Empty

        ' With no customer id loaded, validation does nothing and the edit is always accepted.
        If ucustomerbasic.Lccustomerid = "" Then

        Else

            If ucustomerbasic.lcmode = "VIEW" Then Return

            Try


                If ddpgendob.Text <> "" Then
                    lcsql = String.Empty
                    lcsql += "Select Clclage,clclbecome18"
                    ' The entered date is formatted with the invariant culture to match the
                    ' 'YYYY-MM-DD' mask, so 15 March 2001 becomes '2001-03-15' whatever the UI
                    ' culture is. Text that is not a date sends NULL into Months_Between.
                    lcsql += ",trunc(Months_Between(" + If(IsDate(ddpgendob.Text), "TO_DATE('" + CDate(ddpgendob.Text).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture) + "','YYYY-MM-DD')", "NULL") + ",clclDOBInc),0) Year ,Clclminorflag "
                    ' Doubling single quotes keeps the customer id inside the SQL string literal.
                    lcsql += " from ClClientMinor where Clclcid='" + ucustomerbasic.Lccustomerid.Replace("'", "''") + "'"
                    If gImporttransaction = 1 Then
                        gSerialNumberUpload = Rnd()
                        lcsql = lcsql + " BEGIN DBMS_LOCK.SLEEP(" + gSerialNumberUpload
                        Logger.WriteLog(LogCategory.Debug, "Getage: " + lcsql)
                        lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<sql-encryption-key>")

                    End If

                    ' If this returns Nothing or no rows, every age check is skipped, but the LD,
                    ' CDSL and passport steps below still run.
                    ltblAge = GeneralProc.ExecQuery(lcsql, glCMSProcessingschema, gLsusrnm, gLccmsval(0), lcErrmsg, gImporttransaction)
                    If ltblAge IsNot Nothing Then

                        If ltblAge.Rows.Count > 0 Then

                            ' A birth date later than the stored turns-18 date is rejected, and
                            ' focus stays on the editor. If either value is not a valid date,
                            ' CDate throws, the Catch only logs it, and the edit is accepted.
                            If CDate(ddpgendob.Text) > CDate(ltblAge.Rows(0)("clclbecome18")) Then


                                rc = XtraMessageBox.Show("Client age is below 18!..you can prepare document. Main client Details only if age is greater than 18!..", "Message")

                                e.Cancel = True
                                ddpgendob.Focus()
                                Exit Sub
                            ElseIf Month(CDate(ddpgendob.Text)) > 12 Then

                                XtraMessageBox.Show("Kindly Enter the Proper Date", "Message")

                            End If

                            ' The clclage column is read as a date here, and a value after
                            ' clclbecome18 takes the minor-flag branch.
                            If CDate(ltblAge.Rows(0)("clclage")) > CDate(ltblAge.Rows(0)("clclbecome18")) Then
                                If gModuleList(16) = "PASSPORT MODULE" Then

                                    ' This only warns. The edit is not cancelled, so execution
                                    ' continues to the flag logic.
                                    If ucustomerbasic.leAcType.EditValue = 1 Or ucustomerbasic.leAcType.EditValue = 3 Or ucustomerbasic.leAcType.EditValue = 5 Or ucustomerbasic.leAcType.EditValue = 7 Then

                                        rc = XtraMessageBox.Show("Age is more than 65..Not allowed to open Account...", "Message")


                                    End If

                                End If

                                If gModuleList(16) = "INSURANCE MODULE" Then

                                    ' The lien flag must read "Unlock", ignoring case and
                                    ' surrounding spaces. Anything else blocks leaving the field.
                                    If leGenprefix.Text.Trim <> "Unlock" Then

                                        rc = XtraMessageBox.Show("Based on the Age of the Client Only Unlock Lien Flag is Allowed, Kindly change the Lien Flag Earlier", "Message")
                                        e.Cancel = True
                                        ddpgendob.Focus()
                                        Exit Sub

                                    End If

                                End If

                                ' The flag is checked first, and the product tests below may clear
                                ' it again.
                                chkGenclminorflag.CheckState = CheckState.Checked

                                ' The sets 2,3,6,7 here and 1,3,5,7 further down are exactly the
                                ' values 1–7 with the 2-bit or the 1-bit set. A type of 3
                                ' therefore updates both the CDSL and the LD controls, while 4 and
                                ' 5 fall through to the NSDL test.
                                If lnaccounttype = 2 Or lnaccounttype = 3 Or lnaccounttype = 6 Or lnaccounttype = 7 Then
                                    If ucustomerbasic.loUsrCDSLDetails.ntxtcdslproduct.Text = "PMS" Or ucustomerbasic.loUsrCDSLDetails.ntxtcdslproduct.Text = "Mutual Fund" Or ucustomerbasic.loUsrCDSLDetails.ntxtcdslproduct.Text = "IPO" Or ucustomerbasic.loUsrCDSLDetails.ntxtcdslproduct.Text = "SGB" Or ucustomerbasic.loUsrCDSLDetails.ntxtcdslproduct.Text = "Securities Lending" Or ucustomerbasic.loUsrCDSLDetails.ntxtcdslproduct.Text = "Equity Advisory" Then

                                        chkGenclminorflag.CheckState = CheckState.Unchecked

                                        ucustomerbasic.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                                    Else
                                        ucustomerbasic.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True
                                    End If

                                ElseIf lnaccounttype = 4 Or lnaccounttype = 5 Then

                                    ' The NSDL category is tested before the subtype. A match on
                                    ' either clears the flag, but this path never touches the
                                    ' guardian group.
                                    If ucustomerbasic.loUsrNSDLDetails.lensdlcategorytype.Text = "PMS" Or ucustomerbasic.loUsrNSDLDetails.lensdlcategorytype.Text = "Corporate Bond" Or ucustomerbasic.loUsrNSDLDetails.lensdlcategorytype.Text = "Alternate Investment Fund" Then
                                        chkGenclminorflag.CheckState = CheckState.Unchecked
                                    ElseIf ucustomerbasic.loUsrNSDLDetails.lensdlcategorysubtype.Text = "MF Withdrawal" Or ucustomerbasic.loUsrNSDLDetails.lensdlcategorysubtype.Text = "Mutual Funds" Then

                                        chkGenclminorflag.CheckState = CheckState.Unchecked

                                    End If

                                End If
                            Else

                                ' When the client is not a minor, the CDSL guardian section is
                                ' disabled and its inputs are emptied.
                                chkGenclminorflag.CheckState = CheckState.Unchecked

                                If lnaccounttype = 2 Or lnaccounttype = 3 Or lnaccounttype = 6 Or lnaccounttype = 7 Then

                                    ucustomerbasic.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False

                                    ' Empty-space items carry no control, so they are skipped.
                                    ' Matching uses the exact type name, so subclasses of these
                                    ' editors are left untouched.
                                    For Each loctrl As Object In ucustomerbasic.loUsrCDSLDetails.grpcdslguardiandetails.Items
                                        If Not TypeOf loctrl Is EmptySpaceItem Then
                                            Dim ctrlname As String
                                            ctrlname = loctrl.Control.GetType().Name

                                            If ctrlname = "TextEdit" OrElse ctrlname = "DateEdit" Then
                                                loctrl.Control.Enabled = False
                                                loctrl.Control.Text = ""
                                            ElseIf ctrlname = "LookUpEdit" Then
                                                ' Lookups are only disabled, so they keep their
                                                ' selected value.
                                                loctrl.Control.Enabled = False
                                            ElseIf ctrlname = "CheckEdit" Then
                                                loctrl.Control.Enabled = False
                                                loctrl.Control.Text = ""
                                                loctrl.Control.EditValue = ""
                                            End If
                                        End If
                                    Next loctrl

                                End If
                            End If

                            If ucustomerbasic.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription <> "" Then

                                ' This takes the 4th character of the description. With "ABCH…" it
                                ' reads "H" and clears the flag, overriding the branches above. A
                                ' description shorter than 4 characters throws and ends up in the
                                ' Catch.
                                Select Case ucustomerbasic.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
                                    Case "C", "H"
                                        chkGenclminorflag.CheckState = CheckState.Unchecked
                                End Select
                            End If
                        End If
                    End If
                Else
                    ' A blank date is allowed only for the 11_ADMIN role or when the client is
                    ' marked as an institution.
                    If Not (glusrrle = "11_ADMIN" Or chkInstitutionClient.Checked) Then
                        rc = XtraMessageBox.Show("Date of Birth..Cant null", "Message")
                        e.Cancel = True
                        ddpgendob.Focus()
                        Exit Sub
                    End If


                End If
                'LDDetails
                If lnaccounttype = 1 Or lnaccounttype = 3 Or lnaccounttype = 5 Or lnaccounttype = 7 Then ucustomerbasic.loUsrLDDetails.ddplddateofbirthofnonindclient.Text = ddpgendob.Text

                'CDSL Updation of gender
                If lnaccounttype = 2 Or lnaccounttype = 3 Or lnaccounttype = 6 Or lnaccounttype = 7 Then

                    ' The CDSL date is locked even when no date was copied.
                    If ddpgendob.Text <> "" Then ucustomerbasic.loUsrCDSLDetails.ddpcdsldob.DateTime = CDate(ddpgendob.Text)
                    ucustomerbasic.loUsrCDSLDetails.ddpcdsldob.Enabled = False

                End If

                If gModuleList(16) = "PASSPORT MODULE" Then
                    If ddpgendob.Text <> "" Then

                        Dim alDOB As Date = Date.Parse(ddpgendob.Text)
                        ' DateDiff counts calendar-year boundaries, so the next line subtracts one
                        ' year if this year's birthday has not yet come.
                        Claclage = DateDiff(DateInterval.Year, alDOB, Date.Parse(Now.ToString("dd-MMM-yyyy")))
                        ' Example: DOB 20 Dec 2000, today 10 Jun 2066. DateDiff gives 66, and 20
                        ' Dec 2066 is later than today, so the age becomes 65.
                        If alDOB.AddYears(Claclage) > Now.Date Then Claclage -= 1
                        ucustomerbasic.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "Age", Claclage)

                        ' An age of exactly 65 still gets "TR". Only 66 and above gets "NTR".
                        If Claclage > 65 Then

                            ucustomerbasic.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "alkfieldcondition_out", "NTR")
                        Else
                            ucustomerbasic.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "alkfieldcondition_out", "TR")
                        End If
                    End If

                End If

            Catch ex As Exception
                ' Exceptions are logged and swallowed. e.Cancel keeps whatever it held, so an
                ' error normally lets focus leave the editor.
                ThisinsLog(ex, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The grid group stays enabled either way. Only checking the box makes rows editable, shows
    ''' the find panel, and enables the confirm and cancel buttons.
    ''' </summary>
    Private Sub chkselectdummyrecord_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkselectdummyrecord.CheckedChanged
        Try

            If chkselectdummyrecord.CheckState = CheckState.Unchecked Then

                grpdummygrid.Enabled = True
                grVwDummy.OptionsBehavior.Editable = False
                Btncanceldummyrecord.Enabled = False
                Btnconfirmdummyrecord.Enabled = False
                grVwDummy.HideFindPanel()

            Else
                grpdummygrid.Enabled = True
                grVwDummy.OptionsBehavior.Editable = True
                grVwDummy.ShowFindPanel()
                Btncanceldummyrecord.Enabled = True
                Btnconfirmdummyrecord.Enabled = True

            End If

        Catch ex As Exception
            ThisinsLog(ex, Nothing)
        End Try
    End Sub
End Class
