' Formats the brokerage-related grid views on the client master form. One routine takes a key
' string, picks one of six grid views, and sets each column's caption, width, alignment, in-cell
' editor, edit permission and visibility. Columns are addressed mostly by position, so the view
' must already hold its bound columns, in the expected order, before the call. Option Compare Text
' makes the Select Case key match without regard to case. Any failure while formatting goes to the
' shared error handler with the form as owner, so it never reaches the caller.
Option Compare Text

Imports System.Net.Security
Imports System.Text.Json
Imports System.Xml.Serialization
Imports CCMService.Common
Imports CCMService.Entity
Imports Chilkat
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports TORVEDOR

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' pstring selects the grid. Because of Option Compare Text, "ldsegmentinfogrid" matches the
    ''' "LDSEGMENTINFOGRID" case just as the upper-case form does. A key that matches no case falls
    ''' through the Select with no change and no error.
    ''' </summary>
    Friend Sub FormatGridBrokerage(pstring As String)
        Dim tbrkguid As String = ""
        Dim tbrkctype As String = ""
        Dim dtrow As DataTable = Nothing

        ' Each setting below touches a column that must already be in the view. If a position or
        ' field name is missing, the exception ends the current case at that point, leaving
        ' earlier columns formatted and later ones untouched, and control passes to the catch.
        Try
            Select Case pstring
                Case "BrokerageExchangeSettings(gridview)"
                    ' Exchange settings grid: columns 1 through 15 are flag columns shown as check
                    ' boxes, column 0 is read-only, and named rate and option columns follow the
                    ' positional ones.
                    With Grvwldexchsettings
                        ' The leading column is locked and has no caption, so it can only be
                        ' viewed from the grid.
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(0).Width = 8
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        ' Columns 1 to 7 share the same check-box editor instance, so a change to
                        ' that editor's settings alters all of them together.
                        .Columns.Item(1).Caption = "IsCheckBoxBrokerage"
                        .Columns.Item(1).Width = 8
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(1).ColumnEdit = Repositorychkbox

                        .Columns.Item(2).Caption = "Is2LotBaseBrokerage"
                        .Columns.Item(2).Width = 8
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).ColumnEdit = Repositorychkbox

                        .Columns.Item(3).Caption = "Is3LotBaseBrokerage"
                        .Columns.Item(3).Width = 8
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(3).ColumnEdit = Repositorychkbox

                        .Columns.Item(4).Caption = "Is4LotBaseBrokerage"
                        .Columns.Item(4).Width = 8
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(4).ColumnEdit = Repositorychkbox

                        .Columns.Item(5).Caption = "Is5LotBaseBrokerage"
                        .Columns.Item(5).Width = 8
                        .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(5).ColumnEdit = Repositorychkbox

                        .Columns.Item(6).Caption = "Is6LotBaseBrokerage"
                        .Columns.Item(6).Width = 8
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(6).ColumnEdit = Repositorychkbox

                        .Columns.Item(7).Caption = "Is7LotBaseBrokerage"
                        .Columns.Item(7).Width = 8
                        .Columns.Item(7).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(7).ColumnEdit = Repositorychkbox

                        ' Column 8 alone gets Repositorychkboxcol rather than Repositorychkbox, so
                        ' any behaviour configured on that editor applies only to this column.
                        .Columns.Item(8).Caption = "IsOptionBrokerage"
                        .Columns.Item(8).Width = 8
                        .Columns.Item(8).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(8).ColumnEdit = Repositorychkboxcol

                        .Columns.Item(9).Caption = "ISOptionFlatBrokerage"
                        .Columns.Item(9).Width = 8
                        .Columns.Item(9).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(9).ColumnEdit = Repositorychkbox

                        .Columns.Item(10).Caption = "IsCashBrokerage"
                        .Columns.Item(10).Width = 8
                        .Columns.Item(10).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(10).ColumnEdit = Repositorychkbox

                        .Columns.Item(11).Caption = "IsLongTermDeliveryBrokerage"
                        .Columns.Item(11).Width = 8
                        .Columns.Item(11).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(11).ColumnEdit = Repositorychkbox

                        .Columns.Item(12).Caption = "IsBullionBrokerage"
                        .Columns.Item(12).Width = 8
                        .Columns.Item(12).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(12).ColumnEdit = Repositorychkbox

                        .Columns.Item(13).Caption = "IsNewsBrokBrokerage"
                        .Columns.Item(13).Width = 8
                        .Columns.Item(13).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(13).ColumnEdit = Repositorychkbox

                        .Columns.Item(14).Caption = "IsMFBrokerage"
                        .Columns.Item(14).Width = 8
                        .Columns.Item(14).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(14).ColumnEdit = Repositorychkbox

                        ' Column 15 keeps whatever caption the view already gives it; only its
                        ' width, alignment and check-box editor are set here.
                        .Columns.Item(15).Width = 8
                        .Columns.Item(15).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(15).ColumnEdit = Repositorychkbox

                        ' Column 16 only gets a larger width (30) and keeps the view's default
                        ' editor and caption.
                        .Columns.Item(16).Width = 30

                        ' Named columns are set after the positional ones, so if any of these
                        ' field names sits at position 0 to 16, the values set here replace those
                        ' set earlier for that position.
                        .Columns.Item("isdefault").Caption = "defaultbroktag"
                        .Columns.Item("isdefault").Width = 8
                        .Columns.Item("isdefault").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item("isdefault").ColumnEdit = Repositorychkbox

                        .Columns.Item("OutputGSTInSummary").Caption = "OutputGSTInSummaryVar"
                        .Columns.Item("OutputGSTInSummary").Width = 8
                        .Columns.Item("OutputGSTInSummary").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item("OutputGSTInSummary").ColumnEdit = Repositorychkbox

                        .Columns.Item("CalcLocMaxSqOffBrok").Width = 8
                        .Columns.Item("CalcLocMaxSqOffBrok").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item("CalcLocMaxSqOffBrok").ColumnEdit = Repositorychkbox

                        ' BrokRate uses a text editor and has the largest width in this grid, 50
                        ' against 8 for most columns, so it receives the widest share once auto
                        ' width sizes the view.
                        .Columns.Item("BrokRate").Width = 50
                        .Columns.Item("BrokRate").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item("BrokRate").ColumnEdit = RepositoryTextEdit

                        ' MinRate gets its own text editor (RepositoryTextEdit2), separate from
                        ' BrokRate's, while MinBrokRate below is edited with the shared check box.
                        .Columns.Item("MinRate").Width = 8
                        .Columns.Item("MinRate").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item("MinRate").ColumnEdit = RepositoryTextEdit2

                        .Columns.Item("MinBrokRate").Width = 8
                        .Columns.Item("MinBrokRate").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item("MinBrokRate").ColumnEdit = Repositorychkbox

                        ' With auto width on, the widths above act as relative sizes stretched to
                        ' fill the view rather than fixed pixel widths.
                        .OptionsView.ColumnAutoWidth = True
                    End With
                ' The extra, jobbing and turnover grids share one layout: two locked leading
                ' columns, an editable column 2, an editable Rate column, a locked Remark, and two
                ' hidden identifier columns.
                Case "extrabrokeragegrid"
                    With grvwextrabrokerage
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).Width = 50
                        ' Columns 0 and 1 are locked. In this grid, columns 2 and 3 stay editable
                        ' with the view's default editors, since no ColumnEdit is assigned to
                        ' them.
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 100
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 75
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(3).Caption = "Rate"
                        .Columns.Item(3).Width = 75
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(4).Caption = "Remark"
                        .Columns.Item(4).Width = 125
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' Remark is display-only in all three of these grids.
                        .Columns.Item(4).OptionsColumn.AllowEdit = False

                        ' Guid and EntityGroupGuid stay in the view but are hidden from the user.
                        .Columns.Item(5).Caption = "Guid"
                        .Columns.Item(5).Visible = False

                        .Columns.Item(6).Caption = "EntityGroupGuid"
                        .Columns.Item(6).Visible = False

                        ' Auto width is off, so these are pixel widths. The visible columns total
                        ' 50+100+75+75+125 = 425, and a wider view leaves spare space instead of
                        ' stretching them.
                        .OptionsView.ColumnAutoWidth = False
                    End With
                ' Jobbing grid: same shape as the extra grid, but column 1 is 110 wide and column
                ' 2 is 80 wide, giving a visible total of 50+110+80+75+125 = 440.
                Case "Ldjobbingbrokeragegrid"
                    With grvwldjobbingbrokerage
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).Width = 50
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 110
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 80
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' RepositorychkLdjobbuyer is used only by this grid here, so its settings
                        ' do not affect the turnover grid's column 2.
                        .Columns.Item(2).ColumnEdit = RepositorychkLdjobbuyer

                        .Columns.Item(3).Caption = "Rate"
                        .Columns.Item(3).Width = 75
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(4).Caption = "Remark"
                        .Columns.Item(4).Width = 125
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(4).OptionsColumn.AllowEdit = False

                        .Columns.Item(5).Caption = "Guid"
                        .Columns.Item(5).Visible = False
                        .Columns.Item(6).Caption = "EntityGroupGuid"
                        .Columns.Item(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
                ' Turnover grid mirrors the extra grid's widths (visible total 425), but column 2
                ' is edited through RepositorychkTurnoverbuyer.
                Case "Ldturnoverbrokeragegrid"
                    With grvwldturnoverbrokerage
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).Width = 50
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 100
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 75
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).ColumnEdit = RepositorychkTurnoverbuyer

                        .Columns.Item(3).Caption = "Rate"
                        .Columns.Item(3).Width = 75
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(4).Caption = "Remark"
                        .Columns.Item(4).Width = 125
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(4).OptionsColumn.AllowEdit = False

                        .Columns.Item(5).Caption = "Guid"
                        .Columns.Item(5).Visible = False
                        .Columns.Item(6).Caption = "EntityGroupGuid"
                        .Columns.Item(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
                ' Segment grid: ten positional columns, with the first two locked.
                Case "LDSEGMENTINFOGRID"
                    With grvwldsegmentinformation
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).Width = 10
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 10
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 8
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' Columns 2 through 9 carry no edit restriction; only column 2 gets a
                        ' check-box editor.
                        .Columns.Item(2).ColumnEdit = Repositorychkbox

                        .Columns.Item(3).Caption = ""
                        .Columns.Item(3).Width = 10
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(4).Caption = ""
                        .Columns.Item(4).Width = 10
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        ' Column 5 is the only column here given a caption (SEGGUID). Unlike the
                        ' Guid columns in the other grids, it stays visible.
                        .Columns.Item(5).Caption = "SEGGUID"
                        .Columns.Item(5).Width = 10
                        .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(6).Caption = ""
                        .Columns.Item(6).Width = 8
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(7).Caption = ""
                        .Columns.Item(7).Width = 8
                        .Columns.Item(7).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' Column 7 is the single hidden column in this grid; its width and
                        ' alignment still apply if it is shown again.
                        .Columns.Item(7).Visible = False

                        .Columns.Item(8).Caption = ""
                        .Columns.Item(8).Width = 10
                        .Columns.Item(8).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(9).Caption = ""
                        .Columns.Item(9).Width = 10
                        .Columns.Item(9).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        ' BestFitColumns resizes columns to their content after the widths above
                        ' are assigned, so those widths hold only until this call replaces them.
                        ' With auto width then off, the fitted sizes stay as pixel widths.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False
                    End With
                ' Product grid: opens with a locked Remark column, followed by a check-box column
                ' at position 1.
                Case "LDPRODUCTINFOGRID"
                    With grvwldproductinformation
                        .Columns.Item(0).Caption = "Remark"
                        .Columns.Item(0).Width = 12
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 8
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(1).ColumnEdit = Repositorychkbox

                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 8
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(3).Caption = ""
                        ' Column 3 is hidden, and column 4 is skipped entirely, so it keeps its
                        ' bound caption, width and editor.
                        .Columns.Item(3).Visible = False

                        .Columns.Item(5).Caption = ""
                        .Columns.Item(5).Width = 8
                        .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns.Item(6).Caption = ""
                        .Columns.Item(6).Width = 8
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        ' Here the best-fit pass is followed by auto width on, so the fitted
                        ' widths are then scaled to fill the view.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                    End With
            End Select
        Catch ex As Exception
            ' Errors are reported through the shared handler rather than rethrown, so the caller
            ' carries on even when formatting stopped partway through a grid.
            ErrorHandler.HandleError(ex, Me)
        End Try
    End Sub

End Class
