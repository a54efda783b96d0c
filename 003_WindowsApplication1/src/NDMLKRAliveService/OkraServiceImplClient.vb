' Lets callers run the five operations of the OkraServiceImpl contract, getPanDetail, getPassword,
' processModification, processPanFile and registration, either with a ready-made request message
' or with plain arguments. The message overloads hand the request straight to the channel that
' ClientBase opens. The argument overloads first copy their values into a new request object and
' then call the message overload through the interface. Synchronous argument overloads unwrap the
' single return field, while asynchronous ones return the whole response task. Which endpoint and
' binding are used depends only on the constructor chosen.
Option Compare Text
Option Strict On
Option Explicit On


Namespace NDMLKRAliveService
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over every member of this class, so to inspect a
    ''' call, break in the caller instead. ClientBase owns one channel per instance and is
    ''' IDisposable, so callers should Close or dispose the client when they are done with it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class OkraServiceImplClient
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.NDMLKRAliveService.OkraServiceImpl)
        Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl
        
        ''' <summary>
        ''' Given no name, ClientBase looks in the application configuration for the endpoint set up
        ''' for the OkraServiceImpl contract. Construction fails if there is no such endpoint or
        ''' more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the named endpoint element from configuration, which lets one configuration file
        ''' hold several endpoints for this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviours from the named configuration but replaces its address with
        ''' the given URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the EndpointAddress object can also carry identity and
        ''' headers along with the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client from code alone, with no configuration lookup, so both the binding and
        ''' the address must be supplied.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Sends the whole request message over the channel, which ClientBase opens on first use of
        ''' Channel, and returns the response message unchanged. Transport errors and service faults
        ''' surface here as exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetail(ByVal request As WindowsApplication1.NDMLKRAliveService.getPanDetailRequest) As WindowsApplication1.NDMLKRAliveService.getPanDetailResponse Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.getPanDetail
            Return MyBase.Channel.getPanDetail(request)
        End Function
        
        ''' <summary>
        ''' Copies the five arguments into a fresh getPanDetailRequest and sends it through the
        ''' message overload. Only getPanDetailReturn is returned, so callers never handle the
        ''' response wrapper.
        ''' </summary>
        Public Function getPanDetail(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAliveService.getPanDetailRequest = New WindowsApplication1.NDMLKRAliveService.getPanDetailRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            ' The call goes through the interface, so it reaches the same message overload that
            ' any other OkraServiceImpl caller would use.
            Dim retVal As WindowsApplication1.NDMLKRAliveService.getPanDetailResponse = CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).getPanDetail(inValue)
            ' Each element is a Nullable(Of SByte), so callers must allow for entries that have no
            ' value.
            Return retVal.getPanDetailReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's task without awaiting it, so any failure is reported through the
        ''' task rather than thrown here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetailAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.getPanDetailRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.getPanDetailResponse) Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.getPanDetailAsync
            Return MyBase.Channel.getPanDetailAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous overload, this returns the whole response task, so callers read
        ''' getPanDetailReturn from the completed result themselves.
        ''' </summary>
        Public Function getPanDetailAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.getPanDetailResponse)
            Dim inValue As WindowsApplication1.NDMLKRAliveService.getPanDetailRequest = New WindowsApplication1.NDMLKRAliveService.getPanDetailRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).getPanDetailAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Passes the getPasswordRequest message straight to the channel and returns its response
        ''' message as received.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPassword(ByVal request As WindowsApplication1.NDMLKRAliveService.getPasswordRequest) As WindowsApplication1.NDMLKRAliveService.getPasswordResponse Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.getPassword
            Return MyBase.Channel.getPassword(request)
        End Function
        
        ''' <summary>
        ''' Packs the two strings into a getPasswordRequest and returns getPasswordReturn as a plain
        ''' String.
        ''' </summary>
        Public Function getPassword(ByVal password As String, ByVal key As String) As String
            Dim inValue As WindowsApplication1.NDMLKRAliveService.getPasswordRequest = New WindowsApplication1.NDMLKRAliveService.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Dim retVal As WindowsApplication1.NDMLKRAliveService.getPasswordResponse = CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).getPassword(inValue)
            Return retVal.getPasswordReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's pending task for the getPassword message; faults show up when the
        ''' task is awaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPasswordAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.getPasswordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.getPasswordResponse) Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.getPasswordAsync
            Return MyBase.Channel.getPasswordAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response task rather than the string, so callers take getPasswordReturn from
        ''' the result once it completes.
        ''' </summary>
        Public Function getPasswordAsync(ByVal password As String, ByVal key As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.getPasswordResponse)
            Dim inValue As WindowsApplication1.NDMLKRAliveService.getPasswordRequest = New WindowsApplication1.NDMLKRAliveService.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Return CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).getPasswordAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the processModification message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModification(ByVal request As WindowsApplication1.NDMLKRAliveService.processModificationRequest) As WindowsApplication1.NDMLKRAliveService.processModificationResponse Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.processModification
            Return MyBase.Channel.processModification(request)
        End Function
        
        ''' <summary>
        ''' Follows the same pattern as getPanDetail: five arguments go into a
        ''' processModificationRequest, and only processModificationReturn comes back.
        ''' </summary>
        Public Function processModification(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAliveService.processModificationRequest = New WindowsApplication1.NDMLKRAliveService.processModificationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Dim retVal As WindowsApplication1.NDMLKRAliveService.processModificationResponse = CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).processModification(inValue)
            Return retVal.processModificationReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's task for processModification without waiting on it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModificationAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.processModificationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.processModificationResponse) Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.processModificationAsync
            Return MyBase.Channel.processModificationAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the full response task; callers must read processModificationReturn from its
        ''' result.
        ''' </summary>
        Public Function processModificationAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.processModificationResponse)
            Dim inValue As WindowsApplication1.NDMLKRAliveService.processModificationRequest = New WindowsApplication1.NDMLKRAliveService.processModificationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).processModificationAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the processPanFile message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFile(ByVal request As WindowsApplication1.NDMLKRAliveService.processPanFileRequest) As WindowsApplication1.NDMLKRAliveService.processPanFileResponse Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.processPanFile
            Return MyBase.Channel.processPanFile(request)
        End Function
        
        ''' <summary>
        ''' Builds a processPanFileRequest from the five arguments, sends it synchronously and
        ''' returns only processPanFileReturn.
        ''' </summary>
        Public Function processPanFile(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAliveService.processPanFileRequest = New WindowsApplication1.NDMLKRAliveService.processPanFileRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Dim retVal As WindowsApplication1.NDMLKRAliveService.processPanFileResponse = CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).processPanFile(inValue)
            Return retVal.processPanFileReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's task for processPanFile without waiting on it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFileAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.processPanFileRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.processPanFileResponse) Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.processPanFileAsync
            Return MyBase.Channel.processPanFileAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the full processPanFileResponse task rather than the unwrapped array.
        ''' </summary>
        Public Function processPanFileAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.processPanFileResponse)
            Dim inValue As WindowsApplication1.NDMLKRAliveService.processPanFileRequest = New WindowsApplication1.NDMLKRAliveService.processPanFileRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).processPanFileAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the registration message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registration(ByVal request As WindowsApplication1.NDMLKRAliveService.registrationRequest) As WindowsApplication1.NDMLKRAliveService.registrationResponse Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.registration
            Return MyBase.Channel.registration(request)
        End Function
        
        ''' <summary>
        ''' Unlike the other array operations, registration takes and returns plain SByte arrays
        ''' with no nullable elements, and its fifth argument is okraCdOrMiId rather than okraCd.
        ''' </summary>
        Public Function registration(ByVal input() As SByte, ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCdOrMiId As String) As SByte()
            Dim inValue As WindowsApplication1.NDMLKRAliveService.registrationRequest = New WindowsApplication1.NDMLKRAliveService.registrationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCdOrMiId = okraCdOrMiId
            Dim retVal As WindowsApplication1.NDMLKRAliveService.registrationResponse = CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).registration(inValue)
            ' Returns registrationReturn as a plain SByte array taken from the response.
            Return retVal.registrationReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registrationAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.registrationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.registrationResponse) Implements WindowsApplication1.NDMLKRAliveService.OkraServiceImpl.registrationAsync
            Return MyBase.Channel.registrationAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response task, so callers read registrationReturn from the completed result.
        ''' </summary>
        Public Function registrationAsync(ByVal input() As SByte, ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCdOrMiId As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.registrationResponse)
            Dim inValue As WindowsApplication1.NDMLKRAliveService.registrationRequest = New WindowsApplication1.NDMLKRAliveService.registrationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCdOrMiId = okraCdOrMiId
            Return CType(Me,WindowsApplication1.NDMLKRAliveService.OkraServiceImpl).registrationAsync(inValue)
        End Function
    End Class
End Namespace
