''' <summary>
''' Collects one RejectionDetail per exchange, holding the exchange, a raw status message, a dump
''' file name, a rejection table and a total record count, and can merge all rejection tables into
''' one DataTable. RejectionDetail works out its status flag, display message and success and failed
''' counts on each read. It does this from the markers "99Success" or "99Not Success" in the stored
''' message and from the row count of its rejection table. Disposing the list disposes each non-null
''' rejection table held by its entries, and the merged table.
''' </summary>
Friend Class RejectionDetailList : Implements IDisposable
#Region "Class Declarations"

    Friend RejectionList As List(Of RejectionDetail) = New List(Of RejectionDetail)

    Dim CompleteRejectionData As DataTable = Nothing
#End Region

#Region "Property"
#End Region


#Region "Internal Functions"
    Friend Function Count()
        Return RejectionList.Count
    End Function
    ''' <summary>
    ''' Rebuilds the merged table on each call, so entries added since the last call are included.
    ''' If an exception is handled by CatchOperations, the function returns Nothing.
    ''' </summary>
    Friend Function GetRejDataAllExch() As DataTable
        Try
            Call CombineRejectionDatatable()
            GetRejDataAllExch = CompleteRejectionData
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Function
    Friend Sub Add(ByVal poRejectDetail As RejectionDetail)
        RejectionList.Add(poRejectDetail)
    End Sub
    ''' <summary>
    ''' pcMsg is the raw text that the Success, SuccessCount and FailedCount properties search for
    ''' markers. The Message getter never returns it directly.
    ''' </summary>
    Friend Sub Add(ByVal pcExchange As String, ByVal pcMsg As String, ByVal pcDumpFileName As String, ByVal poRejectData As DataTable, ByVal pnTotalRecord As Integer)
        Dim loRejectDetail As New RejectionDetail(pcExchange, pcMsg, pcDumpFileName, poRejectData, pnTotalRecord)
        RejectionList.Add(loRejectDetail)
    End Sub

    ''' <summary>
    ''' The first entry with a rejection table supplies the schema; if no entry has one the result
    ''' is an empty table without columns.
    ''' </summary>
    Private Sub CombineRejectionDatatable()
        CompleteRejectionData = New DataTable
        Dim loFirstRej As RejectionDetail = RejectionList.Find(Function(r) r.RejectionData IsNot Nothing)
        If loFirstRej IsNot Nothing Then
            ' Clone copies the schema only. The loop below merges the first table's rows as well,
            ' so they are not lost. For example, tables of 3 and 2 rows give 5 rows, unless the
            ' schema has a primary key, in which case rows with equal keys are combined.
            CompleteRejectionData = loFirstRej.RejectionData.Clone

            For Each lSingleRej As RejectionDetail In RejectionList
                If lSingleRej.RejectionData Is Nothing Then Continue For
                CompleteRejectionData.Merge(lSingleRej.RejectionData)
            Next
        End If
    End Sub
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' The list owns the tables passed to Add, so they are disposed here even if a
                ' caller still references them.
                For Each lrd As RejectionDetail In RejectionList
                    If Not lrd.RejectionData Is Nothing Then lrd.RejectionData.Dispose()
                Next
                RejectionList = Nothing
                If Not CompleteRejectionData Is Nothing Then CompleteRejectionData.Dispose()
            End If

        End If
        ' Set even when disposing is False, so any later call does nothing.
        disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
    Friend Class RejectionDetail
        Sub New(ByVal pcExchange As String, ByVal pcMsg As String, ByVal pcDumpFileName As String, ByVal poRejectData As DataTable, pnTotalRecord As Integer)
            Exchange = pcExchange
            Message = pcMsg
            DumpFileName = pcDumpFileName
            RejectionData = poRejectData
            TotalRecord = pnTotalRecord
        End Sub
        Private _success As String
        Private _Exchange As String
        Private _Message As String
        Private _DumpFileName As String
        Private _RejectionData As DataTable
        Private _TotalRecord As Integer = 0
        Private _SuccessCount As Integer = 0
        Private _FailedCount As Integer = 0

        ''' <summary>
        ''' Returns "1" only when the message has "99Success" and SuccessCount is above zero. For
        ''' example, "99Success" with 10 total records and 10 rejection rows gives SuccessCount 0,
        ''' so the result is "0".
        ''' </summary>
        ReadOnly Property Success As String
            Get
                If _Message.Contains("99Success") AndAlso SuccessCount > 0 Then
                    _success = "1"
                ElseIf _Message.Contains("99Not Success") Then
                    _success = "0"
                ElseIf _Message.Contains("99Success") AndAlso SuccessCount = 0 Then
                    _success = "0"
                Else
                    _success = "0"
                End If
                Success = _success
            End Get
        End Property

        Property Exchange() As String
            Get
                Exchange = _Exchange
            End Get
            Set(value As String)
                _Exchange = value
            End Set
        End Property
        ''' <summary>
        ''' Maps the stored marker and counts to display text. The "No Data Found" branch is reached
        ''' only without a marker; FailedCount then equals TotalRecord, so it applies only when
        ''' TotalRecord is 0.
        ''' </summary>
        Property Message() As String
            Get
                Dim _NewMessage As String = String.Empty
                If _Message.Contains("99Success") AndAlso SuccessCount > 0 Then
                    _NewMessage = "File Generated Succesfully. "
                ElseIf _Message.Contains("99Success") AndAlso SuccessCount = 0 Then
                    _NewMessage = "Unable to generate Ucc File. "
                ElseIf _Message.Contains("99Not Success") Then
                    _NewMessage = "Unable to generate Ucc File. "
                ElseIf SuccessCount = 0 And FailedCount = 0 Then
                    _NewMessage = "No Data Found to generate Ucc File. "
                Else
                    _NewMessage = "Unable to generate Ucc File. "
                End If

                Message = _NewMessage
            End Get
            Set(value As String)
                _Message = value
            End Set
        End Property
        Property DumpFileName() As String
            Get
                DumpFileName = _DumpFileName
            End Get
            Set(value As String)
                _DumpFileName = value
            End Set
        End Property
        Property RejectionData() As DataTable
            Get
                RejectionData = _RejectionData
            End Get
            Set(value As DataTable)
                _RejectionData = value
            End Set
        End Property
        Property TotalRecord() As Integer
            Get
                TotalRecord = _TotalRecord
            End Get
            Set(value As Integer)
                _TotalRecord = value
            End Set
        End Property
        ReadOnly Property SuccessCount() As Integer
            Get
                ' With a marker, the count is total minus rejected. For example, 10 records and 3
                ' rejection rows give 7.
                If _Message.Contains("99Success") Or _Message.Contains("99Not Success") Then
                    _SuccessCount = _TotalRecord - FailedCount
                Else
                    _SuccessCount = 0
                End If
                SuccessCount = _SuccessCount
            End Get
        End Property
        ReadOnly Property FailedCount() As Integer
            Get
                If _Message.Contains("99Success") Or _Message.Contains("99Not Success") Then
                    ' When RejectionData is Nothing, the previously computed _FailedCount is kept,
                    ' which is 0 until a table has been counted.
                    If Not RejectionData Is Nothing Then _FailedCount = RejectionData.Rows.Count
                Else
                    ' With no marker, every record counts as failed.
                    _FailedCount = _TotalRecord
                End If
                FailedCount = _FailedCount
            End Get
        End Property
    End Class
End Class
