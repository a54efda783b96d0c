' Supports a brokerage scheme master form with jobbing, delivery, turnover and extra brokerage
' grids. Most of the logic runs when the focus leaves a column in the turnover grid: leaving
' CLOSEBAL offers to copy that balance to the rows below, and leaving TODATE checks the date with
' CheckOverLayDate and may append an open-ended follow-on row. The isTurnoverGridcontrolFocus flag
' controls whether the copy prompt appears. A lookup is filled once from a query built by obj, and
' a key filter keeps a charges box numeric. Option Compare Text makes the string comparisons below
' case-insensitive and culture-ordered.
Option Compare Text


Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Tutorials
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraSpreadsheet.Model

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When False, leaving CLOSEBAL does nothing. Choosing Cancel in the replication prompt sets it
    ''' to False, so later exits from CLOSEBAL stay silent.
    ''' </summary>
    Private isTurnoverGridcontrolFocus As Boolean
    Dim obj As TORVEDOR.clsMasterother

    ''' <summary>
    ''' The work depends on e.PrevFocusedColumn, the column just left. It runs only when the grid is
    ''' bound, a firm is chosen and the focused row has a CARDCODE.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged
        Dim i As Int32 = 0 : Dim j As Int32 = 0 : Dim iSelect As Int32 = 0 : Dim nListLen As Int32 = 0 : Dim strClosebal As String = ""
        Try
            If grvwldturnoverbrokerage.DataSource Is Nothing Then Exit Sub
            If leFirm.EditValue.ToString().Trim() <> "" Then
                i = grvwldturnoverbrokerage.FocusedRowHandle
                ' A negative handle, such as the new-item row or no focused row, is clamped to 0,
                ' so the first data row is read instead.
                If i < 0 Then i = 0
                If grvwldturnoverbrokerage.GetRowCellValue(i, "CARDCODE").ToString().Trim() <> "" Then
                    If e.PrevFocusedColumn.FieldName = "CLOSEBAL" Then
                        If isTurnoverGridcontrolFocus = False Then Exit Sub
                        If RTrim(grvwldturnoverbrokerage.GetRowCellValue(i, "CLOSEBAL").ToString()) <> "" Then
                            strClosebal = grvwldturnoverbrokerage.GetRowCellValue(i, "CLOSEBAL").ToString()
                            ' Yes copies the balance downward and No leaves the other rows alone.
                            ' Cancel also clears the flag, which turns off future prompts.
                            iSelect = DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to replicate Same Value for Selected Turnover Period", "Confirm", Windows.Forms.MessageBoxButtons.YesNoCancel)
                            If iSelect = Windows.Forms.DialogResult.Yes Then
                                ' Only rows below the focused one are touched, and only those with
                                ' a non-blank CARDCODE. For example, with 5 rows and row 2
                                ' focused, rows 3 and 4 get the value and rows 0 to 2 keep theirs.
                                For j = i + 1 To grvwldturnoverbrokerage.RowCount - 1
                                    If grvwldturnoverbrokerage.GetRowCellValue(j, "CARDCODE").ToString().Trim() <> "" Then
                                        grvwldturnoverbrokerage.SetRowCellValue(j, "CLOSEBAL", strClosebal)
                                    End If
                                Next
                            ElseIf iSelect = Windows.Forms.DialogResult.Cancel Then
                                isTurnoverGridcontrolFocus = False
                            End If
                        Else
                            Dim iY = DevExpress.XtraEditors.XtraMessageBox.Show("Close Balance is Empty", "Warning")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "TODATE" Then
                        If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(i, "TODATE")) Then
                            Dim iY = DevExpress.XtraEditors.XtraMessageBox.Show("To Date is Empty", "Warning")
                            Exit Sub
                        Else
                            Dim istrCardcode As String = grvwldturnoverbrokerage.GetRowCellValue(i, "CARDCODE")
                            Dim istrSecode As String = grvwldturnoverbrokerage.GetRowCellValue(i, "SECODE")
                            Dim agDTChk As Boolean : Dim isdtFromDate As Date = grvwldturnoverbrokerage.GetRowCellValue(i, "TODATE")
                            ' CheckOverLayDate is called first with the entered TODATE. If it
                            ' returns True, TODATE is reset to "Empty" and nothing else happens.
                            ' Otherwise it is called again with "Empty" as the date, and True
                            ' again stops the handler.
                            agDTChk = CheckOverLayDate(istrCardcode, istrSecode, grvwldturnoverbrokerage, i, isdtFromDate, grvwldturnoverbrokerage.GetRowCellValue(i, "BROKSCHEMEHID"), grvwldturnoverbrokerage.GetRowCellValue(i, "CLOSEBAL"), "CLOSEBAL")
                            If agDTChk = True Then
                                grvwldturnoverbrokerage.SetRowCellValue(i, "TODATE", "Empty")
                                Exit Sub
                            Else
                                agDTChk = CheckOverLayDate(istrCardcode, istrSecode, grvwldturnoverbrokerage, i, "Empty", grvwldturnoverbrokerage.GetRowCellValue(i, "BROKSCHEMEHID"), grvwldturnoverbrokerage.GetRowCellValue(i, "CLOSEBAL"), "CLOSEBAL")
                                If agDTChk = True Then Exit Sub
                            End If
                            ' The formatted date is compared as text with the word "Empty". Under
                            ' text comparison a date string that starts with a digit sorts before
                            ' letters, so a real date passes and a follow-on row is appended.
                            If Format(grvwldturnoverbrokerage.GetRowCellValue(i, "TODATE"), gstrDateFormat).ToString < "Empty" Then
                                strClosebal = grvwldturnoverbrokerage.GetRowCellValue(i, "CLOSEBAL").ToString()
                                ' AddNewRow moves focus to the new row, so the original handle is
                                ' saved here and restored after UpdateCurrentRow commits the row.
                                ' The committed row is then the last one, at RowCount - 1.
                                nListLen = grvwldturnoverbrokerage.FocusedRowHandle
                                grvwldturnoverbrokerage.AddNewRow()
                                Dim blnchk As Boolean = grvwldturnoverbrokerage.UpdateCurrentRow()
                                iSelect = grvwldturnoverbrokerage.RowCount() - 1
                                grvwldturnoverbrokerage.FocusedRowHandle = nListLen
                                ' The appended row copies the card, SE code, balance, start date,
                                ' rate and both scheme ids from row i. It leaves TODATE as "Empty"
                                ' so the new period is open-ended, and it stamps the login name as
                                ' ADUSER.
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "CARDCODE", grvwldturnoverbrokerage.GetRowCellValue(i, "CARDCODE"))
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "SECODE", grvwldturnoverbrokerage.GetRowCellValue(i, "SECODE"))
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "CLOSEBAL", strClosebal)
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "TODATE", "Empty")
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "STARTDATE", grvwldturnoverbrokerage.GetRowCellValue(i, "STARTDATE"))
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "RATE", grvwldturnoverbrokerage.GetRowCellValue(i, "RATE"))
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "BROKSCHEMEHID", grvwldturnoverbrokerage.GetRowCellValue(i, "BROKSCHEMEHID"))
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "BROKSCHEMEMID", grvwldturnoverbrokerage.GetRowCellValue(i, "BROKSCHEMEMID"))
                                grvwldturnoverbrokerage.SetRowCellValue(iSelect, "ADUSER", gstrLoginName)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure in the chain, including a null cell read through ToString, is reported
            ' here without an owner form.
            ex.DisplayException(Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Despite the name, True makes all four brokerage grids editable and False locks them.
    ''' </summary>
    Private Sub ConvertGridviewAsReadonly(ByVal bStats As Boolean)
        grvwldjobbingbrokerage.OptionsBehavior.Editable = bStats
        grvwlddeliverybrokerage.OptionsBehavior.Editable = bStats
        grvwldturnoverbrokerage.OptionsBehavior.Editable = bStats
        grvwextrabrokerage.OptionsBehavior.Editable = bStats
    End Sub

    ''' <summary>
    ''' The sender is late-bound and must expose Properties like a lookup editor. Setup happens only
    ''' while DataSource is Nothing, so repeated calls reuse the first loaded list.
    ''' </summary>
    Private Sub FillBrokerageSchemeLookUp(sender As Object, e As EventArgs)
        Dim strSQL As String = "" : Dim strErr As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strSQL = obj.getBrokerageschemeMaster(gstrCompCode, 12, "", "", "", "", gstrDBType)
                    .Properties.DataSource = DBAccess.GetDataTable(strSQL, gstrDBServer, gstrDBName, garrConnString(0), strErr, gstrDBType).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The dropdown never opens on its own, so the editor works as an autocomplete
                    ' text box, and Space is the close-up key.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 8, ""))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 8, ""))
                    .Properties.DisplayMember = ""
                    .Properties.ValueMember = ""
                    .Properties.Columns("").Visible = False
                End If
            End With
        Catch ex As Exception
            ex.DisplayException(Nothing)
        End Try
    End Sub

    Private Sub ctxtACOPcharges_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtACOPcharges.KeyPress
        Try
            Dim ValidationRule As New clsValidate.CustomValidationRule
            ' The rule is checked for a double value. The sender's parent name is passed along
            ' with the typed character.
            Dim bStatus As Boolean = ValidationRule.Validate(Me, e.KeyChar, sender.Parent.Name, ColumnDataType.ColDTDouble, False)
            If Not bStatus Then
                ' Setting KeyChar to the null character cancels the keystroke, so characters that
                ' fail validation never reach the box.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ex.DisplayException(Me)
        End Try
    End Sub
End Class

#Region "Menu integration"

Partial Public Class frmBrokschemeMaster

    ''' <summary>The Menu Item Detailsfor which this window form has to be associated</summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Reading through My.Forms gives the main form's default instance and creates it if it
            ' does not exist yet.
            Return My.Forms.frmFmain.mnuBrokSchemeMaster
        End Get
    End Property
End Class

#End Region
