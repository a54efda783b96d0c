' Handles sizing, closing, navigation, key handling and row validation for a charges maintenance
' form, with strMode deciding which behaviour applies. Navigator clicks move a position over
' dtChargeDtl, reload that charge through RetrieveChargeDtlAlternate, then call ResetForm and
' record an audit entry. While a mode is set, validating a charges row whose end date falls before
' DEFAULT_DATERANGE_TO inserts a follow-on row into dtChargeTable, so date ranges run on from each
' other. Option Compare Text makes the string tests on strMode and on navigator button names
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports OracleConnectionClass
Imports System.Drawing.Printing
Partial Public Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Field"
    ''' <summary>
    ''' dtChargeTable backs the charges grid and receives inserted follow-on rows; dtChargeDtl is
    ''' the list the navigator walks, with the charge code and an integer key in column 1.
    ''' </summary>
    Dim dtChargeTable, dtChargeDtl As DataTable
    ''' <summary>
    ''' An empty mode turns off row validation; str_New and str_Modify mean editing, which changes
    ''' what Escape, F1, P and N do.
    ''' </summary>
    Dim strMode As String
#End Region

#Region "Controls"
#End Region

#Region "Events"
    Private Event CustomEvent1 As CustomEvent1EventHandler
    Private Event CustomEvent2 As CustomEvent2EventHandler
    Private Event CustomEvent3 As CustomEvent3EventHandler
    Private Event CustomEvent4 As CustomEvent4EventHandler
#End Region

#Region "Event"

