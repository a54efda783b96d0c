Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Design
Imports System.IO
Imports DevExpress.XtraPrinting
Public Class GridOperation
    Implements IDisposable

#Region "Private Variable"
    ''' <summary>
    ''' This field stores either XtraGrid.GridView or XtraVGrid.VGridControl object
    ''' XtraVGrid.VGridControl is used when the XtraVGrid.VGridControl is to be 
    ''' passed along to the Constructor. To use the specific functionality of 
    ''' XtraGrid.GridView, XtraVGrid.VGridControl should be typecasted into 
    ''' GridView object
    ''' </summary>
    Private moGrid As Object = Nothing

    Private mGridType As GridType

    ''' <summary>
    ''' 1. The XtraGrid Control which has to be formatted for the Print has a control specific
    '''    appearance setting. These settings can be done in the DevExpress XtraGrid IDE from the 
    '''    user interface or from the code
    '''	2.	The file created from the user interface has .xal extension. It can be converted to 
    '''      key pair string which can be parsed as parameter in to the xtragrid.taggedstring
    ''' </summary>
    Private moAppearance As Object = Nothing

    'To detect redundant calls
    Private disposedValue As Boolean = False        
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Assigns the value to the moGrid Field
    ''' </summary>
    ''' <param name="poGrid">The Grid</param>
    Public Sub New(ByVal poGrid As Object, Optional ByVal pGridType As GridType = GridType.GridView)
        MyBase.New()
        ' The grid type must be set before InitializeAppearance, because that method chooses which
        ' XAppearances class to create from it.
        Me.GridControlType = pGridType
        Grid = poGrid
        Call InitializeAppearance()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Property to get/set the XtraGrid.GridView or XtraVGrid.VGridControl object
    ''' </summary>
    ''' <value>moGrid as XtraGrid or VGridControl</value>
    Public Property Grid() As Object
        Get
            ' Any GridType value other than VGridControl is treated as a GridView.
            If Me.IsVGridControl = False Then
                'XtraGrid.GridView Object is returned
                Return TryCast(moGrid, DevExpress.XtraGrid.Views.Grid.GridView)
            Else
                'Here,moGrid field contains XtraVGrid object
                Return TryCast(moGrid, DevExpress.XtraVerticalGrid.VGridControl)
            End If
        End Get
        Set(ByVal Value As Object)
            moGrid = Value
        End Set
    End Property

    ''' <summary>
    ''' Property to get specify the type of Grid. A GridType enumeration is returned / specified
    ''' </summary>
    ''' <value>Return the Control Type (XtraGrid / XtraVGrid)</value>
    Public Property GridControlType() As GridType
        Get
            Return mGridType
        End Get
        Set(ByVal Value As GridType)
            mGridType = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Grid Appearance object. This object helps to format the way the 
    ''' control is displayed in Report
    ''' </summary>
    Public Property GridApperance() As Object
        Get
            If Me.IsVGridControl = False Then
                ' The cast type must match what InitializeAppearance created. Changing
                ' GridControlType afterwards does not reload the appearance, so this returns
                ' Nothing.
                Return TryCast(moAppearance, DevExpress.XtraGrid.Design.XAppearances)
            Else
                Return TryCast(moAppearance, DevExpress.XtraVerticalGrid.Design.XAppearances)
            End If
        End Get
        Set(ByVal Value As Object)
            moAppearance = Value
        End Set
    End Property

    Public ReadOnly Property IsVGridControl() As Boolean
        Get
            Return Me.GridControlType.Equals(GridType.VGridControl)
        End Get
    End Property

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' The XtraGrid Control which has to be formatted for the Print has a control specific
    ''' appearance setting. These settings can be done in the DevExpress XtraGrid IDE from the 
    ''' user interface or from the code
    ''' </summary>
    Private Sub InitializeAppearance()
        If IsVGridControl = False Then
            moAppearance = New XAppearances(System.Windows.Forms.Application.StartupPath & "\Configuration\VGridStyle.xap")
        Else
            moAppearance = New DevExpress.XtraVerticalGrid.Design.XAppearances(System.Windows.Forms.Application.StartupPath & "\Configuration\VGridStyle.xap")
        End If
        'Appearance file can be stored locally under the Configuration Folder
        ' is stored as a Shared Folder or else the file can be embedded as a resource from the Database

    End Sub

    ''' <summary>
    ''' Export Grid to Excel Format
    ''' </summary>
    ''' <param name="PFileName">Filename</param>
    ''' <param name="PExtension">File Extension</param>
    ''' <param name="pStartInfo">Open Folder if succesful,Show File if </param>
    Public Sub ExportToFormat(ByVal PFileName As String, ByVal PExtension As String, ByRef pStartInfo As String)
        ' Grid casts by GridControlType, so an object that does not match that type also ends up
        ' here and nothing is exported.
        If (Grid Is Nothing) Then
            Exit Sub
        End If

        Dim loDs As DataSet = Nothing
        Try
            ' Option Compare Text makes these comparisons case-insensitive, so "XLS", "csv" or
            ' "Txt" also match. An unlisted extension writes nothing and leaves pStartInfo
            ' unchanged.
            If PExtension = "xls" Then
                ' Grid is Object, so these export calls are late-bound. A method missing on the
                ' runtime object only fails at run time, and that failure is caught and logged
                ' below.
                Grid.ExportToXls(PFileName)
                pStartInfo = "Open Folder"
            ElseIf PExtension = "html" Then
                Grid.ExportToHtml(PFileName)
                pStartInfo = "Show File"
            ElseIf PExtension = "xml" Then
                'Data is not getting printed when Xsl file is of version 1.0

                'The Below code works perfectly
                loDs = New Data.DataSet("Temp")
                ' This requires DataSource to be a DataView. Otherwise Nothing is added, which
                ' throws. A table that already belongs to another DataSet also throws.
                loDs.Tables.Add(TryCast(Grid.DataSource, DataView).Table)
                Dim loSW As New System.IO.StreamWriter(PFileName)
                loSW.Write(loDs.GetXml)
                loSW.Dispose()
                pStartInfo = "Open Folder"
            ElseIf PExtension = "CSV" Then
                Grid.ExportToCsv(PFileName)
                pStartInfo = "Show File"
            ElseIf PExtension = "mht" Then
                Grid.ExportToMht(PFileName)
                pStartInfo = "Open Folder"
            ElseIf PExtension = "rtf" Then
                Grid.ExportToRtf(PFileName)
                pStartInfo = "Open Folder"
            ElseIf PExtension = "TXT" Then
                Grid.ExportToText(PFileName)
                pStartInfo = "Open Folder"
            End If
        Catch ex As Exception
            ' Errors are logged and swallowed, so the caller gets no exception and pStartInfo may
            ' still hold its incoming value.
            ErrorLog.CreateLog(ex, Nothing)
        Finally
            ' This runs on every path, so the temporary DataSet from the XML branch is always
            ' released.
            If (loDs IsNot Nothing) Then
                loDs.Dispose()
            End If
            loDs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fill the Freeze Columns CheckedComboBox with the Grid View Column Name
    ''' </summary>
    ''' <param name="pFreezeComboBox"></param>
    Public Sub FillFreezeColumns(ByVal pFreezeComboBox As CheckedComboBoxEdit)
        If moGrid Is Nothing Then
            Exit Sub
        End If
        If Me.IsVGridControl = True Then
            Exit Sub
        End If

        ' This only rejects a GridView with no columns. Rows are not checked.
        If CheckRecordPresent() = False Then
            Exit Sub
        End If
        If pFreezeComboBox Is Nothing Then
            Exit Sub
        End If
        ' Clearing first keeps repeated calls from adding the same field names twice.
        If pFreezeComboBox.Properties.Items.Count > 0 Then
            pFreezeComboBox.Properties.Items.Clear()
        End If

        'Add the Grid ColumnNames to the Check Combo Box
        Dim loAdvColumns As DevExpress.XtraGrid.Columns.GridColumnCollection
        loAdvColumns = CType(moGrid.Columns, DevExpress.XtraGrid.Columns.GridColumnCollection)
        ' FieldName is used, not the caption, so the picker shows data field names. The query only
        ' runs at ToArray.
        Dim loColumns As IEnumerable(Of String) = loAdvColumns.Select(Function(column As DevExpress.XtraGrid.Columns.GridColumn) column.FieldName)

        If loColumns IsNot Nothing Then
            pFreezeComboBox.Properties.Items.AddRange(loColumns.ToArray)
        End If

    End Sub

    Public Function CheckRecordPresent() As Boolean
        If Me.IsVGridControl = True Then
            ' A vertical grid always counts as having records here.
            Return True
        Else
            If moGrid.Columns.Count = 0 Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

#End Region

#Region " IDisposable Support "

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only the appearance reference is dropped. The grid passed in is not disposed by
                ' this class.
                moAppearance = Nothing
            End If

            Me.disposedValue = True
        End If
    End Sub
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose(Boolean) method, so leave this code as is.
        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub
#End Region

#Region " Enumeration "

    ''' <summary>
    ''' Select the Type of Control to be Assigned to the GridOperation
    ''' Class
    ''' </summary>
    Public Enum GridType
        GridView = 5
        VGridControl = 7
    End Enum
#End Region


End Class
