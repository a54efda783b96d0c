' Marks every editor on one section of the holder-move form as required, choosing the section by
' the tab key passed to SetTabValidation and walking the layout groups there. HolderMoveForm is
' shared state that the caller must assign first, because every branch reads its pages and its
' DxValidationProvider1. Option Compare Text makes the Select Case matching of the tab key
' case-insensitive.
Option Compare Text

Imports WindowsApplication1
Namespace Global.A
Partial Module CdslHolderMoveModule
    ''' <summary>
    ''' Must point at a live form before SetTabValidation runs; the For Each loops sit outside any
    ''' Try, so Nothing here throws to the caller.
    ''' </summary>
    Public HolderMoveForm As WindowsApplication1.frmcdslholdermove

    ''' <summary>
    ''' Declaring oList and oDetailList As Object makes the .Items and .Control accesses late-bound,
    ''' so the module depends on Option Strict being off.
    ''' </summary>
    Public Sub SetTabValidation(ByRef tabName As String)
        Dim oList As Object = Nothing

        Dim oDetailList As Object = Nothing

        Dim oValidRule As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule

        ' One rule object is created per call and passed to SetValidationRule for every matching
        ' control, so every control set in one call receives this same instance, with the operator
        ' and error text of the branch taken.
        oValidRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
        ' A tabName that matches no Case falls through and changes nothing.
        Select Case tabName

            Case EncodedStrings.Decode(1375652)
                ' Only LayoutControlGroup entries in the page's Controls collection are walked,
                ' then their direct LayoutControlItem children; deeper nesting is not visited.
                For Each oList In HolderMoveForm.tbpagegeneralinfo.Controls
                    If TypeOf oList Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each oDetailList In oList.Items
                            If TypeOf oDetailList Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf oDetailList.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf oDetailList.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf oDetailList.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' LookUpEdit controls pass the outer type test but are
                                    ' filtered out here, so this branch applies the rule only to
                                    ' the other editor types.
                                    If TypeOf oDetailList.Control Is DevExpress.XtraEditors.LookUpEdit = False Then
                                        Try
                                            ' If GetValidationRule returns Nothing, ToString
                                            ' throws, and the empty Catch below leaves that
                                            ' control without the new rule and moves on to the
                                            ' next item.
                                            If HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> EncodedStrings.Decode(2702611) Or HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> "" Then
                                                oValidRule.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                ' Setting ErrorText on the shared rule also changes
                                                ' the message shown for every control this call
                                                ' already assigned it to.
                                                oValidRule.ErrorText = EncodedStrings.Decode(1372631)
                                                HolderMoveForm.DxValidationProvider1.SetValidationRule(oDetailList.Control, oValidRule)
                                            End If


                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        Next oDetailList

                    End If
                Next oList


            ' Same walk as the first branch but over tbpagecdslinfo, again excluding LookUpEdit
            ' controls and setting the same error text.
            Case EncodedStrings.Decode(1978546)
                For Each oList In HolderMoveForm.tbpagecdslinfo.Controls

                    If TypeOf oList Is DevExpress.XtraLayout.LayoutControlGroup Then

                        For Each oDetailList In oList.Items
                            If TypeOf oDetailList Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf oDetailList.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf oDetailList.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf oDetailList.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    If TypeOf oDetailList.Control Is DevExpress.XtraEditors.LookUpEdit = False Then
                                        Try
                                            If HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> EncodedStrings.Decode(2702611) Or HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> "" Then
                                                oValidRule.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                oValidRule.ErrorText = EncodedStrings.Decode(1372631)
                                                HolderMoveForm.DxValidationProvider1.SetValidationRule(oDetailList.Control, oValidRule)
                                            End If


                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If
                        Next oDetailList

                    End If
                Next oList

            ' Walks tbpagecdslinfo like the previous branch, but it also covers LookUpEdit
            ' controls and never sets ErrorText, so the rule keeps whatever default message a new
            ' ConditionValidationRule has.
            Case EncodedStrings.Decode(1978603)
                For Each oList In HolderMoveForm.tbpagecdslinfo.Controls

                    If TypeOf oList Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each oDetailList In oList.Items
                            If TypeOf oDetailList Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' TextEdit and DateEdit controls take this branch; the Else branch
                                ' below is the route for lookup editors that fail this test.
                                If TypeOf oDetailList.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf oDetailList.Control Is DevExpress.XtraEditors.DateEdit Then
                                    Try
                                        If HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> EncodedStrings.Decode(2702611) Or HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> "" Then
                                            oValidRule.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                            HolderMoveForm.DxValidationProvider1.SetValidationRule(oDetailList.Control, oValidRule)
                                        End If


                                    Catch ex As Exception

                                    End Try


                                Else
                                    ' Lookup editors get the same IsNotBlank rule with its own
                                    ' empty Catch, so one failing control does not stop the loop.
                                    If TypeOf oDetailList.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try
                                            If HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> EncodedStrings.Decode(2702611) Or HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> "" Then
                                                oValidRule.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                HolderMoveForm.DxValidationProvider1.SetValidationRule(oDetailList.Control, oValidRule)
                                            End If


                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        Next oDetailList

                    End If
                Next oList

            ' This branch reads the Items of a layout group inside the loUsrCDSLDetails user
            ' control instead of a tab page's Controls collection.
            Case EncodedStrings.Decode(1978658)

                ' Only the LayoutControlGroup entries nested inside grpCDSLPermenantforeigndetails
                ' are visited; LayoutControlItem entries sitting directly in that group are
                ' skipped by the TypeOf test below.
                For Each oList In HolderMoveForm.loUsrCDSLDetails.grpCDSLPermenantforeigndetails.Items
                    If TypeOf oList Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each oDetailList In oList.Items
                            If TypeOf oDetailList Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf oDetailList.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf oDetailList.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf oDetailList.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                    ' As in the first two branches, LookUpEdit controls are
                                    ' excluded here.
                                    If TypeOf oDetailList.Control Is DevExpress.XtraEditors.LookUpEdit = False Then
                                        Try
                                            If HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> EncodedStrings.Decode(2702611) Or HolderMoveForm.DxValidationProvider1.GetValidationRule(oDetailList.Control).ToString.Trim <> "" Then
                                                ' No ErrorText is assigned in this branch, so these
                                                ' controls show the rule's default message.
                                                oValidRule.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                                                HolderMoveForm.DxValidationProvider1.SetValidationRule(oDetailList.Control, oValidRule)
                                            End If


                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        Next oDetailList

                    End If
                Next oList

        End Select

    End Sub

End Module
End Namespace
