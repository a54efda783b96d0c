' Adds a "not blank" validation rule to editor controls in one screen section, picked by the
' layout name passed in. The section is walked two levels deep: first its layout control groups,
' then the layout items in each group, and each item's hosted editor is checked by type. Each
' matching editor whose current rule text is non-blank gets the call's single rule object through
' DxValidationProvider1. Option Compare Text makes the Select Case match layout names without
' regard to case.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Imports ZensaTro.LDCCMUI.UserCDSLDetails
Namespace Global.ZensaTro.LDCCMUI
Partial Module ModuleValidation
    ''' <summary>
    ''' Callers pass one of the layout name constants. A name that matches no case changes no rules.
    ''' The argument is passed by reference but is never reassigned here.
    ''' </summary>
    Public Sub SetuserLayoutValidation(ByRef pLayout As String)
        ' The loop variables are typed Object, so member calls on them, such as ctl.Controls and
        ' childctl.Control, are late-bound and resolved at run time.
        Dim ctl As Object = Nothing
        Dim childctl As Object = Nothing
        ' One rule instance is created per call and passed to every matched control. Its operator
        ' and message are set on that one object as the loops run, so a message set in an earlier
        ' branch is still on it when later controls in the same call receive it.
        Dim err As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
        Select Case pLayout
            ' General tab: TextEdit and DateEdit editors get the rule. LookUpEdit passes the outer
            ' type test but is then dropped by the inner test.
            Case LAYGENERAL
                For Each ctl In tabgeneralinfo.Controls
                    If TypeOf ctl Is LayoutControlGroup Then
                        ' Only the group's own Controls collection is walked, one level below the
                        ' group.
                        For Each childctl In ctl.Controls
                            If TypeOf childctl Is LayoutControlItem Then
                                If TypeOf childctl.Control Is TextEdit Or TypeOf childctl.Control Is DateEdit Or TypeOf childctl.Control Is LookUpEdit Then
                                    If Not TypeOf childctl.Control Is LookUpEdit Then 'get focus problem while navigation
                                        ' Any exception while reading or setting the rule is
                                        ' caught and ignored. That control is skipped and the loop
                                        ' moves on to the next item.
                                        Try
                                            ' The existing rule's text is read and trimmed, and
                                            ' the rule is replaced only when that text is
                                            ' non-blank. Both sides of the And test the same
                                            ' expression, so the check reduces to one non-blank
                                            ' test. For example, rule text " x " trims to "x" and
                                            ' the rule is set, while text of only spaces trims to
                                            ' blank and the control keeps its rule.
                                            If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                                err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                ' The message is written onto the shared rule
                                                ' object, so it is still there for every later
                                                ' control handled in this call.
                                                err.ErrorText = "Please fill the Required field."
                                                DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            ' Details tab: same steps and message as the general tab. TextEdit and DateEdit
            ' editors qualify, and LookUpEdit is left out.
            Case LAYDETAILS
                For Each ctl In tablddetails.Controls
                    If TypeOf ctl Is LayoutControlGroup Then
                        For Each childctl In ctl.Controls
                            If TypeOf childctl Is LayoutControlItem Then
                                If TypeOf childctl.Control Is TextEdit Or TypeOf childctl.Control Is DateEdit Or TypeOf childctl.Control Is LookUpEdit Then
                                    If Not TypeOf childctl.Control Is LookUpEdit Then
                                        Try
                                            If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                                err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                err.ErrorText = "Please fill the Required field."
                                                DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            ' This case and CDSLDETAILS both walk tabcdsldetails. This one leaves LookUpEdit
            ' editors out and sets the message before each assignment.
            Case CDSLGENERAL
                For Each ctl In tabcdsldetails.Controls
                    If TypeOf ctl Is LayoutControlGroup Then
                        For Each childctl In ctl.Controls
                            If TypeOf childctl Is LayoutControlItem Then
                                If TypeOf childctl.Control Is TextEdit Or TypeOf childctl.Control Is DateEdit Or TypeOf childctl.Control Is LookUpEdit Then
                                    If Not TypeOf childctl.Control Is LookUpEdit Then
                                        Try
                                            If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                                err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                err.ErrorText = "Please fill the Required field."
                                                DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            ' Unlike the cases above, LookUpEdit editors here also get the rule, through a branch
            ' of their own. Neither branch assigns a message, so the rule keeps whatever message
            ' it already carries.
            Case CDSLDETAILS
                For Each ctl In tabcdsldetails.Controls
                    If TypeOf ctl Is LayoutControlGroup Then
                        For Each childctl In ctl.Controls
                            If TypeOf childctl Is LayoutControlItem Then
                                ' TextEdit and DateEdit go through this branch. Other editor types
                                ' fall through to the LookUpEdit test below or are ignored.
                                If TypeOf childctl.Control Is TextEdit Or TypeOf childctl.Control Is DateEdit Then
                                    Try
                                        If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                            err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                ElseIf TypeOf childctl.Control Is LookUpEdit Then
                                    ' The LookUpEdit branch repeats the text and date editor
                                    ' branch step for step, including the non-blank check and the
                                    ' swallowed exception.
                                    Try
                                        If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                            err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        Next
                    End If
                Next

            ' The foreign-details case walks the Items of a group on loUsrCDSLDetails rather than
            ' a tab's Controls, and keeps only entries that are themselves layout control groups.
            Case CDSLDETAILSFORGN
                For Each ctl In loUsrCDSLDetails.grpCDSLPermenantforeigndetails.Items
                    If TypeOf ctl Is LayoutControlGroup Then
                        For Each childctl In ctl.Controls
                            If TypeOf childctl Is LayoutControlItem Then
                                If TypeOf childctl.Control Is TextEdit Or TypeOf childctl.Control Is DateEdit Or TypeOf childctl.Control Is LookUpEdit Then
                                    ' LookUpEdit editors are dropped here, and this case sets no
                                    ' message on the rule.
                                    If Not TypeOf childctl.Control Is LookUpEdit Then
                                        Try
                                            If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                                err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next

            ' The NSDL tab follows the same shape as CDSLDETAILS: text and date editors go through
            ' one branch, and LookUpEdit through another.
            Case NSDLDETAILS
                For Each ctl In tabnsdldetails.Controls
                    If TypeOf ctl Is LayoutControlGroup Then
                        For Each childctl In ctl.Controls
                            If TypeOf childctl Is LayoutControlItem Then
                                ' No message is assigned in this branch. The rule is set with the
                                ' operator alone.
                                If TypeOf childctl.Control Is TextEdit Or TypeOf childctl.Control Is DateEdit Then
                                    Try
                                        If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                            err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                ElseIf TypeOf childctl.Control Is LookUpEdit Then
                                    Try
                                        If Not (DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "" And DxValidationProvider1.GetValidationRule(childctl.Control).ToString.Trim() = "") Then
                                            err.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            ' Only the LookUpEdit branch of this case assigns the
                                            ' required-field message. Once set, it stays on the
                                            ' shared rule for any controls the loop reaches
                                            ' afterwards in this call.
                                            err.ErrorText = "Please fill the Required field."
                                            DxValidationProvider1.SetValidationRule(childctl.Control, err)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    End If
                Next
        End Select
    End Sub
End Module
End Namespace
