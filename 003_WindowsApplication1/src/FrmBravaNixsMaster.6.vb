' Drives data entry on a derivatives master form, where a grid of existing records, a firm-number
' grid and a checked firm-name combo decide which grid columns may be edited. FillFirmNumber loads
' the firm list into both the firm grid and the combo. A click on the master grid then builds a
' firm filter from whichever of the two suits the current entry mode, queries the record for the
' focused cash search code, and uses the first row's OPTION and FIRMNUMBER flags to lock or unlock
' columns. Key-press handlers filter numeric text boxes, and validation handlers keep focus until
' a firm is chosen. Option Compare Text makes every string "=" in this file ignore case, so
' "futures" matches "Futures".
Option Compare Text

Imports System.Data.OleDb
Imports clsValidate.CustomValidationRule
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.Utils.Internal
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the query strings that CCMSelect runs, both for the firm list and for master records.
    ''' </summary>
    Dim moMasterQueryBuilder As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Entry mode; code here tests it against "New" and "Update", and the firm filter and the
    ''' firm-name check depend on it.
    ''' </summary>
    Dim mcEntryMode As String
    Dim moGridToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' Firm list bound to grConFirmNumber; its FirmSelect column marks which firms are checked.
    ''' </summary>
    Dim mdtFirmNumbers As DataTable
    Dim moFirmNameToolTip As CCMToolTipCtrl

