' Strips the validation rules from the editors on one tab of the client master form, so their
' fields stop being checked when the form validates. The caller passes a tab name, and the Select
' Case matches it against a udtyp constant to pick one layout group on a user control. The method
' then walks that group's child LayoutControlGroups and swaps each matching editor's rule on
' DxValidationProvider1 for an empty condition rule. Option Compare Text makes the rule-name
' comparisons below ignore case.
Option Compare Text
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity
Imports System.Web
Imports Renci.SshNet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout
Imports LdtTrackTickets



Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' lctabname is only read, never assigned, so passing it ByRef has no effect on the caller.
    ''' Names that match none of the Case labels fall through the Select Case and leave every rule
    ''' unchanged.
    ''' </summary>
    Public Sub ClearMandatory(ByRef lctabname As String)
        ' clone and clonebr are Objects, so clone.items and clonebr.Control are late-bound. The
        ' TypeOf checks ensure they are only reached on layout groups and layout items.
        Dim clone As Object = Nothing
        Dim clonebr As Object = Nothing
        ' One rule object is created here and passed to SetValidationRule for every control the
        ' method touches, whichever tab is chosen.
        Dim cp As New ConditionValidationRule

        ' Only two levels are searched. Layout items placed directly on the tab, outside any
        ' group, are skipped. So are groups nested inside another group.
        Select Case lctabname
            ' On the portfolio tab, only text and date editors are changed. Lookup editors pass
            ' the outer type test but are excluded by the inner one, so they keep their rules.
            Case udtyp.lcccmportfoliodetails
                For Each clone In loUsrGenInfo.tabgeneralinfo.Items
                    ' Items that are not LayoutControlGroups, such as separators or plain layout
                    ' items, are passed over.
                    If TypeOf clone Is LayoutControlGroup Then
                        For Each clonebr In clone.items
                            ' A layout item with no hosted control has a Control of Nothing.
                            ' TypeOf Nothing returns False, so such items are skipped without
                            ' error.
                            If TypeOf clonebr Is LayoutControlItem Then
                                If TypeOf clonebr.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' This inner test removes LookUpEdit from the three types
                                    ' allowed just above, so only TextEdit and DateEdit reach the
                                    ' Try block.
                                    If Not TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                        ' Reading the current rule and calling ToString can throw.
                                        ' The empty Catch then leaves that control's rule as it
                                        ' was and moves on to the next item.
                                        Try


                                            If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                                ' The control's existing rule is replaced with a
                                                ' condition rule whose operator is
                                                ' ConditionOperator.None.
                                                cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                                Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If

                        Next
                    End If
                    Continue For
                Next
            ' This branch uses the same filter as the portfolio tab, applied to the basic-details
            ' group on the LD details control. Text and date editors are changed, and lookups are
            ' left alone.
            Case udtyp.lcrelativedetailsofldsoleandfirstholder
                For Each clone In loUsrLDDetails.tabldbasicdetailsI.Items
                    If TypeOf clone Is LayoutControlGroup Then
                        For Each clonebr In clone.items
                            If TypeOf clonebr Is LayoutControlItem Then
                                If TypeOf clonebr.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    If Not TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try


                                            If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                                cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                                Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If

                        Next
                    End If
                    Continue For
                Next

            ' Guardian and POA details on the CDSL control follow the portfolio pattern: lookup
            ' editors keep their rules.
            Case udtyp.NO_Gua_poa_details
                For Each clone In loUsrCDSLDetails.tabcdslguardianandpoadetails.Items
                    If TypeOf clone Is LayoutControlGroup Then
                        For Each clonebr In clone.items
                            If TypeOf clonebr Is LayoutControlItem Then
                                If TypeOf clonebr.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    If Not TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try


                                            If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                                cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                                Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If

                        Next
                    End If
                    Continue For
                Next
            ' This tab differs from the three before it. Text and date editors are handled in the
            ' first branch, and lookup editors in the ElseIf, so all three editor types lose their
            ' rules. For example, a group holding a TextEdit, a LookUpEdit and an empty label item
            ' gives the first two the empty rule and skips the third.
            Case udtyp.NO_Gua_cds_details
                For Each clone In loUsrCDSLDetails.tabcdslmandatoryinformation.Items
                    If TypeOf clone Is LayoutControlGroup Then
                        For Each clonebr In clone.items
                            If TypeOf clonebr Is LayoutControlItem Then
                                ' Because LookUpEdit is not listed in this test, lookup editors
                                ' fall through to the ElseIf below instead of being filtered out.
                                If TypeOf clonebr.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.DateEdit Then
                                    Try


                                        If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                            cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                ElseIf TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' This body matches the text and date branch above. It has its
                                    ' own Try so that a failure on a lookup editor is swallowed
                                    ' separately.
                                    Try
                                        If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                            cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If

                        Next
                    End If
                    Continue For
                Next

            ' The permanent foreign address group on the CDSL control uses the portfolio filter
            ' again: text and date editors are cleared, and lookups are untouched.
            Case udtyp.LC_CDSL_Permanent_Foreign_details
                For Each clone In loUsrCDSLDetails.grpCDSLPermenantforeigndetails.Items
                    If TypeOf clone Is LayoutControlGroup Then
                        For Each clonebr In clone.items
                            If TypeOf clonebr Is LayoutControlItem Then
                                If TypeOf clonebr.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' This is the same exclusion as on the portfolio tab, so a
                                    ' LookUpEdit in this group keeps its rule.
                                    If Not TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try


                                            If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                                cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                                Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If

                        Next
                    End If
                    Continue For
                Next

            ' The NSDL primary details tab follows the guardian CDS pattern, where lookup editors
            ' are cleared as well as text and date editors.
            Case udtyp.Lc_Registration_Details
                For Each clone In loUsrNSDLDetails.tabnsdlprimarydetails.Items
                    If TypeOf clone Is LayoutControlGroup Then
                        For Each clonebr In clone.items
                            If TypeOf clonebr Is LayoutControlItem Then
                                ' Text and date editors are handled here. Lookup editors are
                                ' handled by the ElseIf branch.
                                If TypeOf clonebr.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf clonebr.Control Is DevExpress.XtraEditors.DateEdit Then
                                    Try


                                        If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                            cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                ElseIf TypeOf clonebr.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' This branch has the same effect for lookup editors on the
                                    ' NSDL tab, again inside its own Try, so one failing control
                                    ' does not stop the rest of the loop.
                                    Try
                                        If DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "ZENSATRO.NotNullRule" Or DxValidationProvider1.GetValidationRule(clonebr.Control).ToString.Trim <> "" Then
                                            cp.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.None
                                            Me.DxValidationProvider1.SetValidationRule(clonebr.Control, cp)
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If

                        Next
                    End If
                    ' This is the last of the six tab cases. Any other tab name passes through the
                    ' Select Case without changing any validation rule.
                    Continue For
                Next

        End Select

    End Sub

 
End Class
