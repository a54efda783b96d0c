' Sets up the institutional client grid's captions, widths, alignment and combo-box editors, and
' limits editing based on the focused row's "branchTypename" value. It also makes two pairs of
' brokerage text boxes switch each other off. Every event handler returns at once while Fs_User is
' empty, so that field must be set before any of these rules take effect. Three grid events share
' the "CR POA" test: focus change and cell click set Editable for the whole view, while row click
' locks only columns 2 to 7. Option Compare Text makes every string test here case-insensitive, so
' "cr poa" also matches.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Editor used by most columns below, including the named ones, so it must be assigned before
    ''' FormatInstitutionalGrid runs or those columns get Nothing as their editor.
    ''' </summary>
    Private cIcboYES_NO As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' Only column 8 uses this editor.
    ''' </summary>
    Private cIcboTrueFalse As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' Attached only to Column21, and to no other column here.
    ''' </summary>
    Friend cIcboCBO As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend cIcboIcboStaff As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' Acts as a gate for every handler in this file: "" or Nothing (which VB compares equal to "")
    ''' makes each handler exit before touching the grid or text boxes.
    ''' </summary>
    Private Fs_User As String

    ''' <summary>
    ''' Columns 0 to 16 are addressed by position and the rest by field name, so the bound source's
    ''' column order must match these indexes and the named columns must exist in the view; a
    ''' shorter column list throws here, and there is no Try block.
    ''' </summary>
    Private Sub FormatInstitutionalGrid()
        Dim MSG As String = ""
        Dim rs As String = ""
        Dim dt As DataTable = Nothing
        With GrvwInstitutional
            .Columns(0).Caption = "No_"
            ' Column 0 is the only column explicitly made read-only; column 1 is explicitly
            ' editable, and the rest keep whatever AllowEdit they already had.
            .Columns(0).OptionsColumn.AllowEdit = False
            .Columns(0).Width = 8
            .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near

            .Columns(1).Caption = "cbo"
            .Columns(1).Width = 8
            .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(1).ColumnEdit = cIcboYES_NO
            .Columns(1).OptionsColumn.AllowEdit = True

            .Columns(2).Caption = "Emailaddress1"
            .Columns(2).Width = 8
            .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(2).ColumnEdit = cIcboYES_NO

            .Columns(3).Caption = "Emailaddress2"
            .Columns(3).Width = 8
            .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(3).ColumnEdit = cIcboYES_NO

            .Columns(4).Caption = "Emailaddress3"
            .Columns(4).Width = 8
            .Columns(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(4).ColumnEdit = cIcboYES_NO

            .Columns(5).Caption = "bankaccountnumberindia"
            .Columns(5).Width = 8
            .Columns(5).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(5).ColumnEdit = cIcboYES_NO

            .Columns(6).Caption = "cIFSCCodeIndia"
            .Columns(6).Width = 8
            .Columns(6).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(6).ColumnEdit = cIcboYES_NO

            .Columns(7).Caption = "Branchmame"
            .Columns(7).Width = 8
            .Columns(7).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(7).ColumnEdit = cIcboYES_NO

            .Columns(8).Caption = "ClientCode"
            .Columns(8).Width = 8
            .Columns(8).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(8).ColumnEdit = cIcboTrueFalse


            .Columns(9).Caption = "ECN_Pre_Patefor"
            .Columns(9).Width = 8
            .Columns(9).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(9).ColumnEdit = cIcboYES_NO


            .Columns(10).Caption = "ECN_Name"
            .Columns(10).Width = 8
            .Columns(10).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(10).ColumnEdit = cIcboYES_NO


            .Columns(11).Caption = "ECN_Email_Id"
            .Columns(11).Width = 8
            .Columns(11).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(11).ColumnEdit = cIcboYES_NO

            .Columns(12).Caption = "PanNO"
            .Columns(12).Width = 8
            .Columns(12).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(12).ColumnEdit = cIcboYES_NO


            .Columns(13).Caption = "GSTRegNo"
            .Columns(13).Width = 8
            .Columns(13).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(13).ColumnEdit = cIcboYES_NO

            .Columns(14).Caption = "Statecode"
            .Columns(14).Width = 8
            .Columns(14).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(14).ColumnEdit = cIcboYES_NO

            ' Columns 15 and 16 get no caption here, so they keep the caption they already have.
            .Columns(15).Width = 8
            .Columns(15).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns(15).ColumnEdit = cIcboYES_NO

            ' Column 16 is set wider than the 8 used for most columns; once auto width is on, this
            ' ratio decides its share of the grid.
            .Columns(16).Width = 30


            .Columns("StaffCode").Caption = "StaffCode"
            .Columns("StaffCode").Width = 8
            .Columns("StaffCode").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns("StaffCode").ColumnEdit = cIcboYES_NO


            .Columns("cliantcom").Caption = "cliantcom"
            .Columns("cliantcom").Width = 8
            .Columns("cliantcom").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns("cliantcom").ColumnEdit = cIcboYES_NO


            .Columns("Column19").Width = 8
            .Columns("Column19").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns("Column19").ColumnEdit = cIcboYES_NO


            .Columns("Column20").Width = 50
            .Columns("Column20").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns("Column20").ColumnEdit = cIcboIcboStaff


            .Columns("Column21").Width = 8
            .Columns("Column21").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns("Column21").ColumnEdit = cIcboCBO


            .Columns("Column22").Width = 8
            .Columns("Column22").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            .Columns("Column22").ColumnEdit = cIcboYES_NO


            ' With ColumnAutoWidth on, the widths above act as proportions rather than pixels, so
            ' Column20 at 50 gets about six times the space of a column set to 8.
            .OptionsView.ColumnAutoWidth = True
        End With
        dt = Nothing
    End Sub


    Private Sub GrvwInstitutional_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GrvwInstitutional.FocusedColumnChanged
        Try
            ' The test uses FocusedRowHandle rather than anything in e, so it judges whichever row
            ' has focus when the column focus moves.
            If Fs_User = "" Then Exit Sub

            ' A match switches the whole view to read-only, which overrides any per-column
            ' AllowEdit set in the row click handler. Any other value, including an empty cell,
            ' makes the view editable again.
            If GrvwInstitutional.GetRowCellValue(GrvwInstitutional.FocusedRowHandle, "branchTypename") = "CR POA" Then
                GrvwInstitutional.OptionsBehavior.Editable = False
            Else
                GrvwInstitutional.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception
            ' Any exception is passed on here and not rethrown, so Editable keeps whatever value
            ' it had before.
            Lg(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Like the focus handler, this reads the focused row rather than the clicked cell's row from
    ''' e.
    ''' </summary>
    Private Sub GrvwInstitutional_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles GrvwInstitutional.RowCellClick
        Try
            If Fs_User = "" Then
                Exit Sub
            End If
            ' This click handler tests "CR POA", as focus change and row click do.
            ' Each event overwrites Editable, so whichever handler ran last decides whether the
            ' grid can be edited.
            If GrvwInstitutional.GetRowCellValue(GrvwInstitutional.FocusedRowHandle, "branchTypename") = "CR POA" Then
                GrvwInstitutional.OptionsBehavior.Editable = False

            Else
                GrvwInstitutional.OptionsBehavior.Editable = True

            End If
        Catch ex As Exception
            Lg(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other two grid handlers, this one locks only columns 2 to 7 and leaves the
    ''' view-level Editable flag alone. The column flags it sets stay in place until the next row
    ''' click, and they only matter while the view itself is editable.
    ''' </summary>
    Private Sub GrvwInstitutional_RowClick(sender As Object, e As RowClickEventArgs) Handles GrvwInstitutional.RowClick
        Try
            If Fs_User = "" Then
                Exit Sub
            End If
            If GrvwInstitutional.GetRowCellValue(GrvwInstitutional.FocusedRowHandle, "branchTypename") = "CR POA" Then
                ' Columns 0, 1 and 8 onward are not changed here, so on a "CR POA" row they keep
                ' their earlier edit settings.
                GrvwInstitutional.Columns(2).OptionsColumn.AllowEdit = False
                GrvwInstitutional.Columns(3).OptionsColumn.AllowEdit = False
                GrvwInstitutional.Columns(4).OptionsColumn.AllowEdit = False
                GrvwInstitutional.Columns(5).OptionsColumn.AllowEdit = False
                GrvwInstitutional.Columns(6).OptionsColumn.AllowEdit = False
                GrvwInstitutional.Columns(7).OptionsColumn.AllowEdit = False
            Else
                GrvwInstitutional.Columns(2).OptionsColumn.AllowEdit = True
                GrvwInstitutional.Columns(3).OptionsColumn.AllowEdit = True
                GrvwInstitutional.Columns(4).OptionsColumn.AllowEdit = True
                GrvwInstitutional.Columns(5).OptionsColumn.AllowEdit = True
                GrvwInstitutional.Columns(6).OptionsColumn.AllowEdit = True
                GrvwInstitutional.Columns(7).OptionsColumn.AllowEdit = True
            End If
        Catch ex As Exception
            Lg(ex, Nothing)
        End Try
    End Sub


