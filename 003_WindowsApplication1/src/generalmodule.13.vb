' Replaces the existing validation rules on one named tab or layout group of the client master
' form with a shared not-blank rule. UpdateMandatoryNew picks the area by name, walks its layout
' items, and passes each matching editor to the form's DxValidationProvider1. Option Compare Text
' makes the Select Case labels and the string tests below case-insensitive, so "TabGeneralInfo"
' reaches the first case. Every case reads goFrmClientMaster_New outside any Try, so that form
' must be assigned before the call.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Repository
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraPrinting
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Views.Grid


Partial Module generalmodule
    ''' <summary>
    ''' A name that matches no case leaves every rule unchanged. The argument is passed ByRef but is
    ''' never written here.
    ''' </summary>
    Public Sub UpdateMandatoryNew(ByRef lctabname As String)
        ' Both are declared Object, so the .items and .control calls below are late-bound and
        ' resolved at run time. A container without those members would throw outside any Try.
        Dim loCnt As Object = Nothing, loItem As Object = Nothing
        ' One rule object is built per call, and the same instance goes to every matched control.
        ' An ErrorText or ConditionOperator set on it later in the loop therefore also applies to
        ' controls assigned earlier in that call.
        Dim condValRuleNot As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
        Select Case lctabname
            ' In the general-info case, text and date editors that already carry a rule are
            ' switched to not-blank, and lookup editors are excluded.
            Case "tabgeneralinfo"
                ' Only LayoutControls sitting directly in the tab's Controls are walked.
                ' Their Items hold every layout item, nested groups included, and only
                ' LayoutControlItem is handled below.
                For Each loCnt In goFrmClientMaster_New.tabgeneralinfo.Controls
                    ' Other child controls of the tab page are skipped, so editors placed outside
                    ' a LayoutControl keep their rules.
                    If TypeOf loCnt Is DevExpress.XtraLayout.LayoutControl Then
                        For Each loItem In loCnt.items
                            If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' DateEdit and LookUpEdit both derive from TextEdit, so any
                                ' TextEdit descendant passes this test, such as a ComboBoxEdit or
                                ' MemoEdit.
                                If TypeOf loItem.control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.DateEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' Lookup fields on this tab are left out here and keep
                                    ' whatever rule they had.
                                    If Not (TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit) Then
                                        Try
                                            ' When GetValidationRule returns Nothing, ToString
                                            ' throws and the empty Catch skips that control, which
                                            ' stays without a rule. A control that already has a
                                            ' rule gets it replaced by the shared not-blank one.
                                            If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                                condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                ' The message is written on the shared rule, so it
                                                ' is the text shown for every control this case
                                                ' assigns.
                                                condValRuleNot.ErrorText = "Value can not be blank"
                                                ' SetValidationRule replaces the rule the control
                                                ' held before, so its earlier condition is no longer
                                                ' applied.
                                                goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            Case "tabldbasicdetailsI"
                ' The case label and the page walked have different names: "tabldbasicdetailsI"
                ' walks tablddetails. Handling matches the general-info case, with lookups
                ' excluded.
                For Each loCnt In goFrmClientMaster_New.tablddetails.Controls
                    If TypeOf loCnt Is DevExpress.XtraLayout.LayoutControl Then
                        For Each loItem In loCnt.items
                            If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf loItem.control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.DateEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit Then
                                    If Not (TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit) Then
                                        Try
                                            ' The same Nothing handling applies: a control with no
                                            ' rule falls into the empty Catch and stays as it is.
                                            If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                                condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                condValRuleNot.ErrorText = "Value can not be blank"
                                                goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            Case "tabcdslguardianandpoadetails"
                ' This case walks tabcdsldetails, the same page as the next case, but it leaves
                ' LookUpEdits alone, while the next case includes them.
                For Each loCnt In goFrmClientMaster_New.tabcdsldetails.Controls
                    If TypeOf loCnt Is DevExpress.XtraLayout.LayoutControl Then
                        For Each loItem In loCnt.items
                            If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf loItem.control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.DateEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit Then
                                    If Not (TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit) Then
                                        Try
                                            ' Only controls whose current rule can be read reach
                                            ' the assignment. Each gets the same rule instance,
                                            ' with the blank-value message set just below.
                                            If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                                condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                condValRuleNot.ErrorText = "Value can not be blank"
                                                goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            Case "tabcdslmandatoryinformation"
                ' This case walks the same page as the guardian case but also covers lookups.
                ' ErrorText is never set on the rule here, so the message is whatever a new
                ' ConditionValidationRule starts with.
                For Each loCnt In goFrmClientMaster_New.tabcdsldetails.Controls
                    If TypeOf loCnt Is DevExpress.XtraLayout.LayoutControl Then
                        For Each loItem In loCnt.items
                            If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' LookUpEdit derives from TextEdit, so lookup fields match this
                                ' first test and are handled in this branch together with text and
                                ' date editors.
                                If TypeOf loItem.control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.DateEdit Then
                                    Try
                                        ' As in the other cases, a control whose rule is Nothing
                                        ' throws on ToString and is skipped by the empty Catch.
                                        If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                            condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                ElseIf TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit Then
                                    Try
                                        If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                            condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    End If
                Next
            Case "grpCDSLPermenantforeigndetails"
                ' This case walks the Items of a layout group on the user control rather than a
                ' tab's Controls. Only entries that are themselves LayoutControlGroups are opened,
                ' so a LayoutControlItem placed directly in grpCDSLPermenantforeigndetails is not
                ' visited.
                For Each loCnt In goFrmClientMaster_New.loUsrCDSLDetails.grpCDSLPermenantforeigndetails.Items
                    If TypeOf loCnt Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each loItem In loCnt.items
                            If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf loItem.control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.DateEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' As in the first case, lookups are excluded. No ErrorText is
                                    ' set in this case, so the rule keeps its initial message.
                                    If Not (TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit) Then
                                        Try
                                            If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                                condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            Case "tabnsdlprimarydetails"
                ' This case walks tabnsdldetails. As in the mandatory-information case, every
                ' TextEdit descendant, LookUpEdit included, takes the first branch.
                For Each loCnt In goFrmClientMaster_New.tabnsdldetails.Controls
                    If TypeOf loCnt Is DevExpress.XtraLayout.LayoutControl Then
                        For Each loItem In loCnt.items
                            If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf loItem.control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.control Is DevExpress.XtraEditors.DateEdit Then
                                    Try
                                        ' A control without a readable rule falls into the empty
                                        ' Catch. The rest receive the shared not-blank rule,
                                        ' replacing what they had.
                                        If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                            condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                ElseIf TypeOf loItem.control Is DevExpress.XtraEditors.LookUpEdit Then
                                    Try
                                        If Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "Nothing" Or Not goFrmClientMaster_New.DxValidationProvider1.GetValidationRule(loItem.control).ToString.Trim = "" Then
                                            condValRuleNot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            condValRuleNot.ErrorText = "Value can not be blank"
                                            goFrmClientMaster_New.DxValidationProvider1.SetValidationRule(loItem.control, condValRuleNot)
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
