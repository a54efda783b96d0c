' Shows a DataTable or DataView in a DevExpress grid as a modal picker, grouped by a column the
' user picks from a combo box. Setting the grid's data source refills the combo with column names,
' and Shown restores the saved XML layout when it still fits the data, or else groups on the third
' column. Double-click or Enter on a data row copies that row into ReturnData by field name. When
' the grid is grouped, it also attaches the matching RequestTable entry and closes the form. The
' ShowDialog overloads hand back the dialog result with that data, and FormClosing saves the
' layout for the next run.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Public Class FrmAdvanceBrowse
    ''' <summary>
    ''' Stays False until Shown, so combo changes made while the form is being built do not regroup
    ''' the grid.
    ''' </summary>
    Private FormLoaded As Boolean = False
    Friend Property BrowseLabel As String = String.Empty
    ''' <summary>
    ''' Stays Nothing until a row is picked, so callers get Nothing when the dialog is closed
    ''' without a selection.
    ''' </summary>
    Private ReturnData As Hashtable = Nothing
    ''' <summary>
    ''' Keys carry a space before "Request", and SelectRecord rebuilds that spacing from the row's
    ''' RequestType value.
    ''' </summary>
    Public RequestTable As Hashtable = Nothing
    Private RequestCaption As String = String.Empty
    ''' <summary>
    ''' One layout file beside the executable is shared by every instance and data source, which is
    ''' why Shown checks it against the current columns.
    ''' </summary>
    Private LayoutFileName As String = AppDomain.CurrentDomain.BaseDirectory & "AdvanceBrowseLayout.xml"

    Sub New()
        InitializeComponent()

        OnInitialise()
    End Sub

    ''' <summary>
    ''' Me.New runs InitializeComponent and OnInitialise first, so the combo and grid exist when
    ''' setting DataSource raises DataSourceChanged.
    ''' </summary>
    Sub New(dtData As DataTable, pBrowseLabel As String)

        ' This call is required by the designer.
        Me.New()

        ' Add any initialization after the InitializeComponent() call.
        grConAdvBrowse.DataSource = dtData
        BrowseLabel = pBrowseLabel
    End Sub

    Private Sub OnInitialise()
        grVwAdvBrowse.OptionsView.AllowCellMerge = False
        grVwAdvBrowse.OptionsBehavior.AllowFixedGroups = DefaultBoolean.True

        ' Each form gets its own table because SelectRecord writes RequestTypeStatus into the
        ' entries.
        RequestTable = New Hashtable
        CreateRequestTable()
        generalmodule.SetGridFeatures(Me.grVwAdvBrowse)
    End Sub

    Private Sub CreateRequestTable()
        ' Hashtable.Add throws on a repeated key, so each request name may appear only once here.
        RequestTable.Add("Bank Request", New ProfileRequestAdvBrowse(1, 3))
        RequestTable.Add("Dp Request", New ProfileRequestAdvBrowse(2, 3))
        RequestTable.Add("Address Request", New ProfileRequestAdvBrowse(3, 2))
        RequestTable.Add("Contact Request", New ProfileRequestAdvBrowse(4, 2))
        RequestTable.Add("Poa Request", New ProfileRequestAdvBrowse(5, 4))
        RequestTable.Add("ThirdParty Request", New ProfileRequestAdvBrowse(6, 4))
        RequestTable.Add("TradeAcCloseDt Request", New ProfileRequestAdvBrowse(7, 4))
        RequestTable.Add("Segment Request", New ProfileRequestAdvBrowse(8, 5))
        RequestTable.Add("ACDormant Request", New ProfileRequestAdvBrowse(9, 4))
        RequestTable.Add("ExposureScheme Request", New ProfileRequestAdvBrowse(10, 3))
        RequestTable.Add("SMS Request", New ProfileRequestAdvBrowse(11, 5))
        RequestTable.Add("Nomination Request", New ProfileRequestAdvBrowse(12, 1))
        RequestTable.Add("Signature Request", New ProfileRequestAdvBrowse(13, 0))
        RequestTable.Add("EContract Request", New ProfileRequestAdvBrowse(14, 5))
        RequestTable.Add("Name Request", New ProfileRequestAdvBrowse(15, 0))
        RequestTable.Add("OnlineDiet Request", New ProfileRequestAdvBrowse(16, 5))
        RequestTable.Add("PAN Request", New ProfileRequestAdvBrowse(17, 4))
        RequestTable.Add("DematAcClosure Request", New ProfileRequestAdvBrowse(18, 4))
        RequestTable.Add("IdProof Request", New ProfileRequestAdvBrowse(19, 2))
        RequestTable.Add("DPNomination Request", New ProfileRequestAdvBrowse(20, 1))
        RequestTable.Add("Authorisation Request", New ProfileRequestAdvBrowse(21, 4))
        RequestTable.Add("Annualincome Request", New ProfileRequestAdvBrowse(22, 5))
        RequestTable.Add("Delinking Request", New ProfileRequestAdvBrowse(23, 0))
        RequestTable.Add("Commodity Request", New ProfileRequestAdvBrowse(40, 0))
    End Sub

