' Shows a DataTable in a DevExpress grid so the user can pick one row, and returns that row's
' values to the caller. Passing a table to the constructor fills a combo with its column names,
' and picking a column regroups the grid by it. When the form is shown it restores a saved layout
' if one still fits the data, or else groups by the third column. Double-click or Enter copies the
' focused row into a Hashtable, looks up its "SP Name" in RequestTable, and closes the form on a
' match. The layout is saved to XML on every close, and the ShowDialog overloads hand the
' collected table back.
Imports DevExpress.XtraEditors

Public Class FrmAdvanceBrowse
    ''' <summary>
    ''' Stays False until Shown, so combo changes made while the form is being built do not regroup
    ''' the grid.
    ''' </summary>
    Dim IsFormLoaded As Boolean = False
    ''' <summary>
    ''' Result of the last selection, keyed by grid field name. It stays Nothing until a data row is
    ''' chosen.
    ''' </summary>
    Dim mRequestTable As Hashtable = Nothing
    Public RequestTable As Hashtable = Nothing

    Dim SelectedSPName As String = String.Empty
    ''' <summary>
    ''' One file beside the executable, shared by every instance of this form.
    ''' </summary>
    Dim LayoutPath As String = System.AppDomain.CurrentDomain.BaseDirectory + "AdvanceBrowseLayout.xml"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetUpGrid()

    End Sub
    ''' <summary>
    ''' Me.New() builds RequestTable first, and setting DataSource raises DataSourceChanged, which
    ''' fills the combo.
    ''' </summary>
    Public Sub New(dtData As DataTable, pBrowseLabel As String)
        ' This call is required by the designer.
        Me.New()
        grConAdvBrowse.DataSource = dtData
        Me.BrowseLabel = pBrowseLabel
    End Sub
    Friend Property BrowseLabel As String = String.Empty


    '#####################################################################
    '               SET UP GRID FOR DISPLAY DATA
    '#####################################################################
    Private Sub SetUpGrid()

        grVwAdvBrowse.OptionsView.AllowCellMerge = False '14-07-2021

        grVwAdvBrowse.OptionsBehavior.AllowFixedGroups = DevExpress.Utils.DefaultBoolean.True
        ' The table is built per instance and is public, so callers can read or change the entries
        ' after construction.
        RequestTable = New Hashtable
        SetRequestTable()
        SetGridColors(grVwAdvBrowse)

    End Sub

    ''' <summary>
    ''' Keys are compared with the row's "SP Name" text in SetAdvanceGridSelection, and
    ''' Hashtable.Add throws on a repeated key, so each name can appear only once.
    ''' </summary>
    Private Sub SetRequestTable()
        'Set Main 
        RequestTable.Add("Access", New clsRequestFullDetail(1, 3))
        RequestTable.Add("Call And documentation", New clsRequestFullDetail(2, 3))
        RequestTable.Add("System", New clsRequestFullDetail(3, 2))
        RequestTable.Add("Accounting", New clsRequestFullDetail(4, 2))
        RequestTable.Add("Digital Signature", New clsRequestFullDetail(5, 4))
        RequestTable.Add("TPAD(Caller)", New clsRequestFullDetail(6, 4))
        RequestTable.Add("Payment - Setup", New clsRequestFullDetail(7, 4))
        RequestTable.Add("Document Management", New clsRequestFullDetail(8, 5))
        RequestTable.Add("Standard report", New clsRequestFullDetail(9, 4))
        RequestTable.Add("Setup", New clsRequestFullDetail(10, 3))
        RequestTable.Add("Web-site Links", New clsRequestFullDetail(11, 5))
        RequestTable.Add("Warehouse", New clsRequestFullDetail(12, 1))
        RequestTable.Add("Images", New clsRequestFullDetail(13, 0))
        RequestTable.Add("CRM", New clsRequestFullDetail(14, 5))
        RequestTable.Add("HRMS", New clsRequestFullDetail(15, 0))
        RequestTable.Add("Email", New clsRequestFullDetail(16, 5))
        RequestTable.Add("Print Register", New clsRequestFullDetail(17, 4))
        RequestTable.Add("Blank Register", New clsRequestFullDetail(18, 4))
        RequestTable.Add("Directries", New clsRequestFullDetail(19, 2))
        RequestTable.Add("Create new MDI child", New clsRequestFullDetail(20, 1))
        RequestTable.Add("Client Outsource Screen", New clsRequestFullDetail(21, 4))
        RequestTable.Add("Convert JV2CSV (or Excel)", New clsRequestFullDetail(22, 5))
        RequestTable.Add("Run Script", New clsRequestFullDetail(23, 0))

        RequestTable.Add("Login", New clsRequestFullDetail(40, 0))
    End Sub

    Private Sub cboEditBrowse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEditBrowse.SelectedIndexChanged
        SetGroupBy()

    End Sub
    Private Sub FillCombo()
        Try
            cboEditBrowse.Properties.Items.Clear()
            If grConAdvBrowse.DataSource IsNot Nothing Then
                Dim dt As DataTable = Nothing
                ' A Type in Select Case matches only that exact type, so any other source leaves
                ' dt Nothing and the Columns access below throws into the Catch.
                Select Case grConAdvBrowse.DataSource.[GetType]()
                    Case GetType(DataTable)
                        dt = DirectCast(grConAdvBrowse.DataSource, DataTable)
                    Case GetType(DataView)
                        dt = TryCast(grConAdvBrowse.DataSource, DataView).Table
                End Select
                Dim columnList As String() = dt.Columns.OfType(Of DataColumn)().[Select](Function(c) c.ColumnName).ToArray()
                cboEditBrowse.Properties.Items.AddRange(columnList)
            End If
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub SetGroupBy()

        If IsFormLoaded = False Then Exit Sub
        If grConAdvBrowse.DataSource Is Nothing Then Exit Sub

        Try
            ' Batching the ungroup and regroup between BeginSort and EndSort gives one resort. The
            ' Finally makes sure EndSort runs even when the column lookup throws.
            grVwAdvBrowse.BeginSort()
            grVwAdvBrowse.ClearGrouping()

            Dim vCustomerGridColumns As List(Of DevExpress.XtraGrid.Columns.GridColumn) = (From c As DevExpress.XtraGrid.Columns.GridColumn In grVwAdvBrowse.Columns
                                                                                           Select c).ToList()
            ' Any column hidden by the user or by a restored layout is shown again before
            ' regrouping.
            vCustomerGridColumns.ForEach(Sub(c) c.Visible = True)



            Try
                grVwAdvBrowse.ClearGrouping()
                ' A missing SelectedItem makes ToString throw, and the outer Catch reports it.
                grVwAdvBrowse.Columns.Item(cboEditBrowse.SelectedItem.ToString()).VisibleIndex = 0
                grVwAdvBrowse.Columns.Item(cboEditBrowse.SelectedItem.ToString()).GroupIndex = 0
            Finally
                grVwAdvBrowse.EndSort()
                grVwAdvBrowse.ExpandAllGroups()
            End Try
            grVwAdvBrowse.BestFitColumns()
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try

    End Sub

    Private Sub grConAdvBrowse_DataSourceChanged(sender As Object, e As EventArgs) Handles grConAdvBrowse.DataSourceChanged
        FillCombo()
    End Sub

    Private Sub FrmAdvanceBrowse_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is saved on every close, including one triggered by a selection, and Shown
        ' restores it next time.
        grVwAdvBrowse.SaveLayoutToXml(LayoutPath, DevExpress.Utils.OptionsLayoutBase.FullLayout)
    End Sub

    Private Sub FrmAdvanceBrowse_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        IsFormLoaded = True

        Dim layoutRestored As Boolean = False
        If IO.File.Exists(LayoutPath) Then
            grVwAdvBrowse.RestoreLayoutFromXml(LayoutPath, DevExpress.Utils.OptionsLayoutBase.FullLayout)
            ' The restore can bring back a column set from some other table, so the result is
            ' checked against the current source. If they differ, the filter is cleared and the
            ' columns are rebuilt from the data.
            layoutRestored = LayoutMatchesSource()
            If Not layoutRestored Then
                grVwAdvBrowse.ActiveFilter.Clear()
                grVwAdvBrowse.PopulateColumns()
            End If
        End If
        If Not layoutRestored Then
            grVwAdvBrowse.ClearGrouping()
            ' Index 2 is the third column, so this path needs a source with at least three
            ' columns.
            grVwAdvBrowse.Columns.Item(2).VisibleIndex = 0
            grVwAdvBrowse.Columns.Item(2).GroupIndex = 0
        End If

        grVwAdvBrowse.ExpandAllGroups()
        grVwAdvBrowse.OptionsBehavior.CopyToClipboardWithColumnHeaders = False
    End Sub

    Private Function LayoutMatchesSource() As Boolean
        Dim dt As DataTable = TryCast(grConAdvBrowse.DataSource, DataTable)
        If dt Is Nothing AndAlso TypeOf grConAdvBrowse.DataSource Is DataView Then dt = CType(grConAdvBrowse.DataSource, DataView).Table
        ' A source that is neither a table nor a view counts as a match, so the restored layout is
        ' kept.
        If dt Is Nothing Then Return True
        ' The count check plus the name check below ensure the grid has exactly the table's
        ' columns. For example, a 5-column table against a 4-column saved layout returns False.
        If grVwAdvBrowse.Columns.Count <> dt.Columns.Count Then Return False
        For Each col As DataColumn In dt.Columns
            If grVwAdvBrowse.Columns(col.ColumnName) Is Nothing Then Return False
        Next
        Return True
    End Function



    Private Sub grVwAdvBrowse_CustomDrawGroupRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs) Handles grVwAdvBrowse.CustomDrawGroupRow
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim gi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridGroupRowInfo = TryCast(e.Info, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridGroupRowInfo)
        ' Only top-level groups are relabelled. A group on field "Module" with value "CRM" and 7
        ' child rows shows as "Module: CRM [7 Records]".
        If gi.Column.GroupIndex = 0 Then gi.GroupText = String.Format("{0}: {1} [{2} Records]", gi.Column.FieldName.ToString(), gi.GroupValueText, view.GetChildRowCount(e.RowHandle))
    End Sub

    Private Sub grVwAdvBrowse_DoubleClick(sender As Object, e As EventArgs) Handles grVwAdvBrowse.DoubleClick
        SetAdvanceGridSelection()
    End Sub
    Private Sub grConAdvBrowse_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles grConAdvBrowse.ProcessGridKey
        ' Only Enter selects; every other key is left to the grid.
        If e.KeyCode <> Keys.Return Then Exit Sub
        SetAdvanceGridSelection()
    End Sub
    Private Sub SetAdvanceGridSelection()
        Try
            Dim vDr As DataRow = Nothing
            Dim vFcsRwHndl As Integer = grVwAdvBrowse.FocusedRowHandle

            ' Group rows and the no-focus state have negative handles, so a selection can only
            ' come from a data row.
            If vFcsRwHndl < 0 Then Exit Sub

            ' A fresh table drops the previous pick. If a later step fails, the values added so
            ' far stay in it.
            mRequestTable = New System.Collections.Hashtable()

            ' GetRow returns a DataRowView for DataTable and DataView sources, and its Row holds
            ' every column's value.
            vDr = TryCast(grVwAdvBrowse.GetRow(vFcsRwHndl), System.Data.DataRowView).Row

            Dim countdr As Integer = 0

            For Each c As DevExpress.XtraGrid.Columns.GridColumn In grVwAdvBrowse.Columns
                ' Values are read by field name; a repeated FieldName makes Add throw.
                mRequestTable.Add(c.FieldName, vDr(c.FieldName))
                countdr += 1
            Next


            ' Only the presence of a grouped column matters: without grouping the row values are
            ' kept but the form stays open.
            Dim vViscol As DevExpress.XtraGrid.Columns.GridColumn = (From c As DevExpress.XtraGrid.Columns.GridColumn In grVwAdvBrowse.Columns
                                                                     Where Not c.GroupIndex = -1
                                                                     Select c).FirstOrDefault()


            Dim vrequest As clsRequestFullDetail = Nothing
            If Not vViscol Is Nothing Then
                ' For example, an "SP Name" of "Set up" gives "SPSet up" here, and the lookup
                ' below falls back to the key "Setup".
                SelectedSPName = String.Format("SP{0}", mRequestTable("SP Name"))
                ' The key is the "SP Name" text as it is, else with all spaces removed; a key missing from
                ' RequestTable gives Nothing, so setting Label fails and is reported by the Catch
                ' below.
                vrequest = DirectCast(If(RequestTable(mRequestTable("SP Name").ToString()), RequestTable(mRequestTable("SP Name").ToString().Replace(" ", String.Empty))), clsRequestFullDetail)
                vrequest.Label = CStr(mRequestTable("Label Title"))
                ' The matched detail is added to the row values under the "SP"-prefixed name,
                ' which the second ShowDialog overload also returns.
                mRequestTable.Add(SelectedSPName, vrequest)
            End If

            ' The form closes only when a request was found; otherwise the user can keep browsing.
            If vrequest IsNot Nothing Then
                Me.Close()
            End If
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The owner must implement IWin32Window, or the cast throws. The table is Nothing if no row
    ''' was ever chosen.
    ''' </summary>
    Public Function ShowDialog(frm As Object) As Tuple(Of DialogResult, Hashtable)
        Dim result As DialogResult = MyBase.ShowDialog(CType(frm, IWin32Window))
        Return New Tuple(Of DialogResult, Hashtable)(result, mRequestTable)
    End Function

    ''' <summary>
    ''' pAnything is never read; it only selects this overload, which adds SelectedSPName
    ''' (String.Empty when no match was made).
    ''' </summary>
    Public Function ShowDialog(frm As Object, pAnything As Integer) As Tuple(Of DialogResult, Hashtable, String)
        Dim result As DialogResult = MyBase.ShowDialog(CType(frm, IWin32Window))
        Return New Tuple(Of DialogResult, Hashtable, String)(result, mRequestTable, SelectedSPName)
    End Function

End Class
