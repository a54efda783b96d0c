' Manages a client's bank details on a DevExpress form: LD bank, CDSL bank and multi-firm (MF)
' bank rows. validateEntry checks a bank entry against master data through
' goclsClientMaster.validateBankEntry, then either clsValidate.GetRecord or
' goDataAccess.GetDataTable, and keeps the results in pnAccount_ID, pcCDSLacno or the CDSL
' controls. Lookup editors load their lists from gobjMasterLookup when their handles are created.
' Validating handlers copy editor values into row 0 of grVwldbankdetails, and also into
' grvwMFBankDetails when multi-firm applies. Option Compare Text makes every "=", "<>" and Select
' Case string comparison here case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"
    ''' <summary>
    ''' Empty makes the KeyDown and Validating handlers return at once; SIPMaster or PMSSip turns on
    ''' the account-number check in EditValueChanging.
    ''' </summary>
    Private pcFormCode As String
    Private pcCDSLacno As String
    ''' <summary>
    ''' Set only by the LDBank case of validateEntry, which resets it to 0 so that a failed lookup
    ''' leaves 0.
    ''' </summary>
    Private pnAccount_ID As Integer
    ''' <summary>
    ''' Default lookup code for LD bank queries, and the value validateEntry's CDSLBank case
    ''' compares pcId with.
    ''' </summary>
    Private pcLDBankMasterLookup As String
    Private pcNSDLBankMasterLookup As String
    ''' <summary>
    ''' Together with mcmultifirm, decides whether LD account-type changes are mirrored into the MF
    ''' grid.
    ''' </summary>
    Private pbIsMFExists As Boolean
    Private goclsClientMaster As TORVEDOR.clsClientMaster
    Private gobjMasterLookup As TORVEDOR.clsMasterLookup
#End Region

#Region "Controls"
#End Region

