' Text comparison makes every `=` string test in this class case-insensitive, such as the "DATA
' BANK" tag check and the "True" cell check. This part of the request control fills the
' update-mode lookup, binds the form's check boxes and text boxes to moCurrentBindingSource, and
' validates the bank and DP detail grids before submission. Edits to a grid's default or delete
' check box go through EditValueChanging handlers. Those handlers share the same guards:
' CurrentOperationMode, a valid focused row, and a new value other than "0". When a rule fails,
' they cancel the change and show a moCcmTooltip message at the offending cell. Keys pressed in
' the DP grid control are forwarded to AddRow with both row validators, and to DeleteRow only when
' the main view is the bank grid.
Option Compare Text

#Region " Imports "

Imports CCMService.Common
Imports System.Windows.Forms

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider

Imports System.Collections.ObjectModel
Imports CCMService.Entity

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPdfViewer
Imports System.Linq
Imports CCMService.Common.DropDownCache
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Base

#End Region

Partial Public Class UCBankDPExposRequest
    Inherits UCRequestModuleBase
    Implements IGridOperations

#Region " Private Methods "

    ''' <summary>
    ''' Fills leUpdateMode from a query result. The lookup shows CHOICE_VALUE and stores CHOICE_KEY,
    ''' so the UpdateMode binding in CreateBindings holds the key, not the displayed text.
    ''' </summary>
    Private Sub LoadUpdateMode()

        Try
            Dim sSql As String = "SELECT_UPDATE_MODE_PART_1"
            sSql &= "SELECT_UPDATE_MODE_PART_2"
            sSql &= "SELECT_UPDATE_MODE_PART_3"
            ' When encryption is on, a "|" and a random Rnd value in [0,1) are appended, so the
            ' plaintext differs on each call. The value is also kept in gsQueryRandom. The query
            ' is logged before it is encrypted.
            If gsEncryptQuery = 1 Then
                gsQueryRandom = Rnd()
                sSql = sSql & "|" & gsQueryRandom
                Logger.WriteLog(LogCategory.Debug, "Query: " & sSql)
                sSql = CommonCryptoEngine.EncryptSql(sSql, "<ENCRYPTION_KEY>")
            End If
            ' The same gsEncryptQuery flag is passed along, so GetQueryDataTable can tell whether
            ' the text it receives is encrypted.
            Dim odt As DataTable = GetQueryDataTable(sSql, gsEncryptQuery)


            leUpdateMode.Properties.DataSource = odt
            leUpdateMode.Properties.DisplayMember = "CHOICE_VALUE"
            leUpdateMode.Properties.ValueMember = "CHOICE_KEY"
        Catch ex As Exception
            ' Any failure goes to CcmErrorHandler, and the lookup keeps whatever data source it
            ' had before.
            CcmErrorHandler(ex, Me)
        End Try

    End Sub



    ''' <summary>
    ''' Binding check edits use EditValue and text edits use Text. Paths such as "Master.EquityCode"
    ''' read a nested property of the current item. WinForms refuses a second binding to the same
    ''' control property, so this must run only once per control.
    ''' </summary>
    Private Sub CreateBindings()

        Try
            '20072-
            chkCancelChq.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "CancelledCheque")
            Dim oBindBkStatement As Binding = chkBkStatement.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "BankStatement")
            Dim oBindBkPassbk As Binding = chkBkPassbk.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "BankPassbook")

            leUpdateMode.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "UpdateMode")

            Dim oBindMarginalPlus As Binding = chkMargPlus.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "MarginalPlus")
            Dim oBindHiMal As Binding = chkHigMul.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "HighMultiple")
            Dim oBindPTStClient As Binding = chkPTSTClient.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "ptstClient")

            ctxtEquityCode.DataBindings.Add("TEXT", moCurrentBindingSource, "Master.EquityCode")
            ctxtEquityDesc.DataBindings.Add("TEXT", moCurrentBindingSource, "Master.EquityDesc")
            Dim oBindCurrencyCode As Binding = ctxtCurrencyCode.DataBindings.Add("TEXT", moCurrentBindingSource, "Master.CurrencyCode")
            Dim oBindCurrencyDesc As Binding = ctxtCurrencyDesc.DataBindings.Add("TEXT", moCurrentBindingSource, "Master.CurrencyDesc")

            Dim oBindBeneDpClMast As Binding = chkDpClMast.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "DpClMast")
            Dim oBindStatOfHold As Binding = chkStatOfHold.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "StatOfHold")
            Dim oBindStatOfTran As Binding = chkStatOfTran.DataBindings.Add("EDITVALUE", moCurrentBindingSource, "StatOfTran")

        Catch ex As Exception
            CcmErrorHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Rejects switching a default check box on while any row in the given grid still has
    ''' ManualEntryFlag set. pbKeyupHandler True selects the BankDetail collection and False selects
    ''' the DPDetail collection. pJumpToColumn is used only to place the tooltip.
    ''' </summary>
    Private Sub JumpToNextCell(ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs, ByVal pcurrentGrid As GridView, ByVal pJumpToColumn As String, Optional ByVal pbKeyupHandler As Boolean = True)
        Try

            ' Nothing is checked in non-edit mode, on an invalid focused row, or when the new
            ' value is "0". Unchecking is therefore always allowed.
            If OperationMode.NonEdit = CurrentOperationMode Then
                Exit Sub
            End If

            'Current focused row
            Dim iFocusedRowHandle As Integer = pcurrentGrid.FocusedRowHandle
            If iFocusedRowHandle < 0 Then
                Return
            End If

            If e.NewValue.Equals("0") Then
                Return
            End If


            Dim iNoOfManualRecords As Object
            If pbKeyupHandler Then
                iNoOfManualRecords = TryCast(pcurrentGrid.DataSource, ObservableCollection(Of BankDetail)).
                                Where(Function(bankdtl) bankdtl.ManualEntryFlag = True).
                                Select(Function(bankdtls) bankdtls).Count()

            Else
                iNoOfManualRecords = TryCast(pcurrentGrid.DataSource, ObservableCollection(Of DPDetail)).
                                Where(Function(dpdtl) dpdtl.ManualEntryFlag = True).
                                Select(Function(dpdtls) dpdtls).Count()

            End If

            ' Example: three rows, one with ManualEntryFlag True, gives a count of 1. The tooltip
            ' is shown and the change is cancelled.
            If iNoOfManualRecords > 0 Then
                Dim sToolTipMessage As String = String.Empty
                If pbKeyupHandler Then
                    sToolTipMessage = "There is atleast one record with Update mode not populated. Please update before Submitting."
                Else
                    sToolTipMessage = "There is atleast one record with Update mode not populated. Please update before Submitting."
                End If
                moCcmTooltip.ShowToolTip(sToolTipMessage, pcurrentGrid, iFocusedRowHandle, pcurrentGrid.Columns(pJumpToColumn), Nothing)
                ' ChangingEventArgs derives from CancelEventArgs, so setting Cancel makes the
                ' editor keep its old value.
                CType(e, System.ComponentModel.CancelEventArgs).Cancel = True
            End If

        Catch ex As Exception
            CcmErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if every bank row passes three passes in order: bank code present, account
    ''' number present, and IFSC either empty or at least 11 characters. The first failure shows its
    ''' tooltip and returns False. When an exception reaches the Catch, the function ends without
    ''' Return and so yields False.
    ''' </summary>
    Private Function CheckIfEmptyGrid(Optional bAllFieldChecks As Boolean = False) As Boolean
        Try

            'The below is done as if the user presses deletes the existing row, if there are 0 rows it was returning this function true.
            If Not grVwBankDetail.DataSource Is Nothing Then
                ' The loop runs over every data-source item, and the tooltip uses the view's row
                ' handle for that item.
                For iRows As Integer = 0 To TryCast(grVwBankDetail.DataSource, IEnumerable).Cast(Of Object)().Count() - 1
                    ' The data source is re-enumerated to fetch item iRows. GetRowHandle converts
                    ' that list index to the view's row handle, so the tooltip lands on the
                    ' matching row.
                    If String.IsNullOrEmpty(TryCast(TryCast(grVwBankDetail.DataSource, IEnumerable).Cast(Of Object)()(iRows), BankDetail _
                                            ).BankCode) Then
                        moCcmTooltip.ShowToolTip("Bank Code needs to be entered. Alternatively Delete flag could be selected", grVwBankDetail, grVwBankDetail.GetRowHandle(iRows), colBkName, System.Drawing.SystemIcons.Information.ToBitmap)
                        Return False
                    End If
                Next

                For iRows As Integer = 0 To TryCast(grVwBankDetail.DataSource, IEnumerable).Cast(Of Object)().Count() - 1
                    If String.IsNullOrEmpty(TryCast(TryCast(grVwBankDetail.DataSource, IEnumerable).Cast(Of Object)()(iRows), BankDetail _
                                            ).ACNo) Then
                        moCcmTooltip.ShowToolTip("A/c No needs to be entered. Alternatively Delete flag could be selected", grVwBankDetail, grVwBankDetail.GetRowHandle(iRows), colACNo, System.Drawing.SystemIcons.Information.ToBitmap)
                        Return False
                    End If
                Next

                For iRows As Integer = 0 To TryCast(grVwBankDetail.DataSource, IEnumerable).Cast(Of Object)().Count() - 1
                    If Not String.IsNullOrEmpty(TryCast(TryCast(grVwBankDetail.DataSource, IEnumerable).Cast(Of Object)()(iRows), BankDetail _
                                            ).IFSCCode) Then
                        ' Only shorter values fail. For example, a 10-character code is rejected,
                        ' while 11 or more characters pass.
                        If TryCast(TryCast(grVwBankDetail.DataSource, IEnumerable).Cast(Of Object)()(iRows), BankDetail _
                                            ).IFSCCode.Length < 11 Then
                            moCcmTooltip.ShowToolTip("I/BC Code must be 11 character positions. Alternatively Delete flag could be selected", grVwBankDetail, grVwBankDetail.GetRowHandle(iRows), colIFSCCode, System.Drawing.SystemIcons.Information.ToBitmap)
                            Return False
                        End If
                    End If

                Next

                '28520-Only needed when 1 row necessarily needs to be selected as default.
                If bAllFieldChecks Then
                    ' With bAllFieldChecks, at least one row must be DefaultBank and not deleted.
                    ' Example: one default row with DeleteFlag True plus one non-default row
                    ' counts 0 and fails, with the tooltip on row handle 0.
                    If Not grVwBankDetail.DataSource Is Nothing Then
                        If TryCast(grVwBankDetail.DataSource, ObservableCollection(Of BankDetail)).Count > 0 Then
                            Dim iRows As Integer = (TryCast(grVwBankDetail.DataSource, ObservableCollection(Of BankDetail)).Where(Function(bktlson) bktlson.DefaultBank = True _
                                                                                 AndAlso bktlson.DeleteFlag = False).Count)
                            If iRows = 0 Then
                                moCcmTooltip.ShowToolTip("Needs atleast one Row marked as Default.", grVwBankDetail, 0, colDefaultBank, System.Drawing.SystemIcons.Information.ToBitmap)
                                Return False
                            End If
                        End If
                    End If
                End If

            End If
            ' Reached when the data source is Nothing or all checks pass.
            Return True
        Catch ex As Exception
            CcmErrorHandler(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' DP counterpart of CheckIfEmptyGrid. It checks that DpCode and then DpId are present, and
    ''' optionally that a default row exists that is not deleted. It returns False on the first
    ''' failure or after an exception.
    ''' </summary>
    Private Function CheckIfEmptyDPGrid(Optional bAllFieldChecks As Boolean = False) As Boolean
        Try

            'The below is done as if the user presses deletes the existing row, if there are 0 rows it was returning this function true.
            If Not grVwDpDetail.DataSource Is Nothing Then

                ' The loop bound comes from the ObservableCollection(Of DPDetail) count. The list
                ' index iRows is passed directly as the tooltip row handle.
                For iRows As Integer = 0 To TryCast(grVwDpDetail.DataSource, ObservableCollection(Of DPDetail)).Count - 1
                    If String.IsNullOrEmpty(TryCast(TryCast(grVwDpDetail.DataSource, IEnumerable).Cast(Of Object)()(iRows), DPDetail _
                                            ).DpCode) Then
                        moCcmTooltip.ShowToolTip("DP code needs to be entered. Alternatively Delete flag could be selected.", grVwDpDetail, iRows, colDPCode, System.Drawing.SystemIcons.Information.ToBitmap)
                        Return False
                    End If
                Next

                For iRows As Integer = 0 To TryCast(grVwDpDetail.DataSource, ObservableCollection(Of DPDetail)).Count - 1
                    If String.IsNullOrEmpty(TryCast(TryCast(grVwDpDetail.DataSource, IEnumerable).Cast(Of Object)()(iRows), DPDetail _
                                            ).DpId) Then
                        moCcmTooltip.ShowToolTip("DP Id needs to be entered. Alternatively Delete flag could be selected.", grVwDpDetail, iRows, colDpId, System.Drawing.SystemIcons.Information.ToBitmap)
                        Return False
                    End If
                Next

                '28520-Only needed when 1 row necessarily needs to be selected as default.
                If bAllFieldChecks Then
                    If Not grVwDpDetail.DataSource Is Nothing Then
                        ' The default rule runs only when rows exist, so an empty DP list passes
                        ' even with bAllFieldChecks set.
                        If TryCast(grVwDpDetail.DataSource, ObservableCollection(Of DPDetail)).Count > 0 Then
                            Dim iRows As Integer = (TryCast(grVwDpDetail.DataSource, ObservableCollection(Of DPDetail)).Where(Function(dpdtlson) dpdtlson.DefaultDp = True _
                                                                                                                            AndAlso dpdtlson.DeleteFlag = False).Count)
                            If iRows = 0 Then
                                moCcmTooltip.ShowToolTip("Needs atleast one Row marked as Default.", grVwDpDetail, 0, colDefaultDp, System.Drawing.SystemIcons.Information.ToBitmap)
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            CcmErrorHandler(ex, Me)
        End Try
    End Function


#End Region

#Region " Event "

    'Q20211213
    Private Sub chkDefault_EditValueChanging(_sender As Object, _e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles chkDefault.EditValueChanging
        ' Both grids' default columns share this editor. The repository item's Tag picks the grid:
        ' "DATA BANK" checks bank rows, and anything else checks DP rows.
        Try
            If CType(DirectCast(_sender, CheckEdit).Tag, RepositoryItemCheckEdit).Tag = "DATA BANK" Then
                Me.JumpToNextCell(_e, grVwBankDetail, "DeleteFlag")
            Else
                Me.JumpToNextCell(_e, grVwDpDetail, "DeleteFlag", False)
            End If
        Catch ex As Exception
            CcmErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Stops a DP row from being marked for deletion while it is the default DP. The row must first
    ''' lose its default flag. It uses the same edit-mode, row-handle and "0" guards as
    ''' JumpToNextCell.
    ''' </summary>
    Private Sub repChkDelete_EditValueChanging(_sender As Object, _e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles repChkDelete.EditValueChanging
        Try
            If OperationMode.NonEdit = CurrentOperationMode Then
                Exit Sub
            End If

            'Current focused row
            Dim iFocusedRowHandle As Integer = grVwDpDetail.FocusedRowHandle
            If iFocusedRowHandle < 0 Then
                Return
            End If

            If _e.NewValue.Equals("0") Then
                Return
            End If


            ' The focused row of grVwDpDetail is read, whichever control raised the event. The
            ' check passes when the colDefaultDp cell compares equal to "True".
            If grVwDpDetail.GetRowCellValue(grVwDpDetail.FocusedRowHandle, colDefaultDp) = "True" Then
                moCcmTooltip.ShowToolTip("Cannot be deleted as marked for Default DP. Set a different DP as default prior to deletion", grVwDpDetail, grVwDpDetail.FocusedRowHandle, colDeleteFlag, Nothing)
                CType(_e, System.ComponentModel.CancelEventArgs).Cancel = True
            End If


        Catch ex As Exception
            CcmErrorHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Both validator delegates are created for every key, and AddRow receives flags saying which
    ''' view is active.
    ''' </summary>
    Private Sub grConDpDetail_ProcessGridKey(_sender As Object, _e As KeyEventArgs) Handles grConDpDetail.ProcessGridKey
        Try

            Dim oAddValidate As IGridOperations.ValidateFunction
            oAddValidate = AddressOf ValidateBankDetailRows

            Dim oAddDpValidate As IGridOperations.ValidateFunction
            oAddDpValidate = AddressOf ValidateDpDetailRows

            Dim gridView As DevExpress.XtraGrid.Views.Base.BaseView = TryCast(_sender, DevExpress.XtraGrid.GridControl).MainView
            Me.AddRow(gridView, _e, gridView.Equals(grVwBankDetail), gridView.Equals(grVwDpDetail), False, oAddValidate, oAddDpValidate, Nothing, False, Nothing)


            ' Deletion by key is offered only when the control's main view is the bank grid.
            If gridView.Equals(grVwBankDetail) Then
                Me.DeleteRow(gridView, _e, gridView.Equals(grVwBankDetail), gridView.Equals(grVwDpDetail), False, False, Nothing)

            End If

        Catch ex As Exception
            CcmErrorHandler(ex, Me)
        End Try


    End Sub

#End Region

End Class