#Region "--Save Time Validate Code --"

    ''' <summary>
    ''' One handler serves both the one-side and the delivery box. It never sets e.Cancel, so
    ''' validation never keeps focus in the box.
    ''' </summary>
    Private Sub ctxtdeliverybrokerage_Validating(sender As Object, e As CancelEventArgs) Handles ctxtonesidebrokerage.Validating, ctxtdeliverybrokerage.Validating
        Try
            If Fs_User = "" Then
                Exit Sub
            End If
            ' Nothing happens while the delivery box is empty, even if the one-side box holds "0".
            ' The turnover pair then keeps its current Enabled state.
            If ctxtdeliverybrokerage.Text <> "" Then
                ' Only the exact text "0" counts as zero. For example, one-side "0" with delivery
                ' "2.5" disables both turnover boxes, while "0.00" leaves them enabled.
                If ctxtonesidebrokerage.Text = "0" Or ctxtdeliverybrokerage.Text = "0" Then
                    ctxtturnoverbrokerage.Enabled = False
                    ctxtfoturnoverbrokerage.Enabled = False
                Else
                    ctxtturnoverbrokerage.Enabled = True
                    ctxtfoturnoverbrokerage.Enabled = True
                End If
            End If
        Catch ex As Exception
            Lg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the handler above, with the pairs swapped: turnover "0" with F&amp;O turnover "1"
    ''' disables the one-side and delivery boxes.
    ''' </summary>
    Private Sub ctxtfoturnoverbrokerage_Validating(sender As Object, e As CancelEventArgs) Handles ctxtturnoverbrokerage.Validating, ctxtfoturnoverbrokerage.Validating
        Try
            If Fs_User = "" Then
                Exit Sub
            End If
            ' The gate here is the F&O turnover box, not the box that just lost focus. A "0" typed
            ' only into the turnover box therefore changes nothing while the F&O box is empty.
            If ctxtfoturnoverbrokerage.Text <> "" Then
                If ctxtfoturnoverbrokerage.Text = "0" Or ctxtturnoverbrokerage.Text = "0" Then
                    ctxtonesidebrokerage.Enabled = False
                    ctxtdeliverybrokerage.Enabled = False
                Else
                    ' A disabled pair cannot take focus, so its own handler cannot run. It comes
                    ' back only when the other pair is validated with non-zero values.
                    ctxtonesidebrokerage.Enabled = True
                    ctxtdeliverybrokerage.Enabled = True
                End If
            End If
        Catch ex As Exception
            Lg(ex, Nothing)
        End Try
    End Sub

#End Region

    Private Sub leldfirmname_EditValueChanged(sender As Object, e As EventArgs) Handles leldfirmname.EditValueChanged
    End Sub

    Private Delegate Sub UiCallback1()
    Private Delegate Sub UiCallback2()
    Private Delegate Sub UiCallback3()
    Private Delegate Sub UiCallback4()
    Private Delegate Sub UiCallback5()

End Class