#Region "Common Function"
    ''' <summary>
    ''' pcController means the account type for LDBank and the account number for CDSLBank, and is
    ''' ignored for CDSL; pcId is a lookup override, a selector, or the BulkUpdate marker, depending
    ''' on the case. An unmatched pcValue returns the Boolean default, False.
    ''' </summary>
    Private Function validateEntry(pcValue As String, Optional ByVal pcController As String = "", Optional ByRef pcId As String = "") As Boolean

        Dim pcBankId As String = ""
        Dim pcCmd As String
        Dim loValidate As New clsValidate
        Dim pcoutput As String = ""
        Dim ldtBankdetails As New DataTable
        Dim pcBankacno As String = ""
        Dim pcBankMasterLookup As String = ""
        Dim pcBankActype As String = ""

        Try
            Select Case pcValue
                Case LDBank

                    pnAccount_ID = 0
                    If pcId = "" Then
                        pcBankMasterLookup = pcLDBankMasterLookup
                    Else
                        pcBankMasterLookup = pcId
                    End If

                    pcBankActype = pcController
                    ' The second argument picks the kind of check (1 here, 2 for CDSLBank, 3 for
                    ' CDSL); the returned string is handed to GetRecord.
                    pcBankId = goclsClientMaster.validateBankEntry(gcCompanyID, 1, pcBankMasterLookup, pcBankActype, "", "", "", gnEntityId)

                    pcCmd = loValidate.GetRecord(pcBankId, gnEntityId)
                    ' An empty GetRecord result means no matching bank entry.
                    If pcCmd = "" Then
                        validateEntry = False
                    Else
                        validateEntry = True
                        pnAccount_ID = CInt(pcCmd.ToString())
                    End If
                Case CDSLBank
                    pcCDSLacno = ""
                    ' Only a match with the LD lookup code (ignoring case) selects it; any other
                    ' pcId, including empty, falls back to the NSDL lookup code.
                    If pcId = pcLDBankMasterLookup Then
                        pcBankMasterLookup = pcLDBankMasterLookup
                    Else
                        pcBankMasterLookup = pcNSDLBankMasterLookup
                    End If

                    pcBankacno = pcController
                    pcBankId = goclsClientMaster.validateBankEntry(gcCompanyID, 2, pcBankMasterLookup, "", pcBankacno, "", "", gnEntityId)
                    pcCmd = loValidate.GetRecord(pcBankId, gnEntityId)
                    If pcCmd = "" Then
                        validateEntry = False
                    Else
                        validateEntry = True
                        pcCDSLacno = pcCmd.ToString
                    End If
                Case CDSL
                    ' The MICR and IFSC are taken trimmed from the text boxes, not from the
                    ' parameters.
                    pcBankId = goclsClientMaster.validateBankEntry(gcCompanyID, 3, "", "", "", ctxtcdslBankMICR.Text.Trim, ctxtcdslIFSC.Text.Trim, gnEntityId)
                    ldtBankdetails = goDataAccess.GetDataTable(pcBankId, gcDBUserID, gcDBPassword, goOraConnect(0), pcoutput, gnEntityId)
                    ' If the table is Nothing, neither branch runs, so the result stays False and
                    ' no message is shown.
                    If Not ldtBankdetails Is Nothing Then
                        If ldtBankdetails.Rows.Count > 0 Then
                            validateEntry = True

                            ' The bank name is forced to exactly 30 characters: a 35-character
                            ' name keeps its first 30, and a 12-character name gets 18 trailing
                            ' spaces.
                            If Len(ldtBankdetails.Rows(0).Item(grBanKMast.pcBankName).ToString) > 30 Then
                                lblcdslBankName.Text = ldtBankdetails.Rows(0).Item(grBanKMast.pcBankName).ToString.Substring(0, 30)
                            Else
                                lblcdslBankName.Text = ldtBankdetails.Rows(0).Item(grBanKMast.pcBankName).ToString.PadRight(30)
                            End If
                            ' The ID and IFSC boxes are overwritten with the master values, even
                            ' where the user typed an IFSC.
                            ctxtcdslID.Text = ldtBankdetails.Rows(0).Item(grBanKMast.pcCDSLBicId).ToString.Trim
                            ctxtcdslIFSC.Text = ldtBankdetails.Rows(0).Item(grBanKMast.pcBankifsccode).ToString.Trim
                        Else
                            ctxtcdslBankMICR.Text = ""
                            ctxtcdslIFSC.Text = ""
                            lblcdslBankName.Text = ""
                            ' During a bulk update the fields are already cleared and the result
                            ' is False; the message box is skipped so the batch is not stopped.
                            If pcId = BulkUpdate Then
                                Exit Function
                            End If

                            Dim dlgRes As DialogResult = XtraMessageBox.Show("Enter Valid CDSL Micr, IFSC or NSDL Bank code", "Validate")


                            validateEntry = False
                        End If
                    End If

            End Select
            ldtBankdetails.Clear()
        Catch ex As Exception
            WriteToErrorLog(ex, Me)

        End Try

    End Function
#End Region

#Region "Control Events"
    ''' <summary>
    ''' HandleCreated runs first, so the list is rebuilt with the current pcLDBankMasterLookup
    ''' before SetMasterLookup is called with it.
    ''' </summary>
    Private Sub leldBankName_GotFocus(sender As Object, e As EventArgs) Handles leldBankName.GotFocus

        Try


            leldBankName_HandleCreated(sender, e)

            leldBankName_Enter(sender, e)

            SetMasterLookup(gcLDBankLookupCode, pcLDBankMasterLookup, gcLookupFlag)

        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub leldBankName_HandleCreated(sender As Object, e As EventArgs) Handles leldBankName.HandleCreated
        Dim pcOutput As String = ""
        Dim pcBankname As String = ""
        ' Clearing the source first makes the check below always true, so every call fetches the
        ' list again.
        leldBankName.Properties.DataSource = Nothing
        Try
            If leldBankName.Properties.DataSource Is Nothing Then
                pcOutput = gobjMasterLookup.getLDbanklookup(gcCompanyID, 1, pcLDBankMasterLookup, gnEntityId)
                Dim goDatatable As DataTable
                goDatatable = GetLookupDataTable(pcOutput, gnEntityId)
                leldBankName.Properties.DataSource = goDatatable.DefaultView
                ' Columns are added only on the first load, so later reloads don't duplicate them.
                If leldBankName.Properties.Columns.Count = 0 Then
                    Dim idx As Integer
                    idx = leldBankName.Properties.Columns.Add(New LookUpColumnInfo(grBanKMast.pcBankName, 30, grBanKMast.pcBankName))
                    leldBankName.Properties.Columns.Add(New LookUpColumnInfo(grBanKMast.pcBankId, 10, "ID"))
                End If
                leldBankName.Properties.DisplayMember = grBanKMast.pcBankName
                leldBankName.Properties.ValueMember = grBanKMast.pcBankId
                leldBankName.Properties.SearchMode = SearchMode.AutoComplete
            End If

            ' Calls the change handler so that anything depending on the selected bank follows the
            ' reloaded list.
            leldBankName_EditValueChanged(sender, e)
        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' F2 passes the search id and upper-cased text through the globals gcSearchId and
    ''' gcSearchData; gcSearchId is cleared after the dialog closes.
    ''' </summary>
    Private Sub ctxtcdslBankMICR_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslBankMICR.KeyDown
        Dim pcLookuprights As New frmCommonSearch
        Try
            If pcFormCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gcSearchId = "@CDSLBANKMICR"
                gcSearchData = UCase(ctxtcdslBankMICR.Text)
                pcLookuprights.ShowDialog(Me)

                gcSearchId = ""
                If pcLookuprights.pcSearchRetString <> "" Then
                    Dim arSearchSplit As String()
                    ' The parts are expected as name, MICR, IFSC at indexes 0 to 2; fewer parts
                    ' raise an index error, which is logged.
                    arSearchSplit = Split(pcLookuprights.pcSearchRetString, gcSearch, , CompareMethod.Text)
                    ctxtcdslBankMICR.Text = arSearchSplit(1).ToString
                    ctxtcdslIFSC.Text = arSearchSplit(2).ToString
                    If Len(arSearchSplit(0).ToString) > 30 Then
                        lblcdslBankName.Text = arSearchSplit(0).ToString.Substring(0, 30)
                    Else
                        lblcdslBankName.Text = arSearchSplit(0).ToString.PadRight(30)
                    End If

                End If
            End If

        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rules run in order and later ones override earlier ones. In row 0 only the entity and ID
    ''' columns open, and every row's ID column also needs chkDefaultBankChange checked. A row with
    ''' an empty bank name only allows the bank-name column. The status and row-0 lsLeStatus rules
    ''' come last.
    ''' </summary>
    Private Sub grVwldbankdetails_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwldbankdetails.ShowingEditor
        Dim pnFocus As Integer
        Try
            pnFocus = grVwldbankdetails.FocusedRowHandle
            Dim pbNew As Boolean
            ' pbNew can only become True in row 0; for other rows it stays False, so only the
            ' ID/checkbox rule below applies.
            If pnFocus = 0 Then
                If grVwldbankdetails.FocusedColumn.FieldName = ldEntityCol Or grVwldbankdetails.FocusedColumn.FieldName = ldID Then
                    pbNew = False
                Else
                    pbNew = True
                End If
            End If

            If pbNew Then
                e.Cancel = True
            Else
                If grVwldbankdetails.FocusedColumn.FieldName = ldID And chkDefaultBankChange.CheckState = CheckState.Unchecked Then
                    e.Cancel = True
                End If
            End If

            If Not grVwldbankdetails.FocusedColumn.FieldName = grBanKMast.pcBankName And grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, grBanKMast.pcBankName).ToString = "" Then
                e.Cancel = True
            End If

            If grVwldbankdetails.FocusedColumn.FieldName = lsStatus Then
                ' This replaces any earlier cancel: the status cell of a row whose bank ID trims
                ' and upper-cases to gcActStatus opens even if its bank name is empty.
                e.Cancel = Not grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, grBanKMast.pcBankId).ToString.ToUpper.Trim.Equals(gcActStatus)
            End If

            ' Row 0's lsLeStatus column is always editable, whatever the earlier rules decided.
            If pnFocus = 0 And grVwldbankdetails.FocusedColumn.FieldName = lsLeStatus Then
                e.Cancel = False
            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub leldbankactype_Validating(sender As Object, e As CancelEventArgs) Handles leldbankactype.Validating
        Try

            If pcFormCode = "" Then Exit Sub

            Dim pnBankDefaultKey As Integer = 0
            If leldbankactype.Text <> "" Then
                ' Turns the grid editable whenever an account type is chosen.
                grVwldbankdetails.OptionsBehavior.Editable = True
                grVwldbankdetails.SetRowCellValue(0, grBanKMast.cpAcctype, leldbankactype.Text)
            End If
            If mcmultifirm = gcMultiFirmYes And pbIsMFExists Then
                leMFbankactype.EditValue = leldbankactype.EditValue
                leMFbankactype.Text = leldbankactype.Text
                grvwMFBankDetails.SetRowCellValue(0, grBanKMast.cpAcctype, leMFbankactype.Text)
                ' The MF row's epState is reset to 0 each time the LD account type is copied
                ' across.
                grvwMFBankDetails.SetRowCellValue(0, grBanKMast.epState, pnBankDefaultKey)
            End If

        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the product list only while no data source is set, so later handle re-creations keep
    ''' the first list.
    ''' </summary>
    Private Sub leldproddesc_HandleCreated(sender As Object, e As EventArgs) Handles leldproddesc.HandleCreated
        Dim pcOutput As String = ""
        Dim pcBankname As String = ""
        Try
            If leldproddesc.Properties.DataSource Is Nothing Then
                pcOutput = gobjMasterLookup.getLDbanklookup(gcCompanyID, 3, "", gnEntityId)
                Dim goDatatable As DataTable
                goDatatable = GetLookupDataTable(pcOutput, gnEntityId)
                leldproddesc.Properties.DataSource = goDatatable.DefaultView

                With leldproddesc.Properties
                    If .Columns.Count = 0 Then
                        .Columns.Add(New LookUpColumnInfo(grdsId, 20, grdsId))
                        .Columns.Add(New LookUpColumnInfo(grdsName, 10, "Name"))
                    End If

                    .ShowPopupShadow = False
                    .SearchMode = SearchMode.AutoComplete
                    ' The visible text is the grdsId column and the EditValue is the hidden
                    ' grdsName column; the Validating handler writes both into the grid.
                    .DisplayMember = grdsId
                    .ValueMember = grdsName
                    .Columns(grdsName).Visible = False
                End With

            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try

    End Sub

    Private Sub leldproddesc_Validating(sender As Object, e As CancelEventArgs) Handles leldproddesc.Validating
        Try
            If pcFormCode = "" Then Exit Sub

            ' Product fields are written to row 0 only after a bank name has been chosen.
            If leldBankName.Text <> "" Then
                grVwldbankdetails.SetRowCellValue(0, grdsId, leldproddesc.Text)
                grVwldbankdetails.SetRowCellValue(0, grdsName, leldproddesc.EditValue)
            End If

            ' If address slot 16 is LDBank and the product text matches CDSLBank (ignoring case),
            ' the default mode is forced to PayTypeTrans in both the editor and row 0.
            If gpreaddress(16) = LDBank Then
                If leldproddesc.Text.ToUpper = CDSLBank Then
                    leldbankdefaultmode.Text = PayTypeTrans
                    grVwldbankdetails.SetRowCellValue(0, grBanKMast.epddlStatus, leldbankdefaultmode.Text)
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the LD, CDSL and NSDL account-number editors, and checks only for SIP and
    ''' PMS SIP forms.
    ''' </summary>
    Private Sub ctxtldbankacno_EditValueChanging(sender As Object, e As ChangingEventArgs) _
        Handles ctxtldbankacno.EditValueChanging, ctxtcdslacno.EditValueChanging, ctxtnsdlacno.EditValueChanging

        Dim pbNotValid As Boolean
        Try
            If pcFormCode = SIPMaster Or pcFormCode = PMSSip Then
                Dim lovalidaterule As New clsValidate.CustomValidationRule

                ' sender is Object, so Properties.MaxLength is resolved at run time; the editor's
                ' max length is passed to the rule as text.
                pbNotValid = Not lovalidaterule.Validate(sender, e.NewValue, CStr(sender.Properties.MaxLength), "", False)


                ' Putting back the old value rejects the change, so the editor keeps its last
                ' valid text.
                If pbNotValid Then e.NewValue = e.OldValue
            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Me)
        End Try
    End Sub
#End Region

End Class
