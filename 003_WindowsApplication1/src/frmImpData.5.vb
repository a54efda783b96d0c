' Builds and configures the read-only grid that lists import results for the import type currently
' chosen on the form. The string in strImportType is matched against localized texts to pick a
' heading mode (1 to 4) and a lookup text, which ImportHelper.setImportgridHeading turns into a
' heading string. A.CommonModule.CreateImportGridTable then builds an empty table from that
' heading, and the grid shows it through its default view with fixed captions. Option Compare Text
' makes every string match here case-insensitive, so import types differing only in letter case
' choose the same branch. The shared connection in A.CommonModule.gConnection is closed before the
' method returns, whether or not it fails.
Option Compare Text
Imports TORVEDOR.FunctionClass
Imports System.Data
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports CCMService
Imports System.Net.Http

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads strImportType, so that field must be set before this is called. It rebinds grConImpExp
    ''' on every call, replacing any earlier data source with an empty table built from the heading.
    ''' </summary>
    Private Sub LoadImportGrid()
        Dim ErrMSG As String = ""
        Dim GridHeading As String = ""
        Dim EmpTab As New DataTable
        Dim ImportGridData As New LDconnection
        Try
            ' Cases are tried from top to bottom and the first match wins. If two texts from
            ' A.StringStore resolved to the same string, only the earlier case would ever run.
            Select Case strImportType
                Case A.StringStore.GetText(5071164)
                    ' Mode 1 branches pass a lookup text that differs from the import type text,
                    ' so each type here is mapped to its own heading key.
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072675), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071195)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072684), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071226)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072693), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071069)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072702), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072711)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072744), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071129)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072753), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071257)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072762), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071408)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(1569546), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071451)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072771), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072780)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072817), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072598)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(1880254), A.CommonModule.gSessionInfo)
                ' Both listed import types share one heading key, so they get identical grids.
                Case A.StringStore.GetText(5072826), A.StringStore.GetText(5072871)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072918), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(1585863)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(61283), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072556)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072927), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071632)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072936), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5070983)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072945), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071517)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072954), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072573)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072963), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071564)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072972), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071655)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072981), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071092)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072990), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071706)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5072999), A.CommonModule.gSessionInfo)
                ' Four import types are grouped onto a single heading key, the same text later
                ' used as the caption of column 5.
                Case A.StringStore.GetText(5071757), A.StringStore.GetText(5071484), A.StringStore.GetText(5071800), A.StringStore.GetText(5071837)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(1181148), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071874), A.StringStore.GetText(5073008)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 1, A.StringStore.GetText(5073055), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071911)
                    ' Mode 2 branches mostly pass the import type text itself as the lookup key,
                    ' rather than a separate heading key.
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5071911), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071956), A.StringStore.GetText(5072003)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5071956), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5070794)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5070794), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072048)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072048), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072201)
                    ' A mode 2 exception: this type borrows the key of the type in the case above
                    ' it. For example, an import type equal to GetText(5072201) gets the same
                    ' heading as GetText(5072048) and, being in the list at the column check
                    ' below, also has column 0 hidden.
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072048), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072091)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072091), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072242)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072242), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072140)
                    ' This branch and the one for GetText(5071006) send a lookup key that differs
                    ' from the type text. Neither type is in the list that hides column 0, so
                    ' their grids keep that column visible.
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5073064), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072384)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072384), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(2825746)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(2825746), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5071006)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5073115), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072316)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072316), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072419)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072419), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072339)
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 2, A.StringStore.GetText(5072339), A.CommonModule.gSessionInfo)
                Case A.StringStore.GetText(5072293)
                    ' Mode 3 is used by this one type only and needs no lookup text, so an empty
                    ' string is passed.
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 3, "", A.CommonModule.gSessionInfo)
                Case Else
                    ' Any import type not matched above, including an empty strImportType, falls
                    ' through to mode 4 with an empty lookup text.
                    GridHeading = ImportHelper.setImportgridHeading(A.CommonModule.gConnection, 4, "", A.CommonModule.gSessionInfo)
            End Select
            EmpTab = New DataTable
            ' The table's columns come from the heading string, so the grid's column count depends
            ' on the branch taken above.
            EmpTab = A.CommonModule.CreateImportGridTable(GridHeading, A.CommonModule.gSessionInfo)
            ' The grid is bound to the table's default view, so the grid keeps its data through
            ' the view after the local variable is released.
            grConImpExp.DataSource = EmpTab.DefaultView
            'Column Setting in the Grid
            With grVwImpExp
                ' The grid only displays results and cannot be edited or grouped by the user.
                .OptionsBehavior.Editable = False
                .OptionsView.ShowGroupPanel = False
                ' Captions are applied by column position, not by name. The table must therefore
                ' have at least eight columns; with fewer, indexing throws and control passes to
                ' the Catch, which leaves the grid bound but only partly captioned.
                .Columns(0).Caption = A.StringStore.GetText(1882121)
                .Columns(1).Caption = A.StringStore.GetText(1871095)
                .Columns(2).Caption = A.StringStore.GetText(5073168)
                .Columns(3).Caption = A.StringStore.GetText(5073197)
                .Columns(4).Caption = A.StringStore.GetText(1142382)
                .Columns(5).Caption = A.StringStore.GetText(1181148)
                .Columns(6).Caption = A.StringStore.GetText(65495)
                ' Column 7 is always hidden, whatever the import type.
                .Columns(7).Visible = False
                ' For this mode 1 type, column 0 is hidden, the one mode 1 case that does so.
                If strImportType = A.StringStore.GetText(5072556) Then .Columns(0).Visible = False
                ' All mode 2 types except GetText(5072140) and GetText(5071006) hide column 0, and
                ' so does the mode 3 type. Because Or is not short-circuiting, every text in this
                ' list is fetched on each call, even once a match is found.
                If strImportType = A.StringStore.GetText(5071911) _
                    Or strImportType = A.StringStore.GetText(5071956) _
                    Or strImportType = A.StringStore.GetText(5072003) _
                    Or strImportType = A.StringStore.GetText(5070794) _
                    Or strImportType = A.StringStore.GetText(5072048) _
                    Or strImportType = A.StringStore.GetText(5072201) _
                    Or strImportType = A.StringStore.GetText(5072091) _
                    Or strImportType = A.StringStore.GetText(5072242) _
                    Or strImportType = A.StringStore.GetText(5072384) _
                    Or strImportType = A.StringStore.GetText(2825746) _
                    Or strImportType = A.StringStore.GetText(5072316) _
                    Or strImportType = A.StringStore.GetText(5072419) _
                    Or strImportType = A.StringStore.GetText(5072339) _
                    Or strImportType = A.StringStore.GetText(5072293) Then

                    .Columns(0).Visible = False
                End If
            End With
            ' The table is disposed only after it is bound. The grid still refers to its default
            ' view, which is what it displays.
            EmpTab.Dispose()
            ' The shared connection is closed here, or in the Catch if a step above failed.
            A.CommonModule.gConnection.gcConn.Close()
        Catch ex As Exception
            ' The error is reported with this form as owner and is not rethrown, so the caller
            ' resumes normally with whatever grid state was reached before the failure.
            A.CommonModule.HandleError(ex, Me)
            A.CommonModule.gConnection.gcConn.Close()
        End Try

    End Sub

End Class
