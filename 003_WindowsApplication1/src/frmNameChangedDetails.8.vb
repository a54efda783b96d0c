' Keeps the new-name boxes of a name-change form in step with each other as the user works through
' them. When a middle or last name part box is left, its value is copied into the CDSL-style or
' NSDL-style boxes that modentype selects, and into the first-holder "as per PAN" boxes. Full
' "name as per PAN" boxes for the first, second and third holders are rebuilt from their part
' boxes, and an NSDL full-name box or the CDSL part boxes can be split or copied back into the
' first-holder PAN parts. Keystrokes in the name and reason boxes are screened by a custom
' validation rule. Option Compare Text makes the = and <> string tests in this file compare as
' text rather than binary.
Option Compare Text

Imports CCMService
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports System.Math
Imports TORVEDOR.ccmutility

Imports System.Web.UI.WebControls


Imports TORVEDOR.ccmutility.rulesetting

Imports CCMService.Common

Partial Public Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When this is an empty string, the middle and last name Validated handlers below do nothing
    ''' at all.
    ''' </summary>
    Private modename As String
    ''' <summary>
    ''' Chooses which depository boxes get mirrored: 2 or 3 for the CDSL boxes, 4 or 5 for the NSDL
    ''' full-name box, 6 or 7 for both. Any other value updates only the PAN boxes.
    ''' </summary>
    Private modentype As Integer

    Private Sub ctxtldmiddlenamenew_Validated(sender As Object, e As EventArgs) Handles ctxtldmiddlenamenew.Validated
        If modename = "" Then

        ElseIf sender.parent.text <> "" Then
            Select Case modentype
                Case 2, 3 ' cdsl
                    ctxtcdslMiddlenamenew.Text = ctxtldmiddlenamenew.Text
                Case 4, 5 ' nsdl
                    ' The NSDL field holds the whole name in one box, so the parts are joined with
                    ' spaces. An empty middle name still leaves two spaces between first and last.
                    ctxtnsdlnewfirstname.Text = ctxtldfirstnewname.Text & " " & ctxtldmiddlenamenew.Text & " " & ctxtldlastnamenew.Text
                Case 6, 7 ' karvy
                    ctxtcdslMiddlenamenew.Text = ctxtldmiddlenamenew.Text
                    ctxtnsdlnewfirstname.Text = ctxtldfirstnewname.Text & " " & ctxtldmiddlenamenew.Text & " " & ctxtldlastnamenew.Text
            End Select

            ' Setting Text from code does not raise Validated, so the PAN middle name handler is
            ' not run by this line.
            ctxtfhmnameaspannew.Text = ctxtldmiddlenamenew.Text
            ctxtldnameasperPANnew.Text = ctxtldfirstnewname.Text & " " & ctxtldmiddlenamenew.Text & " " & ctxtldlastnamenew.Text

        End If
    End Sub

    Private Sub ctxtldlastnamenew_Validated(sender As Object, e As EventArgs) Handles ctxtldlastnamenew.Validated
        If modename = "" Then

        ElseIf sender.parent.text <> "" Then

            ' Same routing as the middle name handler, with the last name going to the CDSL last
            ' name box instead.
            Select Case modentype
                Case 2, 3 ' cdsl
                    ctxtcdsllastnamenew.Text = ctxtldlastnamenew.Text
                Case 4, 5 ' nsdl
                    ctxtnsdlnewfirstname.Text = ctxtldfirstnewname.Text & " " & ctxtldmiddlenamenew.Text & " " & ctxtldlastnamenew.Text
                Case 6, 7 ' karvy
                    ctxtcdsllastnamenew.Text = ctxtldlastnamenew.Text
                    ctxtnsdlnewfirstname.Text = ctxtldfirstnewname.Text & " " & ctxtldmiddlenamenew.Text & " " & ctxtldlastnamenew.Text
            End Select
            ctxtfhlnameaspannew.Text = ctxtldlastnamenew.Text
            ctxtldnameasperPANnew.Text = ctxtldfirstnewname.Text & " " & ctxtldmiddlenamenew.Text & " " & ctxtldlastnamenew.Text
        End If

    End Sub


    ''' <summary>
    ''' The IIf adds the separator after the middle name only when it is non-blank, so first "A",
    ''' middle "", last "C" gives "A C" rather than "A  C". All three holders are rebuilt whichever
    ''' box raised the event.
    ''' </summary>
    Private Sub ctxtfhmnameaspannew_Validated(sender As Object, e As EventArgs) Handles ctxtfhlnameaspannew.Validated, ctxtfhmnameaspannew.Validated, ctxtshmnameaspan.Validated, ctxtshlnameaspan.Validated, ctxtthmnameaspan.Validated, ctxtthlnameaspan.Validated
        ctxtldnameasperPANnew.Text = ctxtfhfnameaspannew.Text.Trim & " " & ctxtfhmnameaspannew.Text.Trim & IIf(ctxtfhmnameaspannew.Text.Trim = "", "", " ") & ctxtfhlnameaspannew.Text.Trim
        ctxtldshnameasperPANnew.Text = ctxtshfnameaspannew.Text.Trim & " " & ctxtshmnameaspannew.Text.Trim & IIf(ctxtshmnameaspannew.Text.Trim = "", "", " ") & ctxtshlnameaspannew.Text.Trim
        ctxtldshnameasperPANnew.Text = ctxtshfnameaspannew.Text.Trim & " " & ctxtshmnameaspannew.Text.Trim & IIf(ctxtshmnameaspannew.Text.Trim = "", "", " ") & ctxtshlnameaspannew.Text.Trim
        ctxtldthnameasperPANnew.Text = ctxtthfnameaspannew.Text.Trim & " " & ctxtthmnameaspannew.Text.Trim & IIf(ctxtthmnameaspannew.Text.Trim = "", "", " ") & ctxtthlnameaspannew.Text.Trim
        ctxtldthnameasperPANnew.Text = ctxtthfnameaspannew.Text.Trim & " " & ctxtthmnameaspannew.Text.Trim & IIf(ctxtthmnameaspannew.Text.Trim = "", "", " ") & ctxtthlnameaspannew.Text.Trim
    End Sub

    Private Sub ctxtfhfnameaspannew_Validated(sender As Object, e As EventArgs) Handles ctxtfhfnameaspannew.Validated, ctxtshlnameaspannew.Validated, ctxtshmnameaspannew.Validated, ctxtshfnameaspannew.Validated, ctxtthlnameaspannew.Validated, ctxtthmnameaspannew.Validated, ctxtthfnameaspannew.Validated
        ' A blank middle name joins first and last with one space. Otherwise the three trimmed
        ' parts are joined with single spaces, and the IIf in that branch always adds its space
        ' because the middle part is known to be non-blank.
        If ctxtfhmnameaspannew.Text.Trim() = "" Then
            ctxtldnameasperPANnew.Text = ctxtfhfnameaspannew.Text.Trim & " " & ctxtfhlnameaspannew.Text.Trim
        Else
            ctxtldnameasperPANnew.Text = ctxtfhfnameaspannew.Text.Trim & " " & ctxtfhmnameaspannew.Text.Trim & IIf(ctxtfhmnameaspannew.Text.Trim = "", "", " ") & ctxtfhlnameaspannew.Text.Trim
        End If

        If ctxtshmnameaspannew.Text.Trim() = "" Then
            ctxtldshnameasperPANnew.Text = ctxtshfnameaspannew.Text.Trim & " " & ctxtshlnameaspannew.Text.Trim
        Else
            ctxtldshnameasperPANnew.Text = ctxtshfnameaspannew.Text.Trim & " " & ctxtshmnameaspannew.Text.Trim & IIf(ctxtshmnameaspannew.Text.Trim = "", "", " ") & ctxtshlnameaspannew.Text.Trim
        End If

        If ctxtthmnameaspannew.Text.Trim() = "" Then
            ctxtldthnameasperPANnew.Text = ctxtthfnameaspannew.Text.Trim & " " & ctxtthlnameaspannew.Text.Trim
        Else
            ctxtldthnameasperPANnew.Text = ctxtthfnameaspannew.Text.Trim & " " & ctxtthmnameaspannew.Text.Trim & IIf(ctxtthmnameaspannew.Text.Trim = "", "", " ") & ctxtthlnameaspannew.Text.Trim
        End If
    End Sub

    Private Sub ctxtfhlnameaspannew_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtfhlnameaspannew.KeyPress, ctxtfhmnameaspannew.KeyPress, ctxtfhfnameaspannew.KeyPress,
                                                         ctxtthmnameaspannew.KeyPress, ctxtthlnameaspannew.KeyPress, ctxtthfnameaspannew.KeyPress, ctxtshlnameaspannew.KeyPress, ctxtshmnameaspannew.KeyPress, ctxtshfnameaspannew.KeyPress,
                                                         ctxtnsdlreasoncodenew.KeyPress, ctxtcdslreasoncodenew.KeyPress, ctxtcdsllastnamenew.KeyPress, ctxtcdslMiddlenamenew.KeyPress, ctxtcdslfirstnamenew.KeyPress, ctxtldmiddlenamenew.KeyPress,
                                                          ctxtldlastnamenew.KeyPress, ctxtldfirstnewname.KeyPress, ctxtnsdlnewfirstname.KeyPress, ctxtthnsdlresold.KeyPress, ctxtthcdslresnew.KeyPress, ctxtshcdslreold.KeyPress, ctxtshcdslresnew.KeyPress
        ' A new validator is built for each keystroke. The rule is looked up by the parent
        ' container's caption followed by "Name Validation".
        Try
            Dim val As New clsValidate.CustomValidationRule ' Instance to the class
            Dim isValid = val.Validate(sender, e.KeyChar, sender.parent.Text & "Name Validation", "Name Validation", False)
            If isValid = False Then
                ' A rejected key is replaced by a null character instead of the typed one.
                e.KeyChar = vbNullChar
            End If
        Catch ex As Exception
            ' Errors are passed to ProjectError so that a failing rule does not end the key
            ' handling with an unhandled exception.
            ProjectError(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtnsdlnewfirstname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlnewfirstname.Validating
        ' splite name in first ,middle, and last name
        If modentype = 4 Then ' NSDL
            If ctxtnsdlnewfirstname.Text <> "" Then
                Dim txtval As String
                txtval = ctxtnsdlnewfirstname.Text
                Dim arr As String()
                ' The split is on single spaces, so repeated spaces yield empty parts. For example
                ' "A  B" splits to {"A", "", "B"}, giving a blank middle name and "B" as the last
                ' name.
                arr = txtval.Split(New Char() {" "c})

                ctxtfhfnameaspannew.Text = arr(0)
                ctxtfhmnameaspannew.Text = If(arr.Length > 1, arr(1), "")
                ' Words after the third are dropped from the parts. For "A B C D" the parts are A,
                ' B and C, while the full PAN name below keeps all four words.
                ctxtfhlnameaspannew.Text = If(arr.Length > 2, arr(2), "")

                ctxtldnameasperPANnew.Text = ctxtnsdlnewfirstname.Text
            End If
        End If


    End Sub

    Private Sub ctxtcdslfirstnamenew_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslfirstnamenew.Validating
        ' Only mode 2 copies back. The middle and last CDSL boxes are read as they stand when the
        ' first name box loses focus.
        If modentype = 2 Then ' CDSL
            If ctxtcdslfirstnamenew.Text <> "" Then
                ctxtfhfnameaspannew.Text = ctxtcdslfirstnamenew.Text
                ctxtfhmnameaspannew.Text = ctxtcdslMiddlenamenew.Text
                ctxtfhlnameaspannew.Text = ctxtcdsllastnamenew.Text
                ' Parts are joined without trimming, so a blank middle name leaves two spaces
                ' between first and last.
                ctxtldnameasperPANnew.Text = ctxtcdslfirstnamenew.Text & " " & ctxtcdslMiddlenamenew.Text & " " & ctxtcdsllastnamenew.Text
            End If
        End If

    End Sub

    ''' <summary>
    ''' Six parameterless Sub delegate types, private to this form.
    ''' </summary>
    Private Delegate Sub MethodDelegate1()
    Private Delegate Sub MethodDelegate2()
    Private Delegate Sub MethodDelegate3()
    Private Delegate Sub MethodDelegate4()
    Private Delegate Sub MethodDelegate5()
    Private Delegate Sub MethodDelegate6()

End Class
