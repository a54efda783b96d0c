' Wraps either a DevExpress GridView or a VGridControl, held as Object, so it can export the
' grid's contents or list its columns. The constructor records the grid kind first, because
' IsVGridControl, the Grid getter and OnInitialise all branch on it; OnInitialise then loads the
' matching appearance file from the startup folder. ExportToFormat picks an export by file
' extension through late-bound calls on Grid, and reports the viewer program to launch through its
' ByRef argument. FillFreezeColumns and CheckRecordPresent serve only the GridView kind and read
' columns from the raw field. Option Compare Text makes the extension tests case-insensitive, so
' "XLSX" matches "xlsx".
Option Compare Text

Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraVerticalGrid.ViewInfo
Imports DevExpress.XtraVerticalGrid
Public Class GridOperation
    Implements IDisposable
    Private moGrid As Object = Nothing
    Private moGridType As GridType

    Private moApp As Object = Nothing

    Private disposedValue As Boolean

    Public ReadOnly Property IsVGridControl As Boolean
        Get
            Return GridControlType.Equals(GridType.VGridControl)
        End Get
    End Property
    ''' <summary>
    ''' The kind must be set before Grid and OnInitialise run, since both read GridControlType. If a
    ''' VGridControl is passed without pGridType, the default GridView kind stays, and the Grid
    ''' getter then returns Nothing.
    ''' </summary>
    Public Sub New(ByVal poGrid As Object, Optional ByVal pGridType As GridType = GridType.GridView)
        GridControlType = pGridType
        Grid = poGrid
        OnInitialise()
    End Sub
    Private Sub OnInitialise()
        If Not IsVGridControl Then
            moApp = New DevExpress.XtraGrid.Design.XAppearances(Application.StartupPath & "\DevExpress.XtraGrid.Appearances.xml")
        Else
            moApp = New DevExpress.XtraVerticalGrid.Design.XAppearances(Application.StartupPath & "\DevExpress.XtraVerticalGrid.Appearances.xml")
        End If
    End Sub
    ''' <summary>
    ''' Returns the stored object only when its type matches GridControlType, otherwise Nothing, so
    ''' ExportToFormat treats a mismatched grid as absent and exits.
    ''' </summary>
    Public Property Grid() As Object
        Get
            If Not IsVGridControl Then
                Return TryCast(moGrid, GridView)
            Else
                Return TryCast(moGrid, VGridControl)
            End If
        End Get
        Set(ByVal Value As Object)
            moGrid = Value
        End Set
    End Property

    Public Property GridControlType As GridType
        Get
            Return moGridType
        End Get
        Set(ByVal Value As GridType)
            moGridType = Value
        End Set
    End Property
    Public Property GridApperance() As Object
        Get
            If Not IsVGridControl Then
                Return TryCast(moApp, DevExpress.XtraGrid.Design.XAppearances)
            Else
                Return TryCast(moApp, DevExpress.XtraVerticalGrid.Design.XAppearances)
            End If
        End Get
        Set(ByVal Value As Object)
            moApp = Value
        End Set
    End Property
    'Purpose                        :    To Export Data To Required Format
    'Parameters                     :    pFileName As String
    '                           :    pExtension As String
    'Date                           :    03/10/2017
    'Modification                   :    14/11/2017 Allow Export Form Is VGrid Control
    Public Sub ExportToFormat(PFileName As String, PExtension As String, ByRef pStartInfo As String)
        Dim ldsDataSet As DataSet
        Dim lobjWriter As System.IO.StreamWriter
        If Grid Is Nothing Then
            Exit Sub
        End If
        ldsDataSet = Nothing
        Try
            If PExtension = "xlsx" Then
                Grid.ExportToXlsx(PFileName)
                pStartInfo = "Excel.exe"
            ElseIf PExtension = "rtf" Then
                Grid.ExportToRtf(PFileName)
                pStartInfo = "Winword.exe"
            ElseIf PExtension = "xml" Then
                ' The DataSet name becomes the root element of the XML text that GetXml returns
                ' below.
                ldsDataSet = New DataSet("DATA")
                ' A DataView or DataTable source is exported; the table is copied so it can be added
                ' even when it already belongs to another DataSet.
                Dim loSource As Object = CType(Grid, Object).DataSource
                Dim ldtTable As DataTable = If(TypeOf loSource Is DataView, CType(loSource, DataView).Table, TryCast(loSource, DataTable))
                ldsDataSet.Tables.Add(ldtTable.Copy())
                lobjWriter = New System.IO.StreamWriter(PFileName)        'The file is now open for our writing.
                lobjWriter.Write(ldsDataSet.GetXml)
                lobjWriter.Dispose()
                pStartInfo = "IExplore.exe"
            ElseIf PExtension = "pdf" Then
                Grid.ExportToPdf(PFileName)
                pStartInfo = "Acrord32.exe"
            ElseIf PExtension = "mht" Then
                Grid.ExportToMht(PFileName)
                pStartInfo = "IExplore.exe"
            ElseIf PExtension = "htm" Then
                Grid.ExportToHtml(PFileName)
                pStartInfo = "IExplore.exe"
            ElseIf PExtension = "txt" Then
                Grid.ExportToText(PFileName)
                pStartInfo = "Notepad.exe"
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally
            ' Disposes the temporary DataSet whether or not the export succeeded.
            If Not ldsDataSet Is Nothing Then
                ldsDataSet.Dispose()
            End If
            ldsDataSet = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the combo items with the field name of each grid column, in column order. Nothing
    ''' changes when the grid or the combo is missing, the grid is vertical, or the view has no
    ''' columns.
    ''' </summary>
    Public Sub FillFreezeColumns(pFreezeComboBox As DevExpress.XtraEditors.CheckedComboBoxEdit)
        Dim lobjColl As GridColumnCollection
        If moGrid Is Nothing Then
            Exit Sub
        End If
        If IsVGridControl Then ' Not allow freeze in Vgrid
            Exit Sub
        End If
        ' Must run after the Nothing check, because CheckRecordPresent reads moGrid.Columns
        ' directly.
        If CheckRecordPresent() = False Then
            Exit Sub
        End If
        If pFreezeComboBox Is Nothing Then
            Exit Sub
        End If
        If pFreezeComboBox.Properties.Items.Count > 0 Then
            pFreezeComboBox.Properties.Items.Clear()
        End If
        lobjColl = moGrid.Columns()
        Dim cols As IEnumerable(Of String) = From col As GridColumn In lobjColl Select col.FieldName
        If cols Is Nothing = False Then
            pFreezeComboBox.Properties.Items.AddRange(cols.ToArray())
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the view has at least one column, and always True for a vertical grid.
    ''' moGrid must not be Nothing.
    ''' </summary>
    Public Function CheckRecordPresent() As Boolean
        If IsVGridControl Then
            Return True
        End If
        If moGrid.Columns.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Enum GridType
        GridView = 5
        VGridControl = 7
    End Enum

#Region "IDisposable Support"

    ''' <summary>
    ''' Only drops the appearance reference; the grid passed to the constructor is not disposed
    ''' here.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                moApp = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
