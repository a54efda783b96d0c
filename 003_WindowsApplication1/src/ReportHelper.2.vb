' Wraps a grid object together with the editor controls used to export it. The style list is
' filled from the GridOperation's format names, the export-type list from the ExportData table,
' and a checked list pins grid columns to the left when it closes. The main constructor stores the
' controls and the grid, builds the GridOperation from that grid, then fills both lists and hooks
' the CloseUp handler; the other constructors forward to it with Nothing. ExportFile takes the
' chosen export row or the caller's overrides, asks for a path, hands the path and extension to
' GridOperation.ExportToFormat and then offers to open the result. Dispose unhooks the handler and
' disposes the GridOperation.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.IO
Public Class ReportHelper
    Implements IDisposable

    ''' <summary>
    ''' Typed as Object, so Columns and Fixed in the CloseUp handler are resolved at run time; a
    ''' later set through GridViewToExport is also pushed into moGridOp.Grid.
    ''' </summary>
    Private moGridToExport As Object = Nothing
    Private moStyleCombo As ComboBoxEdit = Nothing
    Private moFreezeColsCombo As CheckedComboBoxEdit = Nothing
    Private moExportCombo As ComboBoxEdit = Nothing
    ''' <summary>
    ''' Created in the main constructor before OnInitiliase runs, because InitStyles reads its
    ''' GridApperance.FormatNames without a null check and ExportFile relies on it for the actual
    ''' export.
    ''' </summary>
    Private moGridOp As GridOperation = Nothing


    ''' <summary>
    ''' Seven rows by three columns (upper bounds 6 and 2): dialog title, SaveFileDialog filter, and
    ''' the extension handed to ExportToFormat. Row order is the order in which FillExportType adds
    ''' titles, so ExportCombo.SelectedIndex is used directly as the row; index 4, for example,
    ''' gives "PDF Document", "PDF Files|*.pdf" and "pdf".
    ''' </summary>
    Private ExportData(,) As String = New String(6, 2) {{"HTML Document", "HTML Documents|*.html", "htm"},
                                            {"XML Document", "XML Documents|*.xml", "xml"},
                                            {"Microsoft Excel 2007 Document", "Microsoft Excel|*.xlsx", "xlsx"},
                                            {"RTF Document", "RTF Files|*.rtf", "rtf"},
                                            {"PDF Document", "PDF Files|*.pdf", "pdf"},
                                            {"MHT Document", "MHT Files|*.mht", "mht"},
                                            {"Text Document", "Text Files|*.txt", "txt"}}


    ''' <summary>
    ''' Points at the target of the most recent confirmed save dialog in ExportFile, with the
    ''' file-name part trimmed; Dispose clears it.
    ''' </summary>
    Friend ExportFileInfo As FileInfo = Nothing
    ''' <summary>
    ''' Set at the end of Dispose(Boolean) so that repeated Dispose calls skip the cleanup.
    ''' </summary>
    Private disposedValue As Boolean

    ''' <summary>
    ''' Each non-Nothing argument replaces the matching property; a Nothing argument leaves that
    ''' field at Nothing, which turns off the related list, handler or export.
    ''' </summary>
    Sub New(ByVal pGridView As Object, ByVal pStyleCombo As ComboBoxEdit,
            ByVal pFreezeCombo As CheckedComboBoxEdit,
            ByVal pExportCombo As ComboBoxEdit,
            Optional ByVal pGridType As GridOperation.GridType = GridOperation.GridType.VGridControl)
        If pStyleCombo IsNot Nothing Then Me.StyleCombo = pStyleCombo
        If pFreezeCombo IsNot Nothing Then Me.FreezeCombo = pFreezeCombo
        If pExportCombo IsNot Nothing Then Me.ExportCombo = pExportCombo

        ' moGridOp is still Nothing here, so the setter only stores the field; the grid reaches
        ' GridOperation through the constructor call on the next line.
        If pGridView IsNot Nothing Then Me.GridViewToExport = pGridView
        moGridOp = New GridOperation(Me.GridViewToExport, pGridType)
        ' Must come after moGridOp is built, since InitStyles dereferences it.
        OnInitiliase()
    End Sub

    ''' <summary>
    ''' Style list only; with no grid, ExportFile returns False until GridViewToExport is set.
    ''' </summary>
    Sub New(ByVal pComboBox As ComboBoxEdit)
        Me.New(Nothing, pComboBox, Nothing, Nothing)
    End Sub

    Sub New(ByVal pGridView As Object)
        Me.New(pGridView, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Grid only, with a grid kind other than the default VGridControl.
    ''' </summary>
    Sub New(ByVal pGridView As Object, ByVal pGridType As GridOperation.GridType)
        Me.New(pGridView, Nothing, Nothing, Nothing, pGridType)
    End Sub

    ''' <summary>
    ''' Freeze list only; the CloseUp handler is hooked, but it reads GridViewToExport, so a grid
    ''' must be set before the list is closed.
    ''' </summary>
    Sub New(ByVal pFreezeCombo As CheckedComboBoxEdit)
        Me.New(Nothing, Nothing, pFreezeCombo, Nothing)
    End Sub

    ''' <summary>
    ''' Builds a GridOperation with no grid yet; a grid assigned later through GridViewToExport
    ''' is passed on to it.
    ''' </summary>
    Sub New()
        Me.New(Nothing, Nothing, Nothing, Nothing)
    End Sub


    Public Property GridViewToExport() As Object
        Set(ByVal value As Object)
            moGridToExport = value
            ' Keeps GridOperation working on the same grid as this helper after the grid is
            ' replaced.
            If moGridOp IsNot Nothing Then moGridOp.Grid = value
        End Set
        Get
            Return moGridToExport
        End Get
    End Property
    Public Property StyleCombo() As ComboBoxEdit
        Set(ByVal value As ComboBoxEdit)
            moStyleCombo = value
        End Set
        Get
            Return moStyleCombo
        End Get
    End Property
    Public Property FreezeCombo() As CheckedComboBoxEdit
        Set(value As CheckedComboBoxEdit)
            moFreezeColsCombo = value
        End Set
        Get
            Return moFreezeColsCombo
        End Get
    End Property
    Public Property ExportCombo() As ComboBoxEdit
        Set(value As ComboBoxEdit)
            moExportCombo = value
        End Set
        Get
            Return moExportCombo
        End Get
    End Property
    Public ReadOnly Property GridOperation() As GridOperation
        Get
            Return moGridOp
        End Get
    End Property
    ''' <summary>
    ''' Default indexed property: helper(ExportInfo.Filter) returns "HTML Documents|*.html". Any
    ''' value other than Title, Filter or Extension returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property HTML(poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title : Return ExportData.GetValue(0, 0)
                Case ExportInfo.Filter : Return ExportData.GetValue(0, 1)
                Case ExportInfo.Extension : Return ExportData.GetValue(0, 2)
                Case Else : Return Nothing
            End Select
        End Get
    End Property
    Public ReadOnly Property XML(poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title : Return ExportData.GetValue(1, 0)
                Case ExportInfo.Extension : Return ExportData.GetValue(1, 2)
                Case ExportInfo.Filter : Return ExportData.GetValue(1, 1)
                Case Else : Return Nothing
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Unlike the other format properties, the argument is optional and its default 0 matches no
    ''' ExportInfo member. A bare EXCEL therefore returns a three-element String array of title,
    ''' filter and extension in that order, which fits the pcExportInfo parameter of ExportFile.
    ''' </summary>
    Public ReadOnly Property EXCEL(Optional ByVal poExpInfo As ExportInfo = 0) As Object
        Get
            Select Case poExpInfo
                Case ExportInfo.Title : Return ExportData.GetValue(2, 0)
                Case ExportInfo.Extension : Return ExportData.GetValue(2, 2)
                Case ExportInfo.Filter : Return ExportData.GetValue(2, 1)
                Case Else
                    Dim lat(2) As String
                    lat(0) = ExportData.GetValue(2, 0).ToString
                    lat(1) = ExportData.GetValue(2, 1).ToString
                    lat(2) = ExportData.GetValue(2, 2).ToString

                    Return lat
            End Select
        End Get
    End Property
    Public ReadOnly Property RTF(poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title : Return ExportData.GetValue(3, 0)
                Case ExportInfo.Extension : Return ExportData.GetValue(3, 2)
                Case ExportInfo.Filter : Return ExportData.GetValue(3, 1)
                Case Else : Return Nothing
            End Select
        End Get
    End Property
    Public ReadOnly Property PDF(poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title : Return ExportData.GetValue(4, 0)
                Case ExportInfo.Filter : Return ExportData.GetValue(4, 1)
                Case ExportInfo.Extension : Return ExportData.GetValue(4, 2)
                Case Else : Return Nothing
            End Select
        End Get
    End Property
    Public ReadOnly Property MHT(poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title : Return ExportData.GetValue(5, 0)
                Case ExportInfo.Extension : Return ExportData.GetValue(5, 2)
                Case ExportInfo.Filter : Return ExportData.GetValue(5, 1)
                Case Else : Return Nothing
            End Select
        End Get
    End Property
    Public ReadOnly Property TEXT(poExpInfo As ExportInfo) As String
        Get
            Select Case poExpInfo
                Case ExportInfo.Title : Return ExportData.GetValue(6, 0)
                Case ExportInfo.Extension : Return ExportData.GetValue(6, 2)
                Case ExportInfo.Filter : Return ExportData.GetValue(6, 1)
                Case Else : Return Nothing
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Fills the style list, then the export list, then hooks the freeze handler; each step returns
    ''' early when its control is Nothing.
    ''' </summary>
    Private Sub OnInitiliase()
        InitStyles()
        FillExportType()
        AddHandlers()
    End Sub

    Private Sub AddHandlers()
        If moFreezeColsCombo IsNot Nothing Then AddHandler moFreezeColsCombo.CloseUp, AddressOf CboFreezeColumn_CloseUp
    End Sub

    ''' <summary>
    ''' Called from Dispose so that the freeze list stops calling into this helper after disposal.
    ''' </summary>
    Private Sub RemoveHandlers()
        If moFreezeColsCombo IsNot Nothing Then RemoveHandler moFreezeColsCombo.CloseUp, AddressOf CboFreezeColumn_CloseUp
    End Sub


    ''' <summary>
    ''' Items are appended without clearing, and the constructor is the only caller, so the list
    ''' keeps one entry per ExportData row with matching index; index 0 (HTML) is selected. Errors
    ''' go to CatchOperations.
    ''' </summary>
    Private Sub FillExportType()
        If moExportCombo Is Nothing Then Exit Sub
        Try
            For i As Integer = 0 To ExportData.GetLength(0) - 1
                moExportCombo.Properties.Items.Add(ExportData.GetValue(i, 0))
            Next
            moExportCombo.SelectedIndex = 0
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the chosen full path, or an empty string when the user cancels or the dialog throws;
    ''' the dialog is disposed in every case.
    ''' </summary>
    Friend Function ShowSaveFileDialog(ByVal pctitle As String, ByVal pcFilter As String, Optional ByVal pcFileName As String = "Export") As String
        Dim lofile As New System.Windows.Forms.SaveFileDialog()
        Try
            lofile.Title = "Export To " & pctitle
            lofile.FileName = pcFileName
            lofile.Filter = pcFilter

            If (lofile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Return lofile.FileName
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return String.Empty
        Finally
            lofile.Dispose()
            lofile = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the list from scratch: a blank entry at index 0, then the format names. With three
    ''' names the list holds four items and index 1, the first name, is selected; with no names only
    ''' the blank remains and the selection is left unset.
    ''' </summary>
    Public Sub InitStyles(Optional ByVal pComboBox As ComboBoxEdit = Nothing)
        If pComboBox Is Nothing Then pComboBox = StyleCombo
        If pComboBox Is Nothing Then Exit Sub

        pComboBox.Properties.Items.Clear()

        With pComboBox
            .Properties.Items.Add(" ")
            .Properties.Items.AddRange(moGridOp.GridApperance.FormatNames)
            If .Properties.Items.Count > 1 Then .SelectedIndex = 1
        End With
    End Sub

    ''' <summary>
    ''' Returns False with no grid or when the dialog is cancelled, and True once ExportToFormat
    ''' returns. Title, filter and extension come from a three-element pcExportInfo when given.
    ''' Otherwise each separate argument that is null or empty falls back to the row chosen in
    ''' ExportCombo, or to row 0 (HTML) when there is no combo.
    ''' </summary>
    Public Function ExportFile(Optional ByVal pForFrmCore As Boolean = False, Optional ByVal pcTitle As String = Nothing, Optional ByVal pcFilter As String = Nothing, Optional ByVal pcExtension As String = Nothing, Optional ByVal pcExportInfo As String() = Nothing, Optional ByVal pcDefaultFileName As String = "Export") As Boolean
        Dim lcFileName, lcExtension, lcFileExt, lcDirName, lcFile, lcTitle, lcFilter As String
        Dim lnExportType As Integer
        If GridViewToExport Is Nothing Then Return False
        lnExportType = 0
        If ExportCombo IsNot Nothing Then lnExportType = ExportCombo.SelectedIndex

        lcTitle = String.Empty : lcFilter = String.Empty : lcExtension = String.Empty

        ' A pcExportInfo of any other length leaves all three values empty and also ignores
        ' pcTitle, pcFilter and pcExtension.
        If pcExportInfo IsNot Nothing Then
            If pcExportInfo.Length = 3 Then
                lcTitle = pcExportInfo(0)
                lcFilter = pcExportInfo(1)
                lcExtension = pcExportInfo(2)
            End If
        Else
            ' The ExportData lookup runs only when no override is passed, and then lnExportType
            ' must be a valid row.
            lcTitle = If(String.IsNullOrEmpty(pcTitle), ExportData.GetValue(lnExportType, 0).ToString, pcTitle)
            lcFilter = If(String.IsNullOrEmpty(pcFilter), ExportData.GetValue(lnExportType, 1).ToString, pcFilter)
            lcExtension = If(String.IsNullOrEmpty(pcExtension), ExportData.GetValue(lnExportType, 2).ToString, pcExtension)
        End If

        Dim lStartInfoFileName As String = String.Empty

        lcFileName = ShowSaveFileDialog(lcTitle, lcFilter, pcDefaultFileName)

        If lcFileName.Equals(String.Empty) Then Return False

        ' The path is split and rebuilt so the bare file name can be trimmed: "C:\out\ sales .pdf"
        ' becomes "C:\out\sales.pdf". The extension the user typed is kept, but the export format
        ' follows lcExtension.
        lcDirName = Path.GetDirectoryName(lcFileName)
        lcFile = Path.GetFileNameWithoutExtension(lcFileName)
        lcFileExt = Path.GetExtension(lcFileName)

        ExportFileInfo = New FileInfo("" & lcDirName & "\" & lcFile.Trim & lcFileExt & "")
        ' lStartInfoFileName starts empty, is passed to ExportToFormat, and is then used by
        ' OpenFile as the program to start.
        moGridOp.ExportToFormat(ExportFileInfo.FullName, lcExtension, lStartInfoFileName)

        ' Passing pForFrmCore as True skips the open prompt.
        If pForFrmCore = False Then OpenFile(lcFile, ExportFileInfo.FullName, lStartInfoFileName)
        Return True
    End Function

    ''' <summary>
    ''' Asks whether to open the exported file; on Yes it starts startinfofilename with the path as
    ''' its argument. A failure to start the process is reported through ZensatroShowMessage rather
    ''' than thrown.
    ''' </summary>
    Public Sub OpenFile(fileName As String, path As String, startinfofilename As String)

        If XtraMessageBox.Show("File Sucessfully Exported to : " + path + "." & vbNewLine &
                "Do you want to open this file ?",
                "Export To...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
            = Windows.Forms.DialogResult.Yes Then
            Dim psi As New ProcessStartInfo()
            Try
                psi.FileName = startinfofilename
                ' Quotes the path so that a path containing spaces reaches the program as a single
                ' argument.
                psi.Arguments = """" & path & """"
                Diagnostics.Process.Start(psi)
            Catch ex As Exception
                ZensatroShowMessage("Cannot find an application on your system suitable for opening the file with exported data.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            Finally
                psi = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs when the freeze list closes. The query is deferred, so it is evaluated after every
    ''' column has been reset. Each checked item's Value is used as the key into the grid's Columns
    ''' and that column is fixed to the left, so all unchecked columns end up unfixed.
    ''' </summary>
    Private Sub CboFreezeColumn_CloseUp(sender As Object, e As CloseUpEventArgs)
        Dim loSel = From chkitem As CheckedListBoxItem In FreezeCombo.Properties.Items
                    Where chkitem.CheckState = Windows.Forms.CheckState.Checked

        For Each item As GridColumn In GridViewToExport.Columns
            item.Fixed = FixedStyle.None
        Next

        For Each chkitem As CheckedListBoxItem In loSel
            With GridViewToExport.Columns(chkitem.Value)
                .fixed = FixedStyle.Left
            End With
        Next
    End Sub

    ''' <summary>
    ''' With disposing True, unhooks CloseUp, disposes the GridOperation and drops ExportFileInfo;
    ''' the grid and the combo controls are not disposed here.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.RemoveHandlers()
                If Me.moGridOp IsNot Nothing Then
                    Me.moGridOp.Dispose()
                End If
                Me.ExportFileInfo = Nothing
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
    ''' <summary>
    ''' Selector for the per-format properties; no member is 0, which is what sends EXCEL's default
    ''' argument to its Case Else.
    ''' </summary>
    Enum ExportInfo
        Title = 5
        Filter = 6
        Extension = 7
    End Enum
End Class
