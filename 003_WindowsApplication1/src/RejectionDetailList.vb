''' <summary>
''' Collects one RejectionDetail per exchange load and turns them into a single deduplicated
''' rejection table. Callers fill the list through either Add overload. GetRejDataAllExch then
''' merges every detail's rejection rows and collapses them to one row per client code and exchange
''' pair. Each RejectionDetail works out its counts, status flag and summary text on every read,
''' from the stored message's "SUCCESS :" or "ERROR :" marker, the total record count and the row
''' count of its rejection table. Dispose releases the detail tables and the combined table.
''' </summary>
Friend Class RejectionDetailList
    Implements IDisposable

    Public duplicate As Boolean = False
    ''' <summary>
    ''' After Dispose this is Nothing, so any later Add or Count call throws.
    ''' </summary>
    Friend RejectionList As List(Of RejectionDetail) = New List(Of RejectionDetail)
    Dim CompleteRejectionData As DataTable = Nothing
    Dim CompleteRejectionData1 As DataTable = Nothing

    Friend Class RejectionDetail
        Private _success As String
        Private _Exchange As String
        Private _Message As String
        Private _DumpFileName As String
        Private _RejectionData As DataTable
        Private _TotalRecord As Integer = 0
        Private _SuccessCount As Integer = 0
        Private _FailedCount As Integer = 0

        ''' <summary>
        ''' pcMsg must not be Nothing, because every derived property below calls Contains on the
        ''' stored message.
        ''' </summary>
        Public Sub New(ByVal pcExchange As String, ByVal pcMsg As String, ByVal pcDumpFileName As String, ByVal poRejectData As DataTable, ByVal pnTotalRecord As Integer)
            Me.Exchange = pcExchange : Me.Message = pcMsg : Me.DumpFileName = pcDumpFileName : Me.RejectionData = poRejectData : Me.TotalRecord = pnTotalRecord
        End Sub

        ''' <summary>
        ''' Gives "Y" only when the message has "SUCCESS :" and at least one record succeeded. Every
        ''' other case, including a message with "ERROR :", gives "N".
        ''' </summary>
        Public ReadOnly Property Success() As String
            Get
                If _Message.Contains("SUCCESS :") AndAlso Me.SuccessCount > 0 Then
                    _success = "Y"
                ElseIf _Message.Contains("ERROR :") Then
                    _success = "N"
                ElseIf _Message.Contains("SUCCESS :") AndAlso Me.SuccessCount = 0 Then
                    _success = "N"
                Else
                    _success = "N"
                End If
                Return _success
            End Get
        End Property

        Public Property Exchange() As String
            Get
                Return _Exchange
            End Get
            Set(ByVal value As String)
                _Exchange = value
            End Set
        End Property

        ''' <summary>
        ''' The getter never returns the stored text; it maps it to one of four fixed summaries, and
        ''' only the setter ever sees the raw message. For example, "SUCCESS : ..." with 10 records
        ''' and 3 rejected rows gives "Some Records Rejected in File/Report".
        ''' </summary>
        Public Property Message() As String
            Get
                Dim lcRetVal As String = String.Empty
                If _Message.Contains("SUCCESS :") AndAlso Me.SuccessCount > 0 Then
                    lcRetVal = "Some Records Rejected in File/Report"
                ElseIf _Message.Contains("SUCCESS :") AndAlso Me.SuccessCount = 0 Then
                    lcRetVal = "Duplicate file or All Records Rejected in File/Report"
                ElseIf _Message.Contains("ERROR :") Then
                    lcRetVal = "Duplicate file or All Records Rejected in File/Report"
                ElseIf Me.SuccessCount = 0 And Me.FailedCount = 0 Then
                    lcRetVal = "Nothing to process or Already Processed Or File/Report Not Found in Directory"
                Else
                    lcRetVal = "Duplicate file or All Records Rejected in File/Report"
                End If
                Return lcRetVal
            End Get
            Set(ByVal value As String)
                _Message = value
            End Set
        End Property
        Public Property DumpFileName() As String
            Get
                Return _DumpFileName
            End Get
            Set(ByVal value As String)
                _DumpFileName = value
            End Set
        End Property
        Public Property RejectionData() As System.Data.DataTable
            Get
                Return _RejectionData
            End Get
            Set(ByVal value As System.Data.DataTable)
                _RejectionData = value
            End Set
        End Property
        Public Property TotalRecord() As Integer
            Get
                Return _TotalRecord
            End Get
            Set(ByVal value As Integer)
                _TotalRecord = value
            End Set
        End Property
        ''' <summary>
        ''' With a marker, successes are the total minus the rejected rows, so 10 records and 3 rows
        ''' give 7. Without a marker, no record counts as successful.
        ''' </summary>
        Public ReadOnly Property SuccessCount() As Integer
            Get
                If _Message.Contains("SUCCESS :") Or _Message.Contains("ERROR :") Then
                    _SuccessCount = _TotalRecord - Me.FailedCount
                Else
                    _SuccessCount = 0
                End If
                Return _SuccessCount
            End Get
        End Property
        Public ReadOnly Property FailedCount() As Integer
            Get
                If _Message.Contains("SUCCESS :") Or _Message.Contains("ERROR :") Then
                    ' With no rejection table, the previous value is kept, which is 0 unless an
                    ' earlier read set it.
                    If RejectionData IsNot Nothing Then
                        _FailedCount = RejectionData.Rows.Count
                    End If
                Else
                    ' Without either marker the whole load counts as failed.
                    _FailedCount = Me._TotalRecord
                End If
                Return _FailedCount
            End Get
        End Property


    End Class

    Sub New()
        
    End Sub
    Friend Function Count()
        Return RejectionList.Count
    End Function

    ''' <summary>
    ''' Rebuilds the combined table on every call. If an exception is thrown, it is logged and the
    ''' function returns Nothing.
    ''' </summary>
    Friend Function GetRejDataAllExch() As DataTable
        Try
            CombineRejectionDatatable()
            Return CompleteRejectionData
        Catch ex As Exception
            LogWrite(ex, Nothing)
        End Try
    End Function
    Friend Sub Add(ByVal poRejectDetail As RejectionDetail)
        RejectionList.Add(poRejectDetail)
    End Sub
    Friend Sub Add(ByVal pcExchange As String, ByVal pcMsg As String, ByVal pcDumpFileName As String, ByVal poRejectData As DataTable, ByVal pnTotalRecord As Integer)
        Dim loRejectDetail As RejectionDetail = New RejectionDetail(pcExchange, pcMsg, pcDumpFileName, poRejectData, pnTotalRecord)
        RejectionList.Add(loRejectDetail)
    End Sub
    Private Sub CombineRejectionDatatable()
        CompleteRejectionData = New DataTable
        CompleteRejectionData1 = New DataTable
        ' The first detail's table supplies the schema. If that table is missing, the result is an
        ' empty table with no columns, even when later details have rows.
        If RejectionList.Count > 0 AndAlso RejectionList(0).RejectionData IsNot Nothing Then
            ' Clone copies only the columns, so rows enter solely through the Merge calls below.
            CompleteRejectionData1 = RejectionList.Item(0).RejectionData.Clone
            For Each loItem As RejectionDetail In RejectionList
                If loItem.RejectionData Is Nothing Then
                Else
                    CompleteRejectionData1.Merge(loItem.RejectionData)
                End If
            Next
            ' Produces one entry per distinct CLIENTCODE and Exchange pair, taking the first row's
            ' values for the other columns; two rows for A/NSE and one for A/BSE give two entries.
            ' Every merged table must have these seven string columns.
            Dim duplicateRows = (From x In CompleteRejectionData1.AsEnumerable()
                                 Group By Key = (x.Field(Of String)("CLIENTCODE"), x.Field(Of String)("Exchange")) Into grp = Group
                                  Select New With
                                  {
                                      .CLIENTCODE = Key.Item1,
                                      .Exchange = grp.Select(Function(x) x.Field(Of String)("Exchange")).FirstOrDefault,
                                      .CLIENTNAME = grp.Select(Function(x) x.Field(Of String)("CLIENTNAME")).FirstOrDefault,
                                      .FIRMNUMBER = grp.Select(Function(x) x.Field(Of String)("FIRMNUMBER")).FirstOrDefault,
                                      .ERRORDESC = grp.Select(Function(x) x.Field(Of String)("ERRORDESC")).FirstOrDefault,
                                      .FORMCODE = grp.Select(Function(x) x.Field(Of String)("FORMCODE")).FirstOrDefault,
                                      .UCCCODE = grp.Select(Function(x) x.Field(Of String)("UCCCODE")).FirstOrDefault
                                  }).ToList()

            ' Starts again from the merged schema with no rows, so only the grouped entries end up
            ' in the result.
            CompleteRejectionData = CompleteRejectionData1.Clone
            For Each duplicateRow In duplicateRows
                Dim dr = CompleteRejectionData.NewRow()
                dr("CLIENTCODE") = duplicateRow.CLIENTCODE
                dr("Exchange") = duplicateRow.Exchange
                dr("CLIENTNAME") = duplicateRow.CLIENTNAME
                dr("FIRMNUMBER") = duplicateRow.FIRMNUMBER
                dr("ERRORDESC") = duplicateRow.ERRORDESC
                dr("FORMCODE") = duplicateRow.FORMCODE
                dr("UCCCODE") = duplicateRow.UCCCODE
                ' Values are placed by position, so the table's column order must match this
                ' CLIENTCODE-to-UCCCODE order.
                Dim Dumm = CompleteRejectionData.Rows.Add({duplicateRow.CLIENTCODE, duplicateRow.Exchange, duplicateRow.CLIENTNAME, duplicateRow.FIRMNUMBER, duplicateRow.ERRORDESC, duplicateRow.FORMCODE, duplicateRow.UCCCODE})
            Next
        End If
    End Sub

    Private disposedValue As Boolean
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Tables handed in through Add are disposed here, so callers must not reuse them
                ' afterwards.
                For Each loItem As RejectionDetail In RejectionList
                    If loItem.RejectionData IsNot Nothing Then
                        loItem.RejectionData.Dispose()
                    End If
                Next
                Me.RejectionList = Nothing
                If CompleteRejectionData IsNot Nothing Then
                    CompleteRejectionData.Dispose()
                End If
            End If
            Me.disposedValue = True
        End If
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
