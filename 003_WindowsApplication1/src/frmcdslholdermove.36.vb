' Removes the required-value checks that DxValidationProvider1 holds for the editors on one named
' tab of the holder-move form, so that tab stops blocking validation. ClearMandatory picks a tab
' by its caption, walks that tab's layout groups, and assigns each matching editor a condition
' rule whose operator is None. Option Compare Text makes every caption comparison in the Select
' Case ignore case. For example, "NSDL PRIMARY DETAILS" still reaches the "nsdl Primary Details"
' branch.
Option Compare Text

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The caption is only read and never reassigned, so passing it ByRef has no effect on the
    ''' caller. A caption that matches no Case, like the "Default" one, leaves every rule as it was.
    ''' </summary>
    Public Sub ClearMandatory(ByRef lctabname As String)
        ' Both loop variables are typed Object, so ctr.Items and itm.Control are resolved late at
        ' run time; this requires Option Strict Off.
        Dim ctr As Object = Nothing
        Dim itm As Object = Nothing
        ' A single rule object is built once per call and handed to every editor that is cleared,
        ' rather than a new rule for each control.
        Dim lovalruleclr As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
        Select Case lctabname
            Case "General Info"
                ' Only layout groups at the tab's top level are entered, and only their direct
                ' items are examined. Items placed straight on the tab, or inside groups nested
                ' deeper, keep their existing rules.
                For Each ctr In loUsrGenInfo.tabgeneralinfo.Items
                    If TypeOf ctr Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each itm In ctr.Items
                            If TypeOf itm Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' This check admits text, date and lookup editors, but the next
                                ' test drops lookups. On this tab only text and date editors are
                                ' cleared, and lookups stay mandatory.
                                If TypeOf (itm.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.DateEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                    If Not TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try
                                            ' The two comparisons are joined by Or, and the rule
                                            ' text cannot equal both strings at once. So any rule
                                            ' that ToString can describe passes. If reading or
                                            ' replacing the rule throws, the empty Catch skips
                                            ' that editor and the loop goes on to the next item.
                                            If DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "" Then
                                                ' ConditionOperator.None sets no condition on the
                                                ' value, so the editor no longer reports an error
                                                ' when left empty.
                                                lovalruleclr.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                                DxValidationProvider1.SetValidationRule(itm.Control, lovalruleclr)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            ' This branch exits straight away, so "Default" behaves the same as a caption that
            ' isn't listed.
            Case "Default"
                Exit Select
            Case "CDSL Guardian POA Details"
                ' The Guardian and POA tab is handled exactly like General Info: text and date
                ' editors are cleared, and lookups are left untouched.
                For Each ctr In loUsrCDSLDetails.tabcdslguardianandpoadetails.Items
                    If TypeOf ctr Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each itm In ctr.Items
                            If TypeOf itm Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf (itm.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.DateEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                    If Not TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try
                                            If DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "" Then
                                                lovalruleclr.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                                DxValidationProvider1.SetValidationRule(itm.Control, lovalruleclr)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            ' Unlike the tabs above, this tab also clears its lookup editors.
            Case "CDSL Mandatory Information"
                For Each ctr In loUsrCDSLDetails.tabcdslmandatoryinformation.Items
                    If TypeOf ctr Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each itm In ctr.Items
                            If TypeOf itm Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' Text and date editors take this branch. Lookups fall to the
                                ' ElseIf below, which does the same work, so all three kinds lose
                                ' their mandatory rule here.
                                If TypeOf (itm.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.DateEdit Then
                                    Try
                                        If DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "" Then
                                            lovalruleclr.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            DxValidationProvider1.SetValidationRule(itm.Control, lovalruleclr)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                ElseIf TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' This branch repeats the text and date branch for lookups.
                                    ' Any change to how a rule is cleared must be made in both
                                    ' branches.
                                    Try
                                        If DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "" Then
                                            lovalruleclr.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            DxValidationProvider1.SetValidationRule(itm.Control, lovalruleclr)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        Next
                    End If
                Next
            Case "CDSL Permanent Foreign Details"
                ' This branch walks a layout group, grpCDSLPermenantforeigndetails, instead of a
                ' tab. Only groups nested directly inside it are searched, and as on General Info,
                ' lookup editors are skipped.
                For Each ctr In loUsrCDSLDetails.grpCDSLPermenantforeigndetails.Items
                    If TypeOf ctr Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each itm In ctr.Items
                            If TypeOf itm Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf (itm.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.DateEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                    If Not TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try
                                            If DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "" Then
                                                lovalruleclr.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                                DxValidationProvider1.SetValidationRule(itm.Control, lovalruleclr)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            ' The caption is written in lower case here, but Option Compare Text still lets "NSDL
            ' Primary Details" or any other casing match.
            Case "nsdl Primary Details"
                For Each ctr In loUsrNSDLDetails.tabnsdlprimarydetails.Items
                    If TypeOf ctr Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each itm In ctr.Items
                            If TypeOf itm Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' As on the CDSL mandatory tab, text, date and lookup editors on
                                ' the NSDL primary tab all have their rules cleared.
                                If TypeOf (itm.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (itm.Control) Is DevExpress.XtraEditors.DateEdit Then
                                    Try
                                        If DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "" Then
                                            lovalruleclr.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            DxValidationProvider1.SetValidationRule(itm.Control, lovalruleclr)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                ElseIf TypeOf (itm.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' This lookup branch mirrors the text and date branch above;
                                    ' the two must be kept in step.
                                    Try
                                        If DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or DxValidationProvider1.GetValidationRule(itm.Control).ToString.Trim <> "" Then
                                            lovalruleclr.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            DxValidationProvider1.SetValidationRule(itm.Control, lovalruleclr)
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

End Class
