' Calls a remote SOAP web service that offers eight operations, and exposes each operation in a
' blocking form and an event-based asynchronous form. A blocking method sends its arguments
' through Invoke and casts the first returned object to the declared type. An Async overload binds
' that operation's callback field on first use and calls InvokeAsync. On completion, the base
' class calls the matching private On…Completed handler, which wraps the results in a typed
' event-args object and raises the public event. The shadowed Url and UseDefaultCredentials
' properties share one flag, so credentials enabled automatically for a local endpoint are
' switched off again when the URL moves elsewhere, unless a caller set them.
Option Strict On
Option Explicit On


Namespace com.cvlkra.www
    
    ''' <summary>
    ''' Every operation below is sent document/literal with wrapped parameters, in the namespace
    ''' given by this binding attribute, so the request and response elements carry that namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PANInquirySoap", [Namespace]:="https://www.cvlkra.com/")>  _
    Public Class PANInquiry
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of the eight callback fields stays Nothing until the first Async call for its
        ''' operation, then holds one delegate reused for every later call of that operation.
        ''' </summary>
        Private GetPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPanStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RTAPANDataDownloadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RTAPANDataDownload_XMLDocOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertUpdateKYCRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InteropBulkInquiryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InteropBulkResponseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SolicitPANDetailsFetchALLKRAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has chosen UseDefaultCredentials, or once the constructor found a
        ''' non-local URL; False only while the value was set automatically for a local endpoint,
        ''' which lets the Url setter undo it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The URL comes from application settings and is assigned through the shadowed Url
        ''' property, so its setter logic already runs during construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.ZENSATRO_com_cvlkra_www_PANInquiry
            ' The assignment to UseDefaultCredentials goes through the shadowed setter, which sets
            ' the flag to True. The flag must therefore be reset to False after it, or a later URL
            ' change could never switch the automatic credentials off.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' For example, a settings URL on localhost port 8080 passes the local check, so
                ' default credentials are turned on and marked as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also correct credentials that
        ''' were enabled only because the old endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the credentials were
                ' not set explicitly, and the new URL is not local. Moving from localhost:8080 to
                ' a remote host turns them off, while moving between two local URLs keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, not the shadowed one, so the flag stays
                    ' False and the choice still counts as automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even of the current value, marks the choice as
        ''' explicit, and the Url setter will no longer change it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised only from its private On…Completed handler, once per asynchronous
        ''' call. When no handler is attached at completion time, the outcome, including any error,
        ''' is dropped.
        ''' </summary>
        Public Event GetPasswordCompleted As GetPasswordCompletedEventHandler
        
        Public Event GetPanStatusCompleted As GetPanStatusCompletedEventHandler
        
        Public Event RTAPANDataDownloadCompleted As RTAPANDataDownloadCompletedEventHandler
        
        Public Event RTAPANDataDownload_XMLDocCompleted As RTAPANDataDownload_XMLDocCompletedEventHandler
        
        Public Event InsertUpdateKYCRecordCompleted As InsertUpdateKYCRecordCompletedEventHandler
        
        Public Event InteropBulkInquiryCompleted As InteropBulkInquiryCompletedEventHandler
        
        Public Event InteropBulkResponseCompleted As InteropBulkResponseCompletedEventHandler
        
        Public Event SolicitPANDetailsFetchALLKRACompleted As SolicitPANDetailsFetchALLKRACompletedEventHandler
        
        ''' <summary>
        ''' Blocks until the service replies; transport and SOAP faults surface as exceptions from
        ''' Invoke. The two arguments are sent in this order as child elements of the wrapped
        ''' request. The first result is cast to String, which under Option Strict throws if the
        ''' reply holds another type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/GetPassword", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPassword(ByVal password As String, ByVal PassKey As String) As String
            Dim results() As Object = Me.Invoke("GetPassword", New Object() {password, PassKey})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so completions of concurrent calls started through
        ''' this overload cannot be told apart, and CancelAsync has no distinct key for them.
        ''' </summary>
        Public Overloads Sub GetPasswordAsync(ByVal password As String, ByVal PassKey As String)
            Me.GetPasswordAsync(password, PassKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user state travels with the call and comes back in the event args; it is also the
        ''' key that CancelAsync matches.
        ''' </summary>
        Public Overloads Sub GetPasswordAsync(ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.GetPasswordOperationCompleted Is Nothing) Then
                Me.GetPasswordOperationCompleted = AddressOf Me.OnGetPasswordOperationCompleted
            End If
            Me.InvokeAsync("GetPassword", New Object() {password, PassKey}, Me.GetPasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion object as Object, to fit the SendOrPostCallback
        ''' signature.
        ''' </summary>
        Private Sub OnGetPasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPasswordCompletedEvent) Is Nothing) Then
                ' The cast is expected to succeed because InvokeAsync passes
                ' InvokeCompletedEventArgs to this callback; the results, error, cancel flag and
                ' user state are copied across unchanged.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPasswordCompleted(Me, New GetPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the five arguments in this order and returns the reply as an XmlNode, leaving its
        ''' parsing to the caller. The same user name, position code, password and pass key order
        ''' recurs in every operation below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/GetPanStatus", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPanStatus(ByVal panNo As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String) As System.Xml.XmlNode
            ' The result array from Invoke is indexed at zero only; any further results in the
            ' reply are ignored.
            Dim results() As Object = Me.Invoke("GetPanStatus", New Object() {panNo, userName, PosCode, password, PassKey})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetPanStatusAsync(ByVal panNo As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String)
            Me.GetPanStatusAsync(panNo, userName, PosCode, password, PassKey, Nothing)
        End Sub
        
        Public Overloads Sub GetPanStatusAsync(ByVal panNo As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.GetPanStatusOperationCompleted Is Nothing) Then
                Me.GetPanStatusOperationCompleted = AddressOf Me.OnGetPanStatusOperationCompleted
            End If
            Me.InvokeAsync("GetPanStatus", New Object() {panNo, userName, PosCode, password, PassKey}, Me.GetPanStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPanStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPanStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPanStatusCompleted(Me, New GetPanStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the request as an XML string and returns the reply as a string, whereas the
        ''' _XMLDoc variant below takes the same five inputs but returns an XmlNode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/RTAPANDataDownload", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RTAPANDataDownload(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String) As String
            Dim results() As Object = Me.Invoke("RTAPANDataDownload", New Object() {inputXML, userName, PosCode, password, PassKey})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RTAPANDataDownloadAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String)
            Me.RTAPANDataDownloadAsync(inputXML, userName, PosCode, password, PassKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as GetPanStatusAsync: the callback is bound on first use, then
        ''' the five arguments and the user state go to InvokeAsync.
        ''' </summary>
        Public Overloads Sub RTAPANDataDownloadAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.RTAPANDataDownloadOperationCompleted Is Nothing) Then
                Me.RTAPANDataDownloadOperationCompleted = AddressOf Me.OnRTAPANDataDownloadOperationCompleted
            End If
            Me.InvokeAsync("RTAPANDataDownload", New Object() {inputXML, userName, PosCode, password, PassKey}, Me.RTAPANDataDownloadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The event args built here expose the reply as a String, matching the blocking
        ''' RTAPANDataDownload.
        ''' </summary>
        Private Sub OnRTAPANDataDownloadOperationCompleted(ByVal arg As Object)
            If (Not (Me.RTAPANDataDownloadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RTAPANDataDownloadCompleted(Me, New RTAPANDataDownloadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as RTAPANDataDownload. Only the declared return type differs, so the
        ''' service is expected to send an XML element rather than text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/RTAPANDataDownload_XMLDoc", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RTAPANDataDownload_XMLDoc(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String) As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("RTAPANDataDownload_XMLDoc", New Object() {inputXML, userName, PosCode, password, PassKey})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub RTAPANDataDownload_XMLDocAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String)
            Me.RTAPANDataDownload_XMLDocAsync(inputXML, userName, PosCode, password, PassKey, Nothing)
        End Sub
        
        Public Overloads Sub RTAPANDataDownload_XMLDocAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.RTAPANDataDownload_XMLDocOperationCompleted Is Nothing) Then
                Me.RTAPANDataDownload_XMLDocOperationCompleted = AddressOf Me.OnRTAPANDataDownload_XMLDocOperationCompleted
            End If
            Me.InvokeAsync("RTAPANDataDownload_XMLDoc", New Object() {inputXML, userName, PosCode, password, PassKey}, Me.RTAPANDataDownload_XMLDocOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The event-args type named here determines how the asynchronous result is cast, so it
        ''' must stay in step with the blocking method's return type.
        ''' </summary>
        Private Sub OnRTAPANDataDownload_XMLDocOperationCompleted(ByVal arg As Object)
            If (Not (Me.RTAPANDataDownload_XMLDocCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RTAPANDataDownload_XMLDocCompleted(Me, New RTAPANDataDownload_XMLDocCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a record to the service as an XML string and returns the service's XML reply node.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/InsertUpdateKYCRecord", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertUpdateKYCRecord(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String) As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("InsertUpdateKYCRecord", New Object() {inputXML, userName, PosCode, password, PassKey})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub InsertUpdateKYCRecordAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String)
            Me.InsertUpdateKYCRecordAsync(inputXML, userName, PosCode, password, PassKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like every Async method in this class, this returns at once; the outcome arrives only
        ''' through InsertUpdateKYCRecordCompleted.
        ''' </summary>
        Public Overloads Sub InsertUpdateKYCRecordAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.InsertUpdateKYCRecordOperationCompleted Is Nothing) Then
                Me.InsertUpdateKYCRecordOperationCompleted = AddressOf Me.OnInsertUpdateKYCRecordOperationCompleted
            End If
            Me.InvokeAsync("InsertUpdateKYCRecord", New Object() {inputXML, userName, PosCode, password, PassKey}, Me.InsertUpdateKYCRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertUpdateKYCRecordOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertUpdateKYCRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertUpdateKYCRecordCompleted(Me, New InsertUpdateKYCRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Submits a bulk request as XML and returns the reply node. Any pairing with
        ''' InteropBulkResponse below depends on the service, not on this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/InteropBulkInquiry", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InteropBulkInquiry(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String) As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("InteropBulkInquiry", New Object() {inputXML, userName, PosCode, password, PassKey})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub InteropBulkInquiryAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String)
            Me.InteropBulkInquiryAsync(inputXML, userName, PosCode, password, PassKey, Nothing)
        End Sub
        
        Public Overloads Sub InteropBulkInquiryAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.InteropBulkInquiryOperationCompleted Is Nothing) Then
                Me.InteropBulkInquiryOperationCompleted = AddressOf Me.OnInteropBulkInquiryOperationCompleted
            End If
            Me.InvokeAsync("InteropBulkInquiry", New Object() {inputXML, userName, PosCode, password, PassKey}, Me.InteropBulkInquiryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Errors from the asynchronous call are not thrown here; they travel inside the event args
        ''' and surface when a handler reads Result.
        ''' </summary>
        Private Sub OnInteropBulkInquiryOperationCompleted(ByVal arg As Object)
            If (Not (Me.InteropBulkInquiryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InteropBulkInquiryCompleted(Me, New InteropBulkInquiryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes an XML string with the same credentials and returns the reply node, following the
        ''' same pattern as InteropBulkInquiry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/InteropBulkResponse", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InteropBulkResponse(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String) As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("InteropBulkResponse", New Object() {inputXML, userName, PosCode, password, PassKey})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub InteropBulkResponseAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String)
            Me.InteropBulkResponseAsync(inputXML, userName, PosCode, password, PassKey, Nothing)
        End Sub
        
        Public Overloads Sub InteropBulkResponseAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.InteropBulkResponseOperationCompleted Is Nothing) Then
                Me.InteropBulkResponseOperationCompleted = AddressOf Me.OnInteropBulkResponseOperationCompleted
            End If
            Me.InvokeAsync("InteropBulkResponse", New Object() {inputXML, userName, PosCode, password, PassKey}, Me.InteropBulkResponseOperationCompleted, userState)
        End Sub
        
        Private Sub OnInteropBulkResponseOperationCompleted(ByVal arg As Object)
            If (Not (Me.InteropBulkResponseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InteropBulkResponseCompleted(Me, New InteropBulkResponseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the XML request with the credentials and returns the reply node; the last of the
        ''' eight operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cvlkra.com/SolicitPANDetailsFetchALLKRA", RequestNamespace:="https://www.cvlkra.com/", ResponseNamespace:="https://www.cvlkra.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SolicitPANDetailsFetchALLKRA(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String) As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("SolicitPANDetailsFetchALLKRA", New Object() {inputXML, userName, PosCode, password, PassKey})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub SolicitPANDetailsFetchALLKRAAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String)
            Me.SolicitPANDetailsFetchALLKRAAsync(inputXML, userName, PosCode, password, PassKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is checked before each call, so concurrent first calls may both
        ''' assign it; each assignment binds the same handler, so either result behaves alike.
        ''' </summary>
        Public Overloads Sub SolicitPANDetailsFetchALLKRAAsync(ByVal inputXML As String, ByVal userName As String, ByVal PosCode As String, ByVal password As String, ByVal PassKey As String, ByVal userState As Object)
            If (Me.SolicitPANDetailsFetchALLKRAOperationCompleted Is Nothing) Then
                Me.SolicitPANDetailsFetchALLKRAOperationCompleted = AddressOf Me.OnSolicitPANDetailsFetchALLKRAOperationCompleted
            End If
            Me.InvokeAsync("SolicitPANDetailsFetchALLKRA", New Object() {inputXML, userName, PosCode, password, PassKey}, Me.SolicitPANDetailsFetchALLKRAOperationCompleted, userState)
        End Sub
        
        Private Sub OnSolicitPANDetailsFetchALLKRAOperationCompleted(ByVal arg As Object)
            If (Not (Me.SolicitPANDetailsFetchALLKRACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SolicitPANDetailsFetchALLKRACompleted(Me, New SolicitPANDetailsFetchALLKRACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call started with an
        ''' equal user state. Such a call still completes through its handler, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns False for Nothing or the empty string before parsing. Any other text goes to the
        ''' Uri constructor, so a malformed or relative URL throws here, including from the
        ''' constructor and the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass: localhost on port 8080 gives True, localhost on port 80 gives
            ' False because 80 is below 1024, and any other host name gives False. The host
            ' comparison ignores case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries one GetPassword completion. The raw results array is stored as given, and the cast
    ''' happens only when Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so these args can only be built within this assembly, as the proxy does when it
        ''' raises the event.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result on a failed or cancelled call throws instead of returning data, so
        ''' handlers should check Error and Cancelled first.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' The base method throws if Cancelled is set or Error is non-null, so results(0)
                ' is read only after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries one GetPanStatus completion and follows the same rules as
    ''' GetPasswordCompletedEventArgs, except that Result is an XmlNode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPanStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A null first result becomes Nothing through CType rather than throwing, so callers
        ''' should check the node before use.
        ''' </summary>
        Public ReadOnly Property Result() As System.Xml.XmlNode
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlNode)
            End Get
        End Property
    End Class
    
End Namespace
