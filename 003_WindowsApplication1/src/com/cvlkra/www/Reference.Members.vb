' The CVL KRA client's (Reference.vb) delegates of its Completed events and the event arguments of the six operations
' whose classes no file holds (the delegates stand in DataProxy/Reference.3.vb, another version of IDataService that
' stays out): each result is the operation's return value, as GetPasswordCompletedEventArgs gives its own.
Namespace com.cvlkra.www

    Public Delegate Sub GetPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As GetPasswordCompletedEventArgs)
    Public Delegate Sub GetPanStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetPanStatusCompletedEventArgs)
    Public Delegate Sub RTAPANDataDownloadCompletedEventHandler(ByVal sender As Object, ByVal e As RTAPANDataDownloadCompletedEventArgs)
    Public Delegate Sub RTAPANDataDownload_XMLDocCompletedEventHandler(ByVal sender As Object, ByVal e As RTAPANDataDownload_XMLDocCompletedEventArgs)
    Public Delegate Sub InsertUpdateKYCRecordCompletedEventHandler(ByVal sender As Object, ByVal e As InsertUpdateKYCRecordCompletedEventArgs)
    Public Delegate Sub InteropBulkInquiryCompletedEventHandler(ByVal sender As Object, ByVal e As InteropBulkInquiryCompletedEventArgs)
    Public Delegate Sub InteropBulkResponseCompletedEventHandler(ByVal sender As Object, ByVal e As InteropBulkResponseCompletedEventArgs)
    Public Delegate Sub SolicitPANDetailsFetchALLKRACompletedEventHandler(ByVal sender As Object, ByVal e As SolicitPANDetailsFetchALLKRACompletedEventArgs)

    ' The results of an operation's call: Result is its return value, read as GetPasswordCompletedEventArgs reads its own.
    Public MustInherit Class CompletedEventArgs(Of T)
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private ReadOnly results() As Object
        Protected Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As T
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), T)
            End Get
        End Property
    End Class

    Public Class RTAPANDataDownloadCompletedEventArgs
        Inherits CompletedEventArgs(Of String)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class RTAPANDataDownload_XMLDocCompletedEventArgs
        Inherits CompletedEventArgs(Of System.Xml.XmlNode)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class InsertUpdateKYCRecordCompletedEventArgs
        Inherits CompletedEventArgs(Of System.Xml.XmlNode)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class InteropBulkInquiryCompletedEventArgs
        Inherits CompletedEventArgs(Of System.Xml.XmlNode)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class InteropBulkResponseCompletedEventArgs
        Inherits CompletedEventArgs(Of System.Xml.XmlNode)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class SolicitPANDetailsFetchALLKRACompletedEventArgs
        Inherits CompletedEventArgs(Of System.Xml.XmlNode)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

End Namespace