#Region " Text Box Get Focus Show ToolTip "

    ''' <summary>
    ''' Mirrors the focused text box's tooltip in the status bar as a hint.
    ''' </summary>
    Private Sub ctxtMainCode_GotFocus(sender As Object, e As EventArgs)
        stBarMessage.Caption = ctxtMainCode.ToolTip
    End Sub

    Private Sub ctxtDesc_GotFocus(sender As Object, e As EventArgs)
        stBarMessage.Caption = ctxtDesc.ToolTip
    End Sub


#End Region

    Private Sub FrmNSDLCharges_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the menu form's logo and motto controls are sent to the back of
            ' their z-order.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            CallException(ex, Me)
        End Try
    End Sub

    Private Sub FrmNSDLCharges_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ReleaseMemory()
    End Sub

#End Region

#Region " Charge Grid Validation "

    Private Sub grvwCharges_ValidateRow(sender As Object, e As ValidateRowEventArgs)
        Dim RowHandle As Integer
        Try
            ' With no mode set, rows are not validated, so browsing never inserts rows.
            If strMode = "" Then
                Exit Sub
            End If
            RowHandle = e.RowHandle
            If RowHandle >= 0 Then
                ' An empty end date formats to an empty string; the user is told and focus returns
                ' to the grid, with no follow-on row added.
                If Format(grvwCharges.GetRowCellValue(e.RowHandle, COL_DATERANGE_TO), "ddMMyyyy").ToString = "" Then
                    XtraMessageBox.Show(MsgBoxConst.MSG_ClsdtFrom, MsgBoxConst.MsgAndModuleTitle & Me.Text)
                    grvwCharges.Focus()
                    Exit Sub
                ElseIf grvwCharges.GetRowCellValue(e.RowHandle, COL_DATERANGE_TO) < DEFAULT_DATERANGE_TO Then
                    Dim dtDateTo As Date = grvwCharges.GetRowCellValue(e.RowHandle, COL_DATERANGE_TO)
                    dtDateTo = dtDateTo.AddDays(1)
                    ' The new row copies the charge code and charge type code into columns 0 and 1
                    ' and goes directly after the validated row.
                    Dim dtrDefault As DataRow = dtChargeTable.NewRow
                    dtrDefault(0) = grvwCharges.GetRowCellValue(e.RowHandle, COL_CHARGE_CODE_)
                    dtrDefault(1) = grvwCharges.GetRowCellValue(e.RowHandle, COL_CHARGE_TYPE_CODE)
                    dtChargeTable.Rows.InsertAt(dtrDefault, e.RowHandle + 1)
                    ' Rebinding shows the inserted row; the writes below use e.RowHandle + 1,
                    ' which relies on the view order matching the table order.
                    gcCharges.DataSource = dtChargeTable.DefaultView
                    With grvwCharges
                        .UpdateCurrentRow()
                        .SetRowCellValue(e.RowHandle + 1, COL_CHARGES_VALUE, 0)
                        .SetRowCellValue(e.RowHandle + 1, COL_CHARGES_PER_VALUE, 0)
                        .SetRowCellValue(e.RowHandle + 1, COL_FIXED_CHARGES_VALUE, 0)
                        .SetRowCellValue(e.RowHandle + 1, COL_MIN_1_CHARGE_VALUE, 0)
                        .SetRowCellValue(e.RowHandle + 1, COL_MIN_1_EFFECTIVE_PER_VALUE, 0)
                        ' Only the effective fixed minimum starts at DEFAULT_CHARGE_VALUE_; every
                        ' other amount starts at zero.
                        .SetRowCellValue(e.RowHandle + 1, COL_MIN_1_EFFECTIVE_FIXED_VALUE, DEFAULT_CHARGE_VALUE_)
                        .SetRowCellValue(e.RowHandle + 1, COL_MIN_2_CHARGE_VALUE, 0)
                        .SetRowCellValue(e.RowHandle + 1, COL_MIN_2_EFFECTIVE_PER_VALUE, 0)
                        .SetRowCellValue(e.RowHandle + 1, COL_DATERANGE_FROM, dtDateTo)
                        .SetRowCellValue(e.RowHandle + 1, COL_DATERANGE_TO, DEFAULT_DATERANGE_TO_)
                    End With
                End If
            End If
        Catch ex As Exception
            CallException(ex, Me)
        End Try
    End Sub

#End Region

#Region " Navigator "

    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs)
        Try
            Dim curRow As Integer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First" : curRow = 0
                Case "NextPage", "Next" : curRow += 1
                Case "PrevPage", "Prev" : curRow -= 1
                ' First and Last jump to the ends; Next, NextPage, Prev and PrevPage all move by
                ' one row.
                Case "Last" : curRow = dtChargeDtl.Rows.Count - 1
            End Select
            ' ---- Validation | Retrieve open -------------------------------------------------------------------------------------------------- 
            If curRow >= 0 And curRow <= dtChargeDtl.Rows.Count - 1 Then
                RetrieveChargeDtlAlternate(dtChargeDtl.Rows(curRow)(COL_CHARGE_CODE).ToString, CInt(dtChargeDtl.Rows(curRow).Item(1).ToString))
            End If
            ' Runs even when the new position was out of range and nothing was reloaded.
            ResetForm()
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnunsdlcharges)
        Catch ex As Exception
            CallException(ex, Me)
        End Try
    End Sub

#End Region

#Region " Key Down "

    Private Sub FrmNSDLCharges_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks for confirmation before Cancel discards the edit, and F1 opens help,
            ' only while editing.
            If strMode = str_Modify Or strMode = str_New Then
                If e.KeyCode = Keys.Escape Then
                    Dim Result As DialogResult = ShowMessageBox(MsgBoxConst.MsgFrmClose, Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
                    If Result = System.Windows.Forms.DialogResult.Yes Then
                        Cancel()
                    End If
                ElseIf e.KeyCode = Keys.F1 Then
                    Help.ShowHelp(Me, Application.StartupPath & HelpFileName, HelpNavigator.TopicId, HID_NSDLBrokerage)
                End If
            End If
            ' P and N step the navigator only outside editing, so those keys do not change the
            ' record during an edit.
            If strMode <> str_Modify And strMode <> str_New Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CallException(ex, Me)
        End Try
    End Sub

#End Region


End Class