#Region "Event Handler"

    ''' <summary>
    ''' Refills the combo from the bound table's column names whenever the grid's data source is
    ''' replaced.
    ''' </summary>
    Private Sub OnDataSource_Changed()
        Try
            cboEditBrowse.Properties.Items.Clear()
            If Not grConAdvBrowse.DataSource Is Nothing Then
                Dim datasource As Type
                Dim dtCurrentDT As DataTable = Nothing
                datasource = grConAdvBrowse.DataSource.GetType()

                ' Matches exact types only, so a DataView is unwrapped to its Table and any other
                ' source leaves dtCurrentDT as Nothing.
                If datasource = GetType(DataTable) Then
                    dtCurrentDT = CType(grConAdvBrowse.DataSource, DataTable)
                ElseIf datasource = GetType(DataView) Then
                    dtCurrentDT = TryCast(grConAdvBrowse.DataSource, DataView).Table
                Else

                End If

                Dim lst As String() = (From col As DataColumn In dtCurrentDT.Columns).[Select](Function(col) col.ColumnName).ToArray()
                cboEditBrowse.Properties.Items.AddRange(lst)
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the combo's selected column the single group level and shows every column again.
    ''' </summary>
    Private Sub OnSelectedIndexChanged()
        If Not FormLoaded Then Exit Sub
        If grConAdvBrowse.DataSource Is Nothing Then Exit Sub

        Try
            ' BeginSort batches the ungroup, visibility and regroup changes; EndSort sits in
            ' Finally so the view is released even when the column lookup throws.
            grVwAdvBrowse.BeginSort()
            grVwAdvBrowse.ClearGrouping()
            Dim cols As List(Of GridColumn) = (From colShow As GridColumn In grVwAdvBrowse.Columns Select colShow).ToList()
            cols.ForEach(Sub(col1) col1.Visible = True)

            Try

                grVwAdvBrowse.ClearGrouping()
                ' Moving the column to position 0 before setting GroupIndex 0 makes it the only
                ' grouping, since ClearGrouping already ran.
                grVwAdvBrowse.Columns(cboEditBrowse.SelectedItem.ToString).VisibleIndex = 0
                grVwAdvBrowse.Columns(cboEditBrowse.SelectedItem.ToString).GroupIndex = 0

            Finally
                grVwAdvBrowse.EndSort()
                grVwAdvBrowse.ExpandAllGroups()
            End Try
            grVwAdvBrowse.BestFitColumns()

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grConAdvBrowse_DataSourceChanged(sender As Object, e As EventArgs) Handles grConAdvBrowse.DataSourceChanged
        OnDataSource_Changed()
    End Sub

    Private Sub cboEditBrowse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEditBrowse.SelectedIndexChanged
        OnSelectedIndexChanged()
    End Sub

    Private Sub FrmAdvanceBrowse_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, including the close made by SelectRecord, so the last grouping is
        ' kept.
        grVwAdvBrowse.SaveLayoutToXml(Me.LayoutFileName, OptionsLayoutBase.FullLayout)
    End Sub

    Private Sub FrmAdvanceBrowse_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FormLoaded = True
        Dim layoutRestored As Boolean = False
        If IO.File.Exists(LayoutFileName) Then
            grVwAdvBrowse.RestoreLayoutFromXml(LayoutFileName, OptionsLayoutBase.FullLayout)
            ' A layout saved while another data source was bound can carry other columns, so it is
            ' kept only when the columns match exactly.
            layoutRestored = LayoutMatchesSource()
            If Not layoutRestored Then
                grVwAdvBrowse.ActiveFilter.Clear()
                ' PopulateColumns rebuilds the columns from the data source, discarding the
                ' mismatched restored ones.
                grVwAdvBrowse.PopulateColumns()
            End If
        End If
        If Not layoutRestored Then
            grVwAdvBrowse.ClearGrouping()
            ' The default grouping uses the column at index 2, so the source needs at least three
            ' columns.
            grVwAdvBrowse.Columns(2).VisibleIndex = 0
            grVwAdvBrowse.Columns(2).GroupIndex = 0
        End If
        grVwAdvBrowse.ExpandAllGroups()
        grVwAdvBrowse.OptionsBehavior.CopyToClipboardWithColumnHeaders = False
    End Sub

    ''' <summary>
    ''' Returns False on any difference in column count or on a missing column name. For example,
    ''' five data columns against a five-column layout with one renamed field gives False. A source
    ''' that is neither a DataTable nor a DataView counts as matching.
    ''' </summary>
    Private Function LayoutMatchesSource() As Boolean
        Dim dt As DataTable = TryCast(grConAdvBrowse.DataSource, DataTable)
        If dt Is Nothing AndAlso TypeOf grConAdvBrowse.DataSource Is DataView Then dt = CType(grConAdvBrowse.DataSource, DataView).Table
        If dt Is Nothing Then Return True
        If grVwAdvBrowse.Columns.Count <> dt.Columns.Count Then Return False
        For Each col As DataColumn In dt.Columns
            If grVwAdvBrowse.Columns(col.ColumnName) Is Nothing Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Rewrites the top-level group header, for example "Status : Open (Count = 4)", where the
    ''' count comes from GetChildRowCount for that group row.
    ''' </summary>
    Private Sub grVwAdvBrowse_CustomDrawGroupRow(sender As Object, e As RowObjectCustomDrawEventArgs) Handles grVwAdvBrowse.CustomDrawGroupRow
        Dim gv As GridView = TryCast(sender, GridView)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridGroupRowInfo = TryCast(e.Info, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridGroupRowInfo)
        If info.Column.GroupIndex = 0 Then
            info.GroupText = String.Format("{0} : {1} (Count = {2})", info.Column.FieldName.ToString(), info.GroupValueText, gv.GetChildRowCount(e.RowHandle))
        End If
    End Sub

    Private Sub grVwAdvBrowse_DoubleClick(sender As Object, e As EventArgs) Handles grVwAdvBrowse.DoubleClick
        SelectRecord()
    End Sub

    Private Sub grConAdvBrowse_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles grConAdvBrowse.ProcessGridKey
        If e.KeyCode = Keys.Return Then
            SelectRecord()
        End If
    End Sub

    Private Sub SelectRecord()
        Try
            Dim intCurrentRow As Integer = grVwAdvBrowse.FocusedRowHandle
            ' Group rows have negative handles, so Enter or a double-click on a group header does
            ' nothing.
            If intCurrentRow < 0 Then Exit Sub

            ReturnData = New Hashtable

            ' Expects each grid row to be a DataRowView, which holds for DataTable and DataView
            ' sources.
            Dim DTR As DataRow = TryCast(grVwAdvBrowse.GetRow(intCurrentRow), DataRowView).Row
            Dim intColIndex As Integer = 0
            For Each colShow As GridColumn In grVwAdvBrowse.Columns
                ' Values are read by field name. A repeated FieldName makes Add throw.
                ReturnData.Add(colShow.FieldName, DTR(colShow.FieldName))
                intColIndex += 1
            Next

            ' The request lookup and the close happen only while some column is grouped; on an
            ' ungrouped grid, ReturnData is filled but the form stays open.
            Dim gridColumnR As GridColumn = (From grvCol As GridColumn In grVwAdvBrowse.Columns
                                           Where grvCol.GroupIndex <> -1
                                           Select grvCol).FirstOrDefault
            Dim objRequest As ProfileRequestAdvBrowse = Nothing
            If Not gridColumnR Is Nothing Then
                ' Needs RequestType and Status columns. For example, RequestType "BankRequest"
                ' gives the caption "BankRequestType" and the key "Bank Request".
                RequestCaption = String.Format("{0}Type", ReturnData("RequestType"))
                ' The Hashtable indexer returns Nothing for an unknown key, so the next line then
                ' throws, and the Catch block handles it.
                objRequest = RequestTable(ReturnData("RequestType").ToString.Replace("Request", " Request"))
                objRequest.RequestTypeStatus = ReturnData("Status")
                ReturnData.Add(RequestCaption, objRequest)
            End If
            ' Close on a modal form leaves DialogResult as Cancel, so callers must look at
            ' ReturnData rather than the result to see whether a row was picked.
            If Not objRequest Is Nothing Then
                Me.Close()
            End If

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' ReturnData lives on the instance, so showing the same form again returns the previous pick
    ''' unless a new row is chosen.
    ''' </summary>
    Public Function ShowDialog(frm As Object) As Tuple(Of DialogResult, Hashtable)
        Dim frmResult As DialogResult = MyBase.ShowDialog(frm)
        Return New Tuple(Of DialogResult, Hashtable)(frmResult, ReturnData)
    End Function

    ''' <summary>
    ''' pAnything is never read; it only selects this overload, which also returns RequestCaption.
    ''' </summary>
    Public Function ShowDialog(frm As Object, pAnything As Integer) As Tuple(Of DialogResult, Hashtable, String)
        Dim frmResult As DialogResult = MyBase.ShowDialog(frm)
        Return New Tuple(Of DialogResult, Hashtable, String)(frmResult, ReturnData, RequestCaption)
    End Function
End Class
