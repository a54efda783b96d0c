' Validates the fields of a customer address form: state, pincode, city and country codes are
' looked up through mobjClsValidate.GetRecord, and an empty result is treated as no match, so the
' handler shows a message, clears the field and refocuses it. F2 on the permanent pincode opens a
' modal search, passing the state and city through shared globals. Key presses on both pincode
' boxes are filtered to integers, while the GST and correspondence address handlers check length
' and content. Option Compare Text makes the =, <> and < comparisons on strings here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.ComponentModel

Partial Public Class usrAddressDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared lookup helper for the Validating and Validated handlers, each of which builds a SQL
    ''' string and passes it with 0 to GetRecord.
    ''' </summary>
    Private mobjClsValidate As clsValidate

    ''' <summary>
    ''' Does nothing until DocNO.mCucat is set and a permanent state is chosen. F2 sets gcFrmTyp and
    ''' the two criteria globals before showing the search, then clears gcFrmTyp so the global does
    ''' not keep this lookup type.
    ''' </summary>
    Private Sub ctxtPerPincode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtPerPincode.KeyDown
        Dim loFrm As frmCommonSearch

        If DocNO.mCucat = "" Then Exit Sub
        If UCase(Trim(lepermstate.EditValue?.ToString)) = "" Then Exit Sub
        If e.KeyCode = Keys.F2 Then
            loFrm = New frmCommonSearch
            gcFrmTyp = "COUNTRY"
            gcCriteriaToSeek = UCase(lepermstate.Text)
            gcCriteriaToSeek2 = UCase(ctxtPerCity.Text)
            loFrm.ShowDialog(Me)
            gcFrmTyp = ""

            If loFrm.pcSearchRetString <> "" Then
                ' With a limit of -1 every delimited field is returned; only the first field, the
                ' pincode, is used.
                Dim laSearchRet() As String = Split(loFrm.pcSearchRetString, gccsvDelimiter1, -1, CompareMethod.Text)
                ctxtPerPincode.Text = laSearchRet(0).ToString
            End If
            loFrm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Runs only for the one-time customer module. The state code and pincode must exist together
    ''' as a row in the state table. Doubling quotes keeps a typed value such as O'Neil inside the
    ''' SQL literal as O''Neil.
    ''' </summary>
    Private Sub ctxtPerPincode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPerPincode.Validating
        Dim lcquery As String = ""
        Dim lcStr As String = ""

        If lcModuleCode(16) = gccModuleCodeCustomerOneTime Then
            lcquery = "Select * from state"
            lcquery += " where cStateCode='" & lepermstate.Text.Trim().Replace("'", "''") & "' and cPin='" & ctxtPerPincode.Text.Trim().Replace("'", "''") & "' "
            lcStr = mobjClsValidate.GetRecord(lcquery, 0)

            If lcStr = "" Then
                XtraMessageBox.Show("Invalid State Code", gcAppHeading)
                ctxtPerPincode.Text = ""
                ctxtPerPincode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pair check as the permanent pincode, applied to the correspondence state and pincode.
    ''' </summary>
    Private Sub ctxtCorrPincode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtCorrPincode.Validating
        Dim lcquery As String = ""
        Dim lcStr As String = ""

        If lcModuleCode(16) = gccModuleCodeCustomerOneTime Then
            lcquery = "Select * from state"
            lcquery += " where cStateCode='" & lecorrstate.Text.Trim().Replace("'", "''") & "' and cPin='" & ctxtCorrPincode.Text.Trim().Replace("'", "''") & "' "
            lcStr = mobjClsValidate.GetRecord(lcquery, 0)

            If lcStr = "" Then
                XtraMessageBox.Show("Invalid State Code", gcAppHeading)
                ctxtCorrPincode.Text = ""
                ctxtCorrPincode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after validation has succeeded, so it cannot cancel; instead it clears the code and
    ''' returns focus. Only the one-time customer module checks the code against the country table.
    ''' </summary>
    Private Sub ctxtPerCountry_Validated(sender As Object, e As System.EventArgs) Handles ctxtPerCountry.Validated
        Dim lcquery As String = ""
        Dim lcStr As String = ""

        If lcModuleCode(16) = gccModuleCodeCustomerOneTime Then
            lcquery += "select * from ("
            lcquery += "select ccon, cnam from country) as a "
            lcquery += "where cCon = '" & ctxtPerCountry.Text.Trim().Replace("'", "''") & "'"

            lcStr = mobjClsValidate.GetRecord(lcquery, 0)

            If lcStr = "" Then
                Dim lcresponse = XtraMessageBox.Show("Invalid Country Code", gcAppHeading)
                ctxtPerCountry.Text = ""
                ctxtPerCountry.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Late-bound on sender. Only the length is tested: a 14-character value shows the error and
    ''' refocuses without clearing, while 15 or more characters pass.
    ''' </summary>
    Private Sub ctxtGstNumber_Validated(sender As Object, e As System.EventArgs) Handles ctxtGstNumber.Validated
        If sender.EditValue IsNot Nothing AndAlso sender.EditValue.Trim <> "" Then
            If sender.EditValue.Length < 15 Then
                Dim gsterr = XtraMessageBox.Show("GST Number Should be 15 digit Number", gcAppHeading, MessageBoxButtons.OK, MessageBoxIcon.Error)
                sender.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only affects employees with the ChildExecutive skill: the group stays editable only for a
    ''' customer edit click with oneditclick set, and otherwise becomes read-only. For other skills
    ''' its state is left as designed.
    ''' </summary>
    Private Sub frmlead_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If gcEmployeeSkill = constt.ChildExecutive Then
            If mCucat = cccCustomerEditClick And oneditclick Then
                LayoutControlGroup1.Enabled = True
            Else
                LayoutControlGroup1.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skipped when mCucat is empty. An unknown city code is cleared and refocused, and any
    ''' exception goes to ErrHandler instead of escaping the event.
    ''' </summary>
    Private Sub ctxtPerCity_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtPerCity.Validating
        Try
            If mCucat = "" Then Exit Sub
            Dim lcStr As String = ""
            Dim lcQry As String = ""

            lcQry += "SELECT cCityName"
            lcQry += " FROM CITY WHERE cCityCode = '" & ctxtPerCity.Text.Trim().Replace("'", "''") & "' "

            lcStr = mobjClsValidate.GetRecord(lcQry, 0)

            If lcStr = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid City Code", gcAppHeading)
                ctxtPerCity.Text = ""
                ctxtPerCity.Focus()
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of the permanent city check for the correspondence city box.
    ''' </summary>
    Private Sub ctxtcitycode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtCorrCity.Validating
        Try
            If mCucat = "" Then Exit Sub
            Dim lcStr As String = ""

            Dim lcQry As String = ""

            lcQry += "SELECT cCityName"
            lcQry += " FROM CITY WHERE cCityCode = '" & ctxtCorrCity.Text.Trim().Replace("'", "''") & "' "

            lcStr = mobjClsValidate.GetRecord(lcQry, 0)

            If lcStr = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid City Code", gcAppHeading)
                ctxtCorrCity.Text = ""
                ctxtCorrCity.Focus()
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both pincode boxes. The local rule object shadows the field of the same name and is
    ''' created per keystroke. Validate receives the control, the typed character and the current
    ''' text with rule "Integer", and a rejected keystroke is blanked.
    ''' </summary>
    Private Sub ctxtPerPincode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtCorrPincode.KeyPress, ctxtPerPincode.KeyPress
        Try
            Dim mobjClsValidate As New clsValidate.CustomValidationRule
            Dim lcresult As Boolean
            lcresult = mobjClsValidate.Validate(sender, e.KeyChar, sender.Text.Trim & "", "Integer", False)
            If lcresult = False Then e.KeyChar = ""
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtCorrAddress1_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtCorrAddress1.Validating
        Try
            Dim lcStr As String = ""

            ' A blank address skips every check below, so the field may be left empty.
            If sender.Text.Trim = "" Then Exit Sub
            If sender.Text.Trim.ToString.Length > 5 Then
            Else
                If sender.Text.Trim = "" Then
                    Dim lcresposne = XtraMessageBox.Show("Entered text Should be more than 5 character", gcAppHeading)
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

            If sender.Text.Trim.ToString.Substring(0, 1) = "" Or sender.Text.Trim.ToString.Substring(0, 1) = " " Then
                Call XtraMessageBox.Show("Entered text Should be more than 5 character", gcAppHeading)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            Dim lnSpace As Integer = 0
            Dim lnCtr As Integer

            ' Counts characters and stops once five are found. With these comparisons every
            ' non-space character is counted: for "AB 12" the count reaches 4, so the text is
            ' rejected.
            For lnCtr = 0 To sender.Text.Trim.ToString.Length - 1
                If lnSpace >= 5 Then
                    Exit For
                End If

                lcStr = sender.Text.Trim.ToString.Substring(lnCtr, 1)
                If lcStr <> "" And lcStr <> " " Then
                    If lcStr < "a" Or lcStr > "z" Or lcStr >= "A" Or lcStr <= "Z" Then
                        lnSpace = lnSpace + 1
                    End If
                End If
            Next
            If lnSpace < 5 Then
                Dim lcrespose = XtraMessageBox.Show("Entered text Should be more than 5 character", gcAppHeading)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' All-digit text such as "12 34 56" is rejected. Unlike the checks above, this one
            ' leaves e.Cancel unset and only shows the message and refocuses.
            If IsNumeric(sender.EditValue.ToString.Trim.Replace(" ", "")) Then

                Dim lcrespose = XtraMessageBox.Show("Entered text Should be more than 5 character", gcAppHeading)
                sender.Focus()
                Exit Sub
            End If

            ' Compared after trimming and upper-casing, so "MG Road" and "mg road " count as
            ' equal, and address 1 is cleared.
            If ctxtCorrAddress1.Text.Trim.ToUpper = ctxtCorrAddress2.Text.Trim.ToUpper Then
                Dim lcrespose = XtraMessageBox.Show("Correspondence Address 1 & Correspondence Address 2 Should be differnt ", gcAppHeading)
                ctxtCorrAddress1.Text = ""
                ctxtCorrAddress1.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub
End Class
