' Manages a contact-details user control. It fills three lookup editors from tables of a shared
' dataset when each editor's window handle is created. It checks a PAN text box, blocks
' non-numeric keystrokes in the phone, registration and fax boxes, and warns about country codes
' in the STD box. Most checks return early when the shared mCucat value is an empty string. On
' load, it enables or disables LayoutControlGroup2 based on the same shared state. Option Compare
' Text makes every literal string comparison here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class usrContactDetails
    Dim objValidate As New clsValidate

    ''' <summary>
    ''' Lookupedit Relationship will b binded here.
    ''' </summary>
    Private Sub leRelationship_HandleCreated(sender As Object, e As EventArgs) Handles leRelationship.HandleCreated
        Dim sMsg As String = "", slogMess As String = ""
        Try
            With leRelationship
                ' The binding is done once per editor. HandleCreated can fire again if the handle
                ' is recreated, and without this guard the lookup column would be added a second
                ' time.
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = CustDesc_Properties.Populate_Properties.Instance.dst.Tables("validationClient_Data_Extn")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.Columns.Add(New LookUpColumnInfo("Relationship", 20, "Relationship Name"))
                    .Properties.DisplayMember = "Relationship"
                    .Properties.ValueMember = "Relationship"
                End If
            End With
        Catch ex As Exception
            modCommonDeclaration.DisplayErr(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Lookupedit Email-Id Relation will b binded here.
    ''' </summary>
    Private Sub leEmailRelation_HandleCreated(sender As Object, e As EventArgs) Handles leEmailRelation.HandleCreated, leMobileRelation.HandleCreated
        Dim sMsg As String = "", slogMess As String = ""
        Try
            ' One handler serves both the email and the mobile relation editors, so it works
            ' through the late-bound sender rather than a named control. Both editors get the same
            ' ClientContactRelation table and a single column of width 30 with no caption.
            With sender
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = CustDesc_Properties.Populate_Properties.Instance.dst.Tables("ClientContactRelation")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.Columns.Add(New LookUpColumnInfo("Relationship", 30, ""))
                    .Properties.DisplayMember = "Relationship"
                    .Properties.ValueMember = "Relationship"
                End If
            End With
        Catch ex As Exception
            modCommonDeclaration.DisplayErr(ex, Nothing)
        End Try
    End Sub
    Private Sub leTypeOfServices_HandleCreated(sender As Object, e As EventArgs) Handles leTypeOfServices.HandleCreated
        Dim sMsg As String = "", slogMess As String = ""
        Try
            With leTypeOfServices
                If .Properties.DataSource Is Nothing Then
                    ' This editor reads validationClient_Data, while the relationship editor reads
                    ' validationClient_Data_Extn from the same shared dataset.
                    .Properties.DataSource = CustDesc_Properties.Populate_Properties.Instance.dst.Tables("validationClient_Data")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.Columns.Add(New LookUpColumnInfo("TypeOfservices", 20, "Type of Service"))
                    .Properties.DisplayMember = "TypeOfservices"
                    .Properties.ValueMember = "TypeOfservices"
                End If
            End With
        Catch ex As Exception
            modCommonDeclaration.DisplayErr(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtEmailId_Validating(sender As Object, e As CancelEventArgs) Handles ctxtEmailId.Validating
        If CustDesc_Properties.Populate_Properties.Instance.mCucat = "" Then Exit Sub
        If sender.Text.IndexOf("") < 0 Then
            ' The address is only checked when Tag already holds a value. If LD_EmailCheck fails,
            ' focus goes back to the box and the text stays as typed.
            If sender.Properties.Tag <> "" Then
                Dim lcl_LDcommonFunctions As New LDcommonFunctions
                If lcl_LDcommonFunctions.LD_EmailCheck(sender.Text, True) = False Then
                    sender.Focus() : lcl_LDcommonFunctions = Nothing : Exit Sub
                End If
            End If
            ' The unmasked text is kept in Properties.Tag before the visible text is replaced by
            ' the MaskData result, so Tag is where the raw entry survives.
            sender.Properties.Tag = sender.Text
            sender.Text = modCommonDeclaration.MaskData("", sender.Properties.Tag)
        End If
    End Sub
    Private Sub ctxtMasterPan_Validating(sender As Object, e As CancelEventArgs) Handles ctxtMasterPan.Validating
        Dim CustomValidationRule As New clsValidate.CustomValidationRule
        Dim validateflag As Boolean = False, sFirstCharErrMsg As String = "Please Enter Valid PAN[First Char]", sErrMsg As String = "First 5 Characters have to be Alphabet"
        Try
            If CustDesc_Properties.Populate_Properties.Instance.mCucat = "" Then Exit Sub
            ' This parses as (Length = 10) = False, so any trimmed length other than 10 is
            ' rejected, including an empty box. Setting e.Cancel keeps focus in the editor.
            If (sender.Text.Trim.ToString.Length = 10 = False) Then
                XtraMessageBox.Show("Please Enter PAN of 10 Characters", Me.Text)
                e.Cancel = True
            ElseIf (sender.Text.ToString <> "") Then
                ' The first five characters are checked in two steps. The AlphaNumeric rule runs
                ' first, then an explicit digit search. For example, "AB1DE" fails the second step
                ' because IndexOfAny finds '1' at index 2.
                validateflag = CustomValidationRule.Validate(sender, sender.Text.ToString.Substring(0, 5), sErrMsg, clsValidate.CustomValidationRule.PatternString.AlphaNumeric, False)
                If validateflag Then validateflag = sender.Text.ToString.Substring(0, 5).IndexOfAny("0123456789".ToCharArray()) < 0
                If validateflag = False Then
                    Dim msg As DialogResult = XtraMessageBox.Show("First 5 Characters have to be Alphabet", "Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Characters six to nine (Substring(5, 4)) must pass the Num rule. For
                ' "ABCPE1234F" that is "1234".
                validateflag = CustomValidationRule.Validate(sender, sender.Text.ToString.Substring(5, 4), sFirstCharErrMsg, clsValidate.CustomValidationRule.PatternString.Num, False)
                If validateflag = False Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter Valid PAN[Sixth To Ninth Char]", "Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' The tenth character (index 9) only has to pass the AlphaNumeric rule. For
                ' "ABCPE1234F" that is "F".
                validateflag = CustomValidationRule.Validate(sender, sender.Text.ToString.Substring(9, 1), sErrMsg, clsValidate.CustomValidationRule.PatternString.AlphaNumeric, False)
                If validateflag = False Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter Valid PAN[Tenth Char]", "Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' The fourth character (index 3) must be one of ten listed letters. In
                ' "ABCPE1234F" it is "P", so the entry passes. Because of Option Compare Text, a
                ' lowercase "p" would pass too.
                Dim cat As String = sender.Text.Substring(3, 1)
                If cat <> "P" And cat <> "F" And cat <> "C" And cat <> "T" And cat <> "H" And cat <> "A" And cat <> "B" And cat <> "G" And cat <> "J" And cat <> "L" Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter Valid PAN[Forth To Char]", "Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            modCommonDeclaration.DisplayErr(ex, Nothing)
        End Try
    End Sub
    Private Sub usrContactDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only category M changes the group's state. For any other category, LayoutControlGroup2
        ' keeps whatever Enabled value it had.
        If modCommonDeclaration.OtherApplicationCtrlCategory = modCommonDeclaration.CtrlCategory.M Then
            ' Both conditions are evaluated, since And does not short-circuit. The group is
            ' enabled only when mCucat is "DTP" and oneditclick is True.
            If CustDesc_Properties.Populate_Properties.Instance.mCucat = "DTP" And CustDesc_Properties.Populate_Properties.Instance.oneditclick = True Then
                LayoutControlGroup2.Enabled = True
            Else
                LayoutControlGroup2.Enabled = False
            End If
        End If
    End Sub
    Private Sub ctxtStdCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtStdCode.Properties.Validating
        ' Only exact matches of the trimmed text against these four values trigger the message.
        ' "+9122" would not. e.Cancel is not set, so the user is warned but can still leave the
        ' box.
        If ctxtStdCode.Text.ToString.Trim = "+91" Or ctxtStdCode.Text.ToString.Trim = "0091" Or ctxtStdCode.Text.ToString.Trim = "1 67 168" Or ctxtStdCode.Text.ToString.Trim = "1 800 11" Then
            Dim msg As DialogResult = XtraMessageBox.Show("Do not enter Country code.", "Info")
            ctxtStdCode.Focus()
        End If
    End Sub
    Private Sub ctxtOfficeNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtMobile.KeyPress, ctxtOfficeNo.KeyPress, ctxtStdCode.KeyPress, ctxtRegNo.KeyPress, ctxtFaxNo.KeyPress
        Try
            Dim lcl_validate As New clsValidate.CustomValidationRule
            ' Each typed character is tested on its own against the Num rule. The message passed
            ' in is built from the control's Tag value.
            Dim validateflag As Boolean = lcl_validate.Validate(sender, e.KeyChar, sender.Properties.Tag & ", generating error", clsValidate.CustomValidationRule.PatternString.Num, False)
            ' Replacing KeyChar with Chr(0) drops the keystroke, so a rejected character never
            ' reaches the editor. This applies to mobile, office, STD, registration and fax boxes
            ' alike.
            If validateflag = False Then e.KeyChar = Chr(0)
        Catch ex As Exception
            modCommonDeclaration.DisplayErr(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtMobile_Validating(sender As Object, e As CancelEventArgs) Handles ctxtMobile.Validating
        Try
            If sender.Text.IndexOf("") < 0 Then
                Dim lcl_LDcommonFunctions As New LDcommonFunctions
                ' An empty mobile box skips LD_MobileCheck but still falls through to the Tag and
                ' masking steps below. A failed check returns focus and leaves the text unmasked.
                If sender.Text <> "" Then
                    If lcl_LDcommonFunctions.LD_MobileCheck(sender.Text) = False Then
                        sender.Focus() : lcl_LDcommonFunctions = Nothing : Exit Sub
                    End If
                End If
                ' As with the email box, the raw number is stored in Tag and the visible text
                ' becomes the MaskData result. Later handlers that read Tag, such as the KeyPress
                ' message, therefore see the raw number.
                sender.Properties.Tag = sender.Text
                sender.Text = modCommonDeclaration.MaskData("", sender.Properties.Tag)
            End If
        Catch ex As Exception
            modCommonDeclaration.DisplayErr(ex, Nothing)
        End Try
    End Sub
End Class