#Region "Codign Add Edit Function"
    Private Sub LeCashSearchCode_Leave(sender As Object, e As EventArgs) Handles LeCashSearchCode.Leave
        Try
            ' Derivative-style instrument types move focus on to the numerator box, and every
            ' other type jumps to the contract expiry date.
            If Me.LeInstrumentType.Text = "Forword" Or Me.LeInstrumentType.Text = "Futures" Or Me.LeInstrumentType.Text = "WI_Forward" Or Me.LeInstrumentType.Text = "WI_Futures" Or Me.LeInstrumentType.Text = "Bond_Option" Or Me.LeInstrumentType.Text = "Intraday_Futures" Or Me.LeInstrumentType.Text = "Intraday_Forword" Or Me.LeInstrumentType.Text = "Future_Option" Or Me.LeInstrumentType.Text = "Options" Then
                cTxtNumerator.Focus()
            Else
                DtContractExpiry.Focus()
            End If

        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
    Private Sub grVwDerivativesMast_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grVwDerivativesMast.FocusedColumnChanged
        Try
            If grVwDerivativesMast.FocusedRowHandle >= 0 Then
                ' The string length is compared numerically, so the tooltip appears only when the
                ' trimmed FirmNumber is longer than two characters.
                If grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "FirmNumber").ToString().Trim().Length.ToString() > 2 Then
                    moGridToolTip.ShowToolTip("Please Select Firm Name", grVwDerivativesMast, grVwDerivativesMast.FocusedRowHandle.ToString(), grVwDerivativesMast.Columns("FirmNumber"), SystemIcons.Exclamation.ToBitmap())
                    grVwDerivativesMast.Focus()
                End If
            End If
        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
    Private Sub grConDerivativesMaster_Click(sender As Object, e As EventArgs) Handles grConDerivativesMaster.Click
        Dim strData, strFirmNumber As String
        Dim dt As DataTable
        Dim strChkFirmName, strFirmName As String

        Try
            strData = ""
            strFirmNumber = ""
            dt = New DataTable
            GrVwFirmNumber.FocusedRowHandle = GrVwFirmNumber.RowCount
            ' Rows whose FirmSelect is 1 are joined with a trailing "|", e.g. firms 101 and 205
            ' give "101|205|".
            For i As Integer = 0 To GrVwFirmNumber.RowCount - 1
                If GrVwFirmNumber.GetRowCellValue(i, "FirmSelect") = 1 Then
                    strFirmNumber = strFirmNumber & GrVwFirmNumber.GetRowCellValue(i, "FirmNumber").ToString() & "|"
                End If
            Next
            strData = moMasterQueryBuilder.getBravaNixsMast(gstrCompanyCode, 2, "", "", "", gstrSecurityXML)
            If mcEntryMode = "New" Then
                ' In New mode the filter comes from the combo instead, with each "|" turned into
                ' "','", so "A|B" becomes "<FirmName>A','B</FirmName>".
                strChkFirmName = String.Format("<FirmName>{0}</FirmName>", ChkCmbFirmName.EditValue.ToString.Replace("|", "','"))
                strData = moMasterQueryBuilder.getBravaNixsMast(gstrCompanyCode, 2, "", "", strChkFirmName, gstrSecurityXML)
                strFirmName = strChkFirmName
            Else
                ' The trailing "|" is cut off, giving "<FirmName>101|205</FirmName>"; with no firm
                ' checked the length is -1 and Substring throws, which the Catch reports.
                strFirmName = strFirmName + String.Format("<FirmName>{0}</FirmName>", strFirmNumber.Substring(0, strFirmNumber.Length - 1))
                strData = moMasterQueryBuilder.getBravaNixsMast(gstrCompanyCode, 2, "", "", strFirmName, gstrSecurityXML)
            End If
            ' Without a cash search code on the focused row the handler stops and column edit
            ' settings stay unchanged.
            If grVwDerivativesMast.GetFocusedRowCellValue("CashSearchCode") = Nothing Then Exit Sub
            Dim strCash As String = grVwDerivativesMast.GetFocusedRowCellValue("CashSearchCode").ToString()
            ' The query that is run combines the focused row's cash search code with the firm
            ' filter built above.
            strData = moMasterQueryBuilder.getBravaNixsMast(gstrCompanyCode, 2, "", strCash, strFirmName, gstrSecurityXML)
            Dim strWhere As String = ""
            dt = CCMSelect(strData, clsLDFirmAllotmentChoice, clsLDFirmMast, gstrCompany(0), strWhere, gstrSecurityXML)
            If dt.Rows.Count > 0 Then
                ' An UPDATE result with FIRMNUMBER "Y" unlocks only the cash search code and locks
                ' both firm columns.
                If dt.Rows(0).Item("OPTION").ToString.Trim = "UPDATE" And dt.Rows(0).Item("FIRMNUMBER").ToString.Trim = "Y" Then

                    grVwDerivativesMast.Columns("CashSearchCode").OptionsColumn.AllowEdit = True
                    grVwDerivativesMast.Columns("FirmName").OptionsColumn.AllowEdit = False
                    grVwDerivativesMast.Columns("FirmNumber").OptionsColumn.AllowEdit = False

                End If
                ' A NEW result with FIRMNUMBER "Y" does the opposite; any other flag pair leaves
                ' the columns as they were.
                If dt.Rows(0).Item("OPTION").ToString.Trim = "NEW" And dt.Rows(0).Item("FIRMNUMBER").ToString.Trim = "Y" Then
                    grVwDerivativesMast.Columns("CashSearchCode").OptionsColumn.AllowEdit = False
                    grVwDerivativesMast.Columns("FirmName").OptionsColumn.AllowEdit = True
                    grVwDerivativesMast.Columns("FirmNumber").OptionsColumn.AllowEdit = True
                End If
            End If

        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
    Private Sub grConDerivativesMaster_Load(sender As Object, e As EventArgs) Handles grConDerivativesMaster.Load
        Try
            ' Selects the first grid row when the grid loads.
            grVwDerivativesMast.SelectRow(0)
            grConDerivativesMaster.Focus()
        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
    Private Sub cTxtContractMul_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtContractMul.KeyPress
        Try
            Dim ValRule As New clsValidate.CustomValidationRule
            ' Each key is checked as integer input against the rule named in the box's Tag; a
            ' rejected key becomes Chr(0) and is not typed. A missing Tag raises an error, which
            ' the Catch reports.
            If Not ValRule.Validate(Me, e.KeyChar, sender.Tag.ToString(), "Integer", False) Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
    Private Sub ChkCmbFirmName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ChkCmbFirmName.Validating
        Try
            ' An empty firm selection is refused outside Update mode, and e.Cancel keeps focus in
            ' the combo until a firm is picked.
            If ChkCmbFirmName.EditValue = "" And mcEntryMode <> "Update" Then

                moFirmNameToolTip.ShowToolTip(ChkCmbFirmName, "Please Select FirmName.", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            Else

            End If
        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
    Private Sub cTxtBaseUnit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtBaseUnit.KeyPress
        Try
            Dim ValRule As New clsValidate.CustomValidationRule
            If Not ValRule.Validate(Me, e.KeyChar, sender.Tag.ToString(), "Integer", False) Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
    Private Sub cTxtTradeableLot_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtTradeableLot.KeyPress
        Try
            Dim ValRule As New clsValidate.CustomValidationRule
            If Not ValRule.Validate(Me, e.KeyChar, sender.Tag.ToString(), "Integer", False) Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
#End Region

#Region "Coding Procedure"
    Private Sub FillFirmNumber()
        Try
            Dim strData As String
            Dim strWhere As String = ""
            strData = ""
            strData = moMasterQueryBuilder.getALLFirmnumber(gstrCompanyCode, 1, gstrSecurityXML)
            ' The same firm query feeds both the grid table kept in mdtFirmNumbers and the combo's
            ' data source.
            mdtFirmNumbers = CCMSelect(strData, clsLDFirmAllotmentChoice, clsLDFirmMast, gstrCompany(0), strWhere, gstrSecurityXML)

            grConFirmNumber.DataSource = mdtFirmNumbers

            With ChkCmbFirmName
                .Properties.DataSource = CCMSelect(strData, clsLDFirmAllotmentChoice, clsLDFirmMast, gstrCompany(0), strWhere, gstrSecurityXML)
                ' The combo shows firm names but its EditValue holds firm numbers, which the
                ' New-mode filter later reads.
                .Properties.DisplayMember = "FirmName"
                .Properties.ValueMember = "FirmNumber"
            End With

        Catch ex As Exception
            CCMNote(ex, Me)
        End Try
    End Sub
#End Region
End Class
