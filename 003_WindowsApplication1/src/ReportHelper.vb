' Binds one grid object to up to three DevExpress editors and exports the grid to a file. The
' editors are a style combo, a checked combo whose checked items pin grid columns to the left, and
' an export-format combo. Construction stores whichever controls are given, then (except in the
' parameterless constructor) wraps the grid in a GridOperation. InitControl then fills the combos
' and subscribes to the freeze combo's CloseUp. ExportFile turns the export combo's index into a
' row of _arrExportStyle (title, filter, extension), asks for a path, hands the writing to
' GridOperation.ExportToFormat and may offer to open the result. Dispose detaches the handler and
' disposes the GridOperation.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars


''' <summary>
''' This is the Helper class for Standard Report / Export functionality. Need the below controls to be passing on each object creation. 
''' 1. ComboBox to choose Style of the Report   2. CheckedCombo to choose the Columns to Freeze for Horizontal Scroll of Grids 
''' 3. ComboBox for Export to different formats.
''' </summary>
Public Class ReportHelper : Implements IDisposable

    ''' <summary>
    ''' These values are not array indices: each format property maps Title, Filter and Extension to
    ''' columns 0, 1 and 2 of _arrExportStyle through Select Case.
    ''' </summary>
    Public Enum ExportInfo As Integer
        Title = 5
        Filter = 6
        Extension = 7
    End Enum

#Region "Private"
    ''' <summary>
    ''' Declared without a type, so it is Object, and FreezeCloseUp reaches its Columns collection
    ''' through late binding.
    ''' </summary>
    Private _GridViewToExport = Nothing
    Private _cmbStyles As ComboBoxEdit = Nothing
    Private _FreezeCombo As CheckedComboBoxEdit = Nothing
    Private _ExportCombo As ComboBoxEdit = Nothing
    ''' <summary>
    ''' Created by the main constructor, or lazily by ExportFile after the parameterless
    ''' constructor; disposed in Dispose.
    ''' </summary>
    Private _GridOperation As GridOperation = Nothing

    'Add an item to Styles array, Title - Filter - Extension
    Private _arrExportStyle(,) As String = {{"HTML", "HTML FILES (*.html)|*.html", "html"},
                                            {"XML", "XML FILES (*.xml)|*.xml", "xml"},
                                            {"EXCEL", "EXCEL FILES (*.xls)|*.xls", "xls"},
                                            {"RTF", "RTF FILES (*.rtf)|*.rtf", "rtf"},
                                            {"PDF", "PDF FILES (*.pdf)|*.pdf", "pdf"},
                                            {"MHT", "MHT FILES (*.mht)|*.mht", "mht"},
                                            {"TEXT", "Text File (*.txt)|*.txt", "txt"}}

    ''' <summary>
    ''' Holds the full path of the last successful export; other code in the assembly can read it.
    ''' Dispose clears it.
    ''' </summary>
    Friend _confExportFile As FileInfo = Nothing
#End Region

    ''' <summary>
    ''' The controls are stored before InitControl runs, because each InitControl step does nothing
    ''' for a control that is still Nothing. The grid is set before _GridOperation exists, so the
    ''' GridViewToExport setter forwards nothing here; the grid reaches GridOperation through its
    ''' constructor argument instead.
    ''' </summary>
    Public Sub New(ByVal pGridView As Object, ByVal pStyleCombo As ComboBoxEdit, ByVal pFreezeCombo As CheckedComboBoxEdit, ByVal pExportCombo As ComboBoxEdit, _
                   Optional ByVal pGridType As GridOperation.GridType = WindowsApplication1.GridOperation.GridType.VGridControl)

        If Not pStyleCombo Is Nothing Then Me.StyleCombo = pStyleCombo
        If Not pFreezeCombo Is Nothing Then Me.FreezeCombo = pFreezeCombo
        If Not pExportCombo Is Nothing Then Me.ExportCombo = pExportCombo

        If Not pGridView Is Nothing Then
            Me.GridViewToExport = pGridView
        End If

        'Export functionality Set to the Default GridViewToExport Object
        _GridOperation = New GridOperation(Me.GridViewToExport, pGridType)

        'Load the events and populate data
        InitControl()
    End Sub

    ''' <summary>
    ''' Every single-argument overload funnels into the main constructor, so a GridOperation is
    ''' created even when no grid is passed.
    ''' </summary>
    Public Sub New(ByVal pComboBox As ComboBoxEdit)
        Me.New(Nothing, pComboBox, Nothing, Nothing)
    End Sub

    Public Sub New(ByVal pGridView As Object)
        Me.New(pGridView, Nothing, Nothing, Nothing)
    End Sub

    Public Sub New(ByVal pGridView As Object, ByVal pGridType As GridOperation.GridType)
        Me.New(pGridView, Nothing, Nothing, Nothing, pGridType)
    End Sub

    Public Sub New(ByVal pFreezeCombo As CheckedComboBoxEdit)
        Me.New(Nothing, Nothing, pFreezeCombo, Nothing)
    End Sub

    ''' <summary>
    ''' No GridOperation is created here, so the GridOperation property stays Nothing until
    ''' ExportFile creates one.
    ''' </summary>
    Public Sub New()
        'Load defaults
        InitControl()
    End Sub

    ''' <summary>
    ''' Each step checks its own control, so any subset of the three editors may be supplied.
    ''' </summary>
    Private Sub InitControl()
        InitStyles()
        'Export Items
        FillExportItems()
        'Checked Combo
        AddfreezecloseupHandler()
    End Sub

    Private Sub AddfreezecloseupHandler()
        If Not _FreezeCombo Is Nothing Then
            AddHandler _FreezeCombo.CloseUp, AddressOf FreezeCloseUp
        End If
    End Sub

    Private Sub RemoveFreezecloseupHandler()
        If Not _FreezeCombo Is Nothing Then
            RemoveHandler _FreezeCombo.CloseUp, AddressOf FreezeCloseUp
        End If
    End Sub

    ''' <summary>
    ''' Only column 0 (the titles) is added, in table order, so the combo's SelectedIndex equals the
    ''' row ExportFile reads; e.g. index 4 selects the PDF row. Exceptions are swallowed and leave
    ''' the combo as filled so far.
    ''' </summary>
    Private Sub FillExportItems()
        If _ExportCombo Is Nothing Then Exit Sub
        Try
            For xi As Integer = 0 To Me._arrExportStyle.GetLength(0) - 1
                _ExportCombo.Properties.Items.Add(Me._arrExportStyle.GetValue(xi, 0))
            Next
            ' Preselects the first row, HTML.
            _ExportCombo.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' pFilter only feeds the dialog title, appended to SAVE_INFO_MESSAGE; pFilwIndex is the real
    ''' file-type filter. Both a cancel and an exception give String.Empty, which ExportFile treats
    ''' as cancel. The Finally block disposes the dialog on every path.
    ''' </summary>
    Friend Function DialogWindows(ByVal pFilter As String, ByVal pFilwIndex As String, Optional ByVal pDefaultFileName As String = "Export") As String
        Dim Saving As New SaveFileDialog()
        Try
            'Set the apperance 
            Saving.Title = SAVE_INFO_MESSAGE & pFilter
            Saving.FileName = pDefaultFileName
            Saving.Filter = pFilwIndex
            If Saving.ShowDialog() = DialogResult.OK Then
                Return Saving.FileName
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Return String.Empty
        Finally
            Saving.Dispose()
            Saving = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Initialize Styles Combo box items
    ''' </summary>
    ''' <param name="pComboBox"></param>
    ''' <remarks></remarks>
    Public Sub InitStyles(Optional ByVal pComboBox As ComboBoxEdit = Nothing)

        ' With no argument, the StyleCombo property is used; if both are Nothing the call does
        ' nothing.
        If pComboBox Is Nothing Then pComboBox = StyleCombo
        If pComboBox Is Nothing Then Exit Sub

        ' Clearing first keeps repeated calls from duplicating entries.
        pComboBox.Properties.Items.Clear()

        With pComboBox
            .Properties.Items.Add(DEFAULT_MESSAGE)
            .Properties.Items.AddRange(GridOperation.GridApperance.FormatNames)
            ' Index 0 is the DEFAULT_MESSAGE entry, so the first format name (index 1) is selected
            ' only when at least one format name was added.
            If .Properties.Items.Count > 1 Then .SelectedIndex = 1
        End With

    End Sub

    ''' <summary>
    ''' Returns False when there is no grid or the dialog is cancelled, otherwise True after
    ''' exporting. A non-Nothing pcExportInfo overrides everything but is used only with exactly
    ''' three elements; a two-element array leaves title, filter and extension all empty.
    ''' pForFrmCore = True skips the prompt to open the file.
    ''' </summary>
    Public Function ExportFile(Optional ByVal pForFrmCore As Boolean = False, Optional ByVal pcTitle As String = Nothing, Optional ByVal pcFilter As String = Nothing, Optional ByVal pcExtension As String = Nothing _
                               , Optional pcExportInfo As String() = Nothing, Optional pcDefaultFileName As String = "Export") As Boolean

        If GridViewToExport Is Nothing Then Return False

        Dim Selection As Integer = 0
        If Not Me.ExportCombo Is Nothing Then Selection = ExportCombo.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected, which this clamps to row 0 (HTML).
        If Selection < 0 Then Selection = 0
        Dim cTitle As String = String.Empty
        Dim cFilter As String = String.Empty
        Dim cExtension As String = String.Empty

        If Not pcExportInfo Is Nothing Then
            If pcExportInfo.Length = 3 Then
                cTitle = pcExportInfo(0)
                cFilter = pcExportInfo(1)
                cExtension = pcExportInfo(2)
            End If
        Else
            ' IIf evaluates both branches, so the table lookup runs even when an override is
            ' given, and Selection must be a row from 0 to 6 either way. For example, index 2 with
            ' no overrides gives "EXCEL", "EXCEL FILES (*.xls)|*.xls" and "xls".
            cTitle = IIf(String.IsNullOrEmpty(pcTitle), _arrExportStyle.GetValue(Selection, 0).ToString(), pcTitle)
            cFilter = IIf(String.IsNullOrEmpty(pcFilter), _arrExportStyle.GetValue(Selection, 1).ToString(), pcFilter)
            cExtension = IIf(String.IsNullOrEmpty(pcExtension), _arrExportStyle.GetValue(Selection, 2).ToString(), pcExtension)
        End If


        ' Starts empty and is passed to ExportToFormat and then to OpenFile, which uses it as the
        ' program to start.
        Dim StartInformationFileName As String = String.Empty
        Dim ExporttoFile As String = DialogWindows(cTitle, CStr(cFilter), pcDefaultFileName)

        If ExporttoFile.Equals(String.Empty) Then
            'User pressed cancel
            Return False
        End If

        Dim sDirectoryName As String = Path.GetDirectoryName(ExporttoFile)
        Dim Name As String = Path.GetFileNameWithoutExtension(ExporttoFile)
        Dim Ext As String = Path.GetExtension(ExporttoFile)

        ' The path is rebuilt with a trimmed base name: "D:\out\ Sales .pdf" becomes
        ' "D:\out\Sales.pdf".
        _confExportFile = New FileInfo(sDirectoryName & "\" & Name.Trim & Ext & "")
        ' Lazy creation for the parameterless constructor; it always uses the VGridControl grid
        ' type.
        If _GridOperation Is Nothing Then _GridOperation = New GridOperation(GridViewToExport, WindowsApplication1.GridOperation.GridType.VGridControl)
        ' cExtension, not the chosen file's extension, tells GridOperation which format to write.
        GridOperation.ExportToFormat(_confExportFile.FullName, cExtension, StartInformationFileName)


        ' ForFrmCore callers get only the file, without the message box.
        If Not pForFrmCore Then
            OpenFile(Name, _confExportFile.FullName, StartInformationFileName)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Asks before opening. The path is wrapped in quotes so a path containing spaces reaches the
    ''' started program as one argument. A failed start shows an information box and is not
    ''' rethrown.
    ''' </summary>
    Public Sub OpenFile(ByVal fileName As String, ByVal path As String, ByVal startinfofilename As String)

        Dim firstmsg As DialogResult = XtraMessageBox.Show("Export file done! Do you want to open file : " & path & " ?",
                                                    "Export", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If firstmsg = DialogResult.Yes Then

            Dim Information As New ProcessStartInfo()

            Try
                Information.FileName = startinfofilename
                'Arguments
                Information.Arguments = """" & path & """"

                Dim StartedProcess As Process = Process.Start(Information)
            Catch exceptionObject As Exception
                Dim Response As DialogResult = XtraMessageBox.Show("Information System couldn't open file export", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Information = Nothing
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Unpins every column first, then pins to the left each column whose key equals a checked
    ''' item's Value, so unchecking an item frees its column on the next close-up. For example, with
    ''' items "Code" and "Name" checked, only those two columns stay fixed. Item values must be
    ''' valid keys of the grid's Columns collection.
    ''' </summary>
    Private Sub FreezeCloseUp(ByVal sender As Object, ByVal e As CloseUpEventArgs)
        Dim xColumn As GridColumn
        If GridViewToExport Is Nothing Then Exit Sub
        For Each xColumn In GridViewToExport.Columns
            xColumn.Fixed = FixedStyle.None
        Next

        Dim xSelectedList = From xItems In Me.FreezeCombo.Properties.Items
                            Where xItems.CheckState = CheckState.Checked

        For Each xItemCheck In xSelectedList
            GridViewToExport.Columns(xItemCheck.Value).Fixed = FixedStyle.Left
        Next

    End Sub

#Region "Properties"

    Public Property GridViewToExport() As Object
        Get
            Return _GridViewToExport
        End Get
        Set(ByVal value As Object)
            ' Forwarding keeps an existing GridOperation exporting the grid that was swapped in.
            _GridViewToExport = value
            If Not _GridOperation Is Nothing Then
                _GridOperation.Grid = value
            End If
        End Set
    End Property

    Public Property StyleCombo() As ComboBoxEdit
        Get
            Return _cmbStyles
        End Get
        Set(ByVal value As ComboBoxEdit)
            _cmbStyles = value
        End Set
    End Property

    Public Property FreezeCombo() As CheckedComboBoxEdit
        Get
            Return _FreezeCombo
        End Get
        Set(ByVal value As CheckedComboBoxEdit)
            _FreezeCombo = value
        End Set
    End Property

    Public Property ExportCombo() As ComboBoxEdit
        Get
            Return _ExportCombo
        End Get
        Set(ByVal value As ComboBoxEdit)
            _ExportCombo = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing after the parameterless constructor until the first ExportFile call.
    ''' </summary>
    Public ReadOnly Property GridOperation() As GridOperation
        Get
            Return _GridOperation
        End Get
    End Property

    ''' <summary>
    ''' Default property, so helper(ExportInfo.Title) returns "HTML"; any value outside the three
    ''' members gives Nothing.
    ''' </summary>
    Default Public ReadOnly Property HTML(ByVal poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title
                    Return _arrExportStyle.GetValue(0, 0)
                Case ExportInfo.Filter
                    Return _arrExportStyle.GetValue(0, 1)
                Case ExportInfo.Extension
                    Return _arrExportStyle.GetValue(0, 2)
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Row 1 of the table, with the same Title/Filter/Extension mapping as HTML.
    ''' </summary>
    Public ReadOnly Property XML(ByVal poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title
                    Return _arrExportStyle.GetValue(1, 0)
                Case ExportInfo.Extension
                    Return _arrExportStyle.GetValue(1, 2)
                Case ExportInfo.Filter
                    Return _arrExportStyle.GetValue(1, 1)
                Case Else
                    Return Nothing
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Untyped, so it returns Object. The default 0 is no ExportInfo member and falls to Case Else,
    ''' which returns the whole row as a three-element array in the Title, Filter, Extension order
    ''' that ExportFile's pcExportInfo expects.
    ''' </summary>
    Public ReadOnly Property EXCEL(Optional ByVal poExpInfo As ExportInfo = 0)
        Get
            Select Case poExpInfo
                Case ExportInfo.Title
                    Return _arrExportStyle.GetValue(2, 0)
                Case ExportInfo.Extension
                    Return _arrExportStyle.GetValue(2, 2)
                Case ExportInfo.Filter
                    Return _arrExportStyle.GetValue(2, 1)
                Case Else
                    Dim Arr(2) As String

                    Arr(0) = _arrExportStyle.GetValue(2, 0).ToString()
                    Arr(1) = _arrExportStyle.GetValue(2, 1).ToString()
                    Arr(2) = _arrExportStyle.GetValue(2, 2).ToString()
                    Return Arr
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Row 3; e.g. RTF(ExportInfo.Filter) gives "RTF FILES (*.rtf)|*.rtf".
    ''' </summary>
    Public ReadOnly Property RTF(ByVal poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title
                    Return _arrExportStyle.GetValue(3, 0)
                Case ExportInfo.Extension
                    Return _arrExportStyle.GetValue(3, 2)
                Case ExportInfo.Filter
                    Return _arrExportStyle.GetValue(3, 1)
                Case Else
                    Return Nothing
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Row 4; note that PDF lists Filter before Extension, but the mapping is unchanged.
    ''' </summary>
    Public ReadOnly Property PDF(ByVal poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title
                    Return _arrExportStyle.GetValue(4, 0)
                Case ExportInfo.Filter
                    Return _arrExportStyle.GetValue(4, 1)
                Case ExportInfo.Extension
                    Return _arrExportStyle.GetValue(4, 2)
                Case Else
                    Return Nothing
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Row 5, MHT.
    ''' </summary>
    Public ReadOnly Property MHT(ByVal poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title
                    Return _arrExportStyle.GetValue(5, 0)
                Case ExportInfo.Extension
                    Return _arrExportStyle.GetValue(5, 2)
                Case ExportInfo.Filter
                    Return _arrExportStyle.GetValue(5, 1)
                Case Else
                    Return Nothing
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Row 6, the last row of the table.
    ''' </summary>
    Public ReadOnly Property TEXT(ByVal poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title
                    Return _arrExportStyle.GetValue(6, 0)
                Case ExportInfo.Extension
                    Return _arrExportStyle.GetValue(6, 2)
                Case ExportInfo.Filter
                    Return _arrExportStyle.GetValue(6, 1)
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue makes later calls return without repeating the cleanup.
        If Not Me.disposedValue Then
            If disposing Then
                ' The freeze combo's CloseUp event holds a reference to this helper, so removing
                ' the handler stops it from calling FreezeCloseUp after disposal.
                RemoveFreezecloseupHandler()
                If Not _GridOperation Is Nothing Then
                    _GridOperation.Dispose()
                End If

                _confExportFile = Nothing

            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
