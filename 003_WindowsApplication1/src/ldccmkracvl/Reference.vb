' Declares a SOAP client and the message types for an inquiry service whose results come back as
' raw XML. Each operation has a request message with a body carrying one CVLKRAWebApi value, and a
' response message whose body holds the result as an XmlElement for the caller to parse. For each
' operation, CVLPanInquiryClient offers a helper that takes the CVLKRAWebApi, builds the message
' and its body, and calls through ICVLPanInquiry to the ClientBase channel. Each helper has an
' Async twin that returns the whole response task instead of the unwrapped result.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports System.Xml


Namespace ldccmkracvl
    
    ''' <summary>
    ''' The message is unwrapped, so no extra wrapper is added. The Body member becomes the top
    ''' element of the SOAP body, named SolicitPANDetailsFetchALLKRA in the service namespace
    ''' through its Name setting.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SolicitPANDetailsFetchALLKRARequest
        
        ''' <summary>
        ''' Every client helper below creates and fills this Body before sending, so a request built
        ''' by hand needs the same step.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SolicitPANDetailsFetchALLKRA", Namespace:="https://pancheck.www.kracvl.com", Order:=0)>  _
        Public Body As SolicitPANDetailsFetchALLKRARequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SolicitPANDetailsFetchALLKRARequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Data contract in the service namespace. Its member is written by the data contract
    ''' serializer, not by XmlSerializer attributes as in the other namespace's messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="https://pancheck.www.kracvl.com")>  _
    Public Class SolicitPANDetailsFetchALLKRARequestBody
        
        ''' <summary>
        ''' EmitDefaultValue false leaves this member out of the message when it is Nothing, so an
        ''' unset webApi produces an empty body element instead of a nil one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public webApi As CVLKRAWebApi
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal webApi As CVLKRAWebApi)
            MyBase.New
            Me.webApi = webApi
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply counterpart: the top body element, named SolicitPANDetailsFetchALLKRAResponse, is read
    ''' into Body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SolicitPANDetailsFetchALLKRAResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SolicitPANDetailsFetchALLKRAResponse", Namespace:="https://pancheck.www.kracvl.com", Order:=0)>  _
        Public Body As SolicitPANDetailsFetchALLKRAResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SolicitPANDetailsFetchALLKRAResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="https://pancheck.www.kracvl.com")>  _
    Public Class SolicitPANDetailsFetchALLKRAResponseBody
        
        ''' <summary>
        ''' The result is kept as an untyped XmlElement, so its inner structure is not checked here.
        ''' Callers navigate it themselves, and a missing result element leaves the field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public SolicitPANDetailsFetchALLKRAResult As System.Xml.XmlElement
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SolicitPANDetailsFetchALLKRAResult As System.Xml.XmlElement)
            MyBase.New
            Me.SolicitPANDetailsFetchALLKRAResult = SolicitPANDetailsFetchALLKRAResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Same unwrapped, single-Body pattern as the SolicitPANDetailsFetchALLKRA request, with the
    ''' top element named InsertUpdateKYCRecord.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InsertUpdateKYCRecordRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="InsertUpdateKYCRecord", Namespace:="https://pancheck.www.kracvl.com", Order:=0)>  _
        Public Body As InsertUpdateKYCRecordRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As InsertUpdateKYCRecordRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="https://pancheck.www.kracvl.com")>  _
    Public Class InsertUpdateKYCRecordRequestBody
        
        ''' <summary>
        ''' Omitted from the message when Nothing, for the same EmitDefaultValue reason as the
        ''' SolicitPANDetailsFetchALLKRA body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public webApi As CVLKRAWebApi
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal webApi As CVLKRAWebApi)
            MyBase.New
            Me.webApi = webApi
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InsertUpdateKYCRecordResponse
        
        ''' <summary>
        ''' The reply's top element, InsertUpdateKYCRecordResponse, is read into this Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="InsertUpdateKYCRecordResponse", Namespace:="https://pancheck.www.kracvl.com", Order:=0)>  _
        Public Body As InsertUpdateKYCRecordResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As InsertUpdateKYCRecordResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="https://pancheck.www.kracvl.com")>  _
    Public Class InsertUpdateKYCRecordResponseBody
        
        ''' <summary>
        ''' Raw XML result, left Nothing when the reply omits it. Its content is interpreted by
        ''' callers, not here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public InsertUpdateKYCRecordResult As System.Xml.XmlElement
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InsertUpdateKYCRecordResult As System.Xml.XmlElement)
            MyBase.New
            Me.InsertUpdateKYCRecordResult = InsertUpdateKYCRecordResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Client over ICVLPanInquiry. Each interface member is implemented by a method prefixed
    ''' ICVLPanInquiry_ that forwards the request object unchanged to the channel. A public helper
    ''' with the operation's plain name wraps a CVLKRAWebApi into that request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CVLPanInquiryClient
        Inherits System.ServiceModel.ClientBase(Of ICVLPanInquiry)
        Implements ICVLPanInquiry
        
        ''' <summary>
        ''' Uses the endpoint configured for ICVLPanInquiry in the application configuration. The
        ''' other constructors pick a named endpoint, override its address, or supply both binding
        ''' and address in code.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' A string remoteAddress replaces the configured address but keeps the named endpoint's
        ''' binding and settings.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration entry, because the binding and address both come from the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Hidden from normal editor listings so the helper overload is preferred. It sends and
        ''' returns whole message objects.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_GetPassword(ByVal request As GetPasswordRequest) As GetPasswordResponse Implements ICVLPanInquiry.GetPassword
            ' Channel is the proxy ClientBase provides for ICVLPanInquiry, and the request passes
            ' through it as given.
            Return MyBase.Channel.GetPassword(request)
        End Function
        
        ''' <summary>
        ''' Builds the two-level request (message, then body holding webApi), sends it synchronously
        ''' and returns only the result element. If the reply has no body, retVal.Body is Nothing
        ''' and reading the result throws NullReferenceException.
        ''' </summary>
        Public Function GetPassword(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlElement
            Dim inValue As GetPasswordRequest = New GetPasswordRequest()
            inValue.Body = New GetPasswordRequestBody()
            inValue.Body.webApi = webApi
            ' The cast routes the call through the interface member, which this class maps to
            ' ICVLPanInquiry_GetPassword, so helper calls and direct interface calls share one
            ' path to the channel.
            Dim retVal As GetPasswordResponse = CType(Me, ICVLPanInquiry).GetPassword(inValue)
            Return retVal.Body.GetPasswordResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_GetPasswordAsync(ByVal request As GetPasswordRequest) As System.Threading.Tasks.Task(Of GetPasswordResponse) Implements ICVLPanInquiry.GetPasswordAsync
            Return MyBase.Channel.GetPasswordAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike GetPassword, this returns the whole response task, so callers await it and read
        ''' Body.GetPasswordResult themselves.
        ''' </summary>
        Public Function GetPasswordAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of GetPasswordResponse)
            Dim inValue As GetPasswordRequest = New GetPasswordRequest()
            inValue.Body = New GetPasswordRequestBody()
            inValue.Body.webApi = webApi
            Return CType(Me, ICVLPanInquiry).GetPasswordAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_GetPanStatus(ByVal request As GetPanStatusRequest) As GetPanStatusResponse Implements ICVLPanInquiry.GetPanStatus
            Return MyBase.Channel.GetPanStatus(request)
        End Function
        
        ''' <summary>
        ''' Same build, send and unwrap sequence as GetPassword, returning GetPanStatusResult. It
        ''' throws if the reply body is Nothing.
        ''' </summary>
        Public Function GetPanStatus(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlElement
            Dim inValue As GetPanStatusRequest = New GetPanStatusRequest()
            inValue.Body = New GetPanStatusRequestBody()
            inValue.Body.webApi = webApi
            Dim retVal As GetPanStatusResponse = CType(Me, ICVLPanInquiry).GetPanStatus(inValue)
            Return retVal.Body.GetPanStatusResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_GetPanStatusAsync(ByVal request As GetPanStatusRequest) As System.Threading.Tasks.Task(Of GetPanStatusResponse) Implements ICVLPanInquiry.GetPanStatusAsync
            Return MyBase.Channel.GetPanStatusAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response task without unwrapping; the result sits in Body.GetPanStatusResult
        ''' once the task completes.
        ''' </summary>
        Public Function GetPanStatusAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of GetPanStatusResponse)
            Dim inValue As GetPanStatusRequest = New GetPanStatusRequest()
            inValue.Body = New GetPanStatusRequestBody()
            inValue.Body.webApi = webApi
            Return CType(Me, ICVLPanInquiry).GetPanStatusAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_SolicitPANDetailsFetchALLKRA(ByVal request As SolicitPANDetailsFetchALLKRARequest) As SolicitPANDetailsFetchALLKRAResponse Implements ICVLPanInquiry.SolicitPANDetailsFetchALLKRA
            Return MyBase.Channel.SolicitPANDetailsFetchALLKRA(request)
        End Function
        
        ''' <summary>
        ''' Wraps webApi into a SolicitPANDetailsFetchALLKRA request, blocks until the reply
        ''' arrives, and returns Body.SolicitPANDetailsFetchALLKRAResult. The result is Nothing when
        ''' the reply omits that element.
        ''' </summary>
        Public Function SolicitPANDetailsFetchALLKRA(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlElement
            Dim inValue As SolicitPANDetailsFetchALLKRARequest = New SolicitPANDetailsFetchALLKRARequest()
            inValue.Body = New SolicitPANDetailsFetchALLKRARequestBody()
            inValue.Body.webApi = webApi
            Dim retVal As SolicitPANDetailsFetchALLKRAResponse = CType(Me, ICVLPanInquiry).SolicitPANDetailsFetchALLKRA(inValue)
            Return retVal.Body.SolicitPANDetailsFetchALLKRAResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_SolicitPANDetailsFetchALLKRAAsync(ByVal request As SolicitPANDetailsFetchALLKRARequest) As System.Threading.Tasks.Task(Of SolicitPANDetailsFetchALLKRAResponse) Implements ICVLPanInquiry.SolicitPANDetailsFetchALLKRAAsync
            Return MyBase.Channel.SolicitPANDetailsFetchALLKRAAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same request as the synchronous helper but hands back the pending response
        ''' task, leaving the unwrapping to the caller.
        ''' </summary>
        Public Function SolicitPANDetailsFetchALLKRAAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of SolicitPANDetailsFetchALLKRAResponse)
            Dim inValue As SolicitPANDetailsFetchALLKRARequest = New SolicitPANDetailsFetchALLKRARequest()
            inValue.Body = New SolicitPANDetailsFetchALLKRARequestBody()
            inValue.Body.webApi = webApi
            Return CType(Me, ICVLPanInquiry).SolicitPANDetailsFetchALLKRAAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_InsertUpdateKYCRecord(ByVal request As InsertUpdateKYCRecordRequest) As InsertUpdateKYCRecordResponse Implements ICVLPanInquiry.InsertUpdateKYCRecord
            Return MyBase.Channel.InsertUpdateKYCRecord(request)
        End Function
        
        ''' <summary>
        ''' Sends webApi in an InsertUpdateKYCRecord request and returns the raw result element. As
        ''' with the other helpers, a reply without a body makes the last line throw.
        ''' </summary>
        Public Function InsertUpdateKYCRecord(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlElement
            Dim inValue As InsertUpdateKYCRecordRequest = New InsertUpdateKYCRecordRequest()
            inValue.Body = New InsertUpdateKYCRecordRequestBody()
            inValue.Body.webApi = webApi
            Dim retVal As InsertUpdateKYCRecordResponse = CType(Me, ICVLPanInquiry).InsertUpdateKYCRecord(inValue)
            Return retVal.Body.InsertUpdateKYCRecordResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ICVLPanInquiry_InsertUpdateKYCRecordAsync(ByVal request As InsertUpdateKYCRecordRequest) As System.Threading.Tasks.Task(Of InsertUpdateKYCRecordResponse) Implements ICVLPanInquiry.InsertUpdateKYCRecordAsync
            Return MyBase.Channel.InsertUpdateKYCRecordAsync(request)
        End Function
        
        ''' <summary>
        ''' Async twin of InsertUpdateKYCRecord. Callers read Body.InsertUpdateKYCRecordResult from
        ''' the completed task.
        ''' </summary>
        Public Function InsertUpdateKYCRecordAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of InsertUpdateKYCRecordResponse)
            Dim inValue As InsertUpdateKYCRecordRequest = New InsertUpdateKYCRecordRequest()
            inValue.Body = New InsertUpdateKYCRecordRequestBody()
            inValue.Body.webApi = webApi
            Return CType(Me, ICVLPanInquiry).InsertUpdateKYCRecordAsync(inValue)
        End Function
    End Class
End Namespace
