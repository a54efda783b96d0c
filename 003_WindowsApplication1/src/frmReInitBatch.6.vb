' Fills the cascading combo boxes of a batch re-initialisation form. Option Compare Text makes
' every string "=" and Select Case test below ignore case. A type 1 call builds the account-type
' list, a type 2 call loads DP IDs for the chosen account type, and a type 3 call loads batch
' numbers for that account type. Types 2 and 3 read ccboAccountType.Text, and type 3 also reads
' leDPID.Text, so calls are meant to run in the order 1, 2, 3 as the user picks each value. Both
' lookups go through objclsutility.getReinitbatchFillCombo with the same procedure and connection,
' differing only in the mode number and the filter arguments.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports DevExpress.XtraReports.UI
Imports TORVEDOR
Imports System.Drawing.Text
Imports DevExpress.XtraRichEdit.Model

Partial Public Class frmReInitBatch
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Utility object used for every database lookup in FillCombos; if it is Nothing when type 2 or
    ''' 3 runs, the call throws and the Catch block reports it.
    ''' </summary>
    Dim objclsutility As TORVEDOR.clsUtility

    ''' <summary>
    ''' The type argument picks which combo to refill; any value other than 1, 2 or 3 does nothing.
    ''' </summary>
    Private Sub FillCombos(ByVal type As Integer)
        Try
            ' These start empty, so a type 3 account type that matches no Case leaves sbatch blank
            ' and the batch combo is not refilled.
            Dim sbatch As String = String.Empty
            Dim dpId As String = String.Empty
            Dim spart As String = String.Empty


            If type = 1 Then
                ' Clearing first stops repeated type 1 calls from piling up duplicate entries; the
                ' fixed list always comes first, then any setting-specific extras.
                ccboAccountType.Properties.Items.Clear()
                ccboAccountType.Properties.Items.AddRange(New String() {"All", "BO_KYC_COMPLETED", "ALL_NCC_COMPLETED", "ALL_CFTS_COMPLETED", "ALL_ITD_ALL_COMPLETED", "ALL_ERISC_COMPLETED", "SEGREGATION_COMPLETED", "CKYC_EXPORT_COMPLETED", "ALL_HFTC_COMPLETED", "ALL_EDIS_COMPLETED", "ALL_ICD_COMPLETED", "ALL_ERA_COMPLETED", "BO_PRINTING_COMPLETED"})
                ' Each extra item depends on gUserSettings(16), compared without regard to case;
                ' for example "value_c" appends the AOF verification, DADV and MKYC, and KYC ITD
                ' entries in that order, while a value matching none of the tests adds nothing.
                If gUserSettings(16) = "VALUE_A" Then
                    ccboAccountType.Properties.Items.Add("ALL_LEGAL_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_A" Then
                    ccboAccountType.Properties.Items.Add("ITD_LEGAL_DUE_DELIGENCE_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_A" Then
                    ccboAccountType.Properties.Items.Add("MKYC_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_B" Then
                    ccboAccountType.Properties.Items.Add("OCR_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_C" Then
                    ccboAccountType.Properties.Items.Add("AOF_VERIFICATION_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_C" Then
                    ccboAccountType.Properties.Items.Add("DADV_AND_MKYC_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_C" Then
                    ccboAccountType.Properties.Items.Add("KYC_ITD_ALL_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_D" Then
                    ccboAccountType.Properties.Items.Add("MKYC_CCMS_ENTRY_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_D" Then
                    ccboAccountType.Properties.Items.Add("MKYC_AND_CTS_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_D" Then
                    ccboAccountType.Properties.Items.Add("BARIS_COMPLETED")
                End If
                If gUserSettings(16) = "VALUE_A" Then
                    ccboAccountType.Properties.Items.Add("OTHER_COMPLETED")
                End If
            ElseIf type = 2 Then


                ' ERA completion asks the utility for mode 3 and every other account type uses
                ' mode 1, and both pass empty DP ID and date filters.
                If (ccboAccountType.Text = "ALL_ERA_COMPLETED") Then
                    sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 3, "", "", ccboAccountType.Text, gConstr)
                    ' A blank result skips the refill, so leDPID keeps whatever rows it held from
                    ' an earlier call.
                    If sbatch.Trim() <> "" Then
                        spart = FillCombo(leDPID, sbatch, gDisplayMember, gValueMember, gComboSettings(0), Nothing, gConstr)
                    End If
                Else
                    sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 1, "", "", ccboAccountType.Text, gConstr)
                    If sbatch.Trim() <> "" Then
                        spart = FillCombo(leDPID, sbatch, gDisplayMember, gValueMember, gComboSettings(0), Nothing, gConstr)
                    End If
                End If

            ElseIf type = 3 Then

                ' The trimmed DP ID is only passed as a filter for All, BO KYC, NCC, ICD and ERA;
                ' CKYC export, HFTC and EDIS pass the date text instead; every other type passes
                ' both filters empty.
                dpId = leDPID.Text.Trim()
                ' Matching ignores case, so typed text such as "all_era_completed" still reaches
                ' the ERA branch.
                Select Case ccboAccountType.Text
                    Case "All"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, dpId, "", ccboAccountType.Text, gConstr)

                    Case "BO_KYC_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, dpId, "", ccboAccountType.Text, gConstr)

                    Case "ALL_NCC_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, dpId, "", ccboAccountType.Text, gConstr)

                    Case "ALL_CFTS_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "ALL_ITD_ALL_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "ALL_LEGAL_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "ALL_ERISC_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "OCR_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "AOF_VERIFICATION_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "DADV_AND_MKYC_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "SEGREGATION_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "KYC_ITD_ALL_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "CKYC_EXPORT_COMPLETED"
                        ' The date goes to the lookup as the control's displayed text, so its
                        ' format follows the date editor's display settings rather than a parsed
                        ' DateTime.
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", dtCKYCexportdate.Text, ccboAccountType.Text, gConstr)

                    Case "ALL_HFTC_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", dtCKYCexportdate.Text, ccboAccountType.Text, gConstr)

                    Case "ITD_LEGAL_DUE_DELIGENCE_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "MKYC_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "MKYC_CCMS_ENTRY_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "MKYC_AND_CTS_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "BARIS_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "OTHER_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                    Case "ALL_EDIS_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", dtCKYCexportdate.Text, ccboAccountType.Text, gConstr)

                    Case "ALL_ICD_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, dpId, "", ccboAccountType.Text, gConstr)

                    Case "ALL_ERA_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, dpId, "", ccboAccountType.Text, gConstr)

                    Case "BO_PRINTING_COMPLETED"
                        sbatch = objclsutility.getReinitbatchFillCombo(gReInitBatchProc, 2, "", "", ccboAccountType.Text, gConstr)

                End Select

                ' The batch combo is bound with the same display member, value member and combo
                ' settings as the DP ID combo, using the list string the lookup returned.
                If sbatch.Trim() <> "" Then
                    spart = FillCombo(leBatchNo, sbatch, gDisplayMember, gValueMember, gComboSettings(0), Nothing, gConstr)
                End If
            End If


        Catch ex As Exception
            ' Any failure, including a database error or a missing setting index, is shown against
            ' this form and not rethrown, so the caller carries on with whatever the combos
            ' already contain.
            ShowException(ex, Me)
        End Try
    End Sub

End Class
