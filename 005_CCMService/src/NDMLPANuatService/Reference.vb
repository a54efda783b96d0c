' Declares a WCF client proxy for the PANServiceImpl contract, along with the message and body
' types it exchanges. Each of the seven operations has two methods. A message-level method hands
' the request message straight to the channel. A string overload builds the body from plain
' arguments, calls the message-level method through the interface and unwraps the single returned
' string. The async overloads build the same request but return the channel's Task unopened. Every
' message is an unwrapped contract whose one body member holds a data contract with ordered string
' arguments and a [return] string.
Namespace NDMLPANuatService

    ''' <summary>
    ''' Body of the processModificationTest request, and the base of the other four-argument request
    ''' bodies. Its empty DataContract namespace makes arg0 to arg3 serialize as unqualified
    ''' children of the body element named by the message contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class processModificationTestRequestBody

        ''' <summary>
        ''' EmitDefaultValue False drops the element when the field is Nothing, so an unset argument
        ''' is absent from the XML rather than sent as nil. Order fixes the element sequence arg0,
        ''' arg1, arg2, arg3.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)> _
        Public arg0 As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)> _
        Public arg1 As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)> _
        Public arg2 As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)> _
        Public arg3 As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Sets all four arguments in one step. The client overloads instead create an empty body
        ''' and assign each field, which yields the same XML.
        ''' </summary>
        Public Sub New(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String)
            MyBase.New()
            Me.arg0 = arg0
            Me.arg1 = arg1
            Me.arg2 = arg2
            Me.arg3 = arg3
        End Sub
    End Class

    ''' <summary>
    ''' Reply message for processModificationTest. With IsWrapped False, the SOAP body holds the
    ''' Body member's element directly, with no wrapper element around it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationTestResponse

        ''' <summary>
        ''' The reply must carry an element with this name and namespace for Body to be filled; the
        ''' class name plays no part on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="processModificationTestResponse", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.processModificationTestResponseBody

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Body As CCMService.NDMLPANuatService.processModificationTestResponseBody)
            MyBase.New()
            Me.Body = Body
        End Sub
    End Class

    ''' <summary>
    ''' Reply body for processModificationTest, inherited by the four-argument operations' response
    ''' bodies; it holds a single string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class processModificationTestResponseBody

        ''' <summary>
        ''' Brackets escape the Return keyword, but the member still serializes as an element named
        ''' return. With EmitDefaultValue False, a Nothing result is not written, and an absent
        ''' element leaves the field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)> _
        Public [return] As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal [return] As String)
            MyBase.New()
            Me.[return] = [return]
        End Sub
    End Class

    ''' <summary>
    ''' Request message for getPasscodeTest. Unlike the non-Test message classes further down, it
    ''' declares constructors, so a body can be handed to New.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeTestRequest

        ''' <summary>
        ''' Because the contract is unwrapped, this getPasscodeTest element is the entire SOAP body
        ''' content of the request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="getPasscodeTest", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.getPasscodeTestRequestBody

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Body As CCMService.NDMLPANuatService.getPasscodeTestRequestBody)
            MyBase.New()
            Me.Body = Body
        End Sub
    End Class

    ''' <summary>
    ''' Two-argument body in which only arg0 and arg1 are serialized, in that order;
    ''' getPasscodeRequestBody derives from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class getPasscodeTestRequestBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)> _
        Public arg0 As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)> _
        Public arg1 As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal arg0 As String, ByVal arg1 As String)
            MyBase.New()
            Me.arg0 = arg0
            Me.arg1 = arg1
        End Sub
    End Class

    ''' <summary>
    ''' Reply message for getPasscodeTest; the client's string overload reads only its
    ''' Body.[return].
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeTestResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="getPasscodeTestResponse", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.getPasscodeTestResponseBody

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Body As CCMService.NDMLPANuatService.getPasscodeTestResponseBody)
            MyBase.New()
            Me.Body = Body
        End Sub
    End Class

    ''' <summary>
    ''' Single-string reply body for getPasscodeTest, and the base of getPasscodeResponseBody.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class getPasscodeTestResponseBody

        ''' <summary>
        ''' Stays Nothing when the reply omits the return element, since EmitDefaultValue False lets
        ''' that element be left out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)> _
        Public [return] As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal [return] As String)
            MyBase.New()
            Me.[return] = [return]
        End Sub
    End Class

    ''' <summary>
    ''' ClientBase creates the channel from the endpoint chosen by the constructor and exposes it as
    ''' MyBase.Channel; every operation call ends on that channel. The instance owns the channel, so
    ''' Close or Dispose it when done.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class PANServiceImplClient
        Inherits System.ServiceModel.ClientBase(Of CCMService.NDMLPANuatService.PANServiceImpl)
        Implements CCMService.NDMLPANuatService.PANServiceImpl

        ''' <summary>
        ''' Uses the one client endpoint in configuration whose contract matches; ClientBase throws
        ''' if it finds none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Picks the configured client endpoint with this name, taking its binding, behaviors and
        ''' address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Keeps the named endpoint's binding but sends to remoteAddress, given here as a URI
        ''' string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Binding and address both come from the arguments rather than from the configured
        ''' endpoint.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function panInquiryDetails(ByVal request As CCMService.NDMLPANuatService.panInquiryDetailsRequest) As CCMService.NDMLPANuatService.panInquiryDetailsResponse Implements CCMService.NDMLPANuatService.PANServiceImpl.panInquiryDetails
            ' Message-level call that both string overloads below rely on. The request message
            ' goes to the channel unchanged and the whole response message comes back. A SOAP
            ' fault or transport failure surfaces here as an exception.
            Return MyBase.Channel.panInquiryDetails(request)
        End Function

        ''' <summary>
        ''' For example, panInquiryDetails("A", "B", "C", "D") builds a body with arg0 = "A" through
        ''' arg3 = "D", sends it, and returns only the reply's return string.
        ''' </summary>
        Public Function panInquiryDetails(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As String
            Dim inValue As CCMService.NDMLPANuatService.panInquiryDetailsRequest = New CCMService.NDMLPANuatService.panInquiryDetailsRequest()
            inValue.Body = New CCMService.NDMLPANuatService.panInquiryDetailsRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            ' Calling through the interface type dispatches to the Implements method above, which
            ' is where the channel is reached.
            Dim retVal As CCMService.NDMLPANuatService.panInquiryDetailsResponse = CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).panInquiryDetails(inValue)
            ' If the reply omits the return element, this returns Nothing rather than an empty
            ' string.
            Return retVal.Body.[return]
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function panInquiryDetailsAsync(ByVal request As CCMService.NDMLPANuatService.panInquiryDetailsRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panInquiryDetailsResponse) Implements CCMService.NDMLPANuatService.PANServiceImpl.panInquiryDetailsAsync
            ' The channel's Task is returned without awaiting, so any fault is raised when the
            ' caller awaits it or reads Result.
            Return MyBase.Channel.panInquiryDetailsAsync(request)
        End Function

        ''' <summary>
        ''' Builds the body the same way as the synchronous overload, but the Task yields the full
        ''' response message, so the caller must unwrap Body.[return] itself.
        ''' </summary>
        Public Function panInquiryDetailsAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panInquiryDetailsResponse)
            Dim inValue As CCMService.NDMLPANuatService.panInquiryDetailsRequest = New CCMService.NDMLPANuatService.panInquiryDetailsRequest()
            inValue.Body = New CCMService.NDMLPANuatService.panInquiryDetailsRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Return CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).panInquiryDetailsAsync(inValue)
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function panDownloadDetails(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsRequest) As CCMService.NDMLPANuatService.panDownloadDetailsResponse Implements CCMService.NDMLPANuatService.PANServiceImpl.panDownloadDetails
            ' Message-level panDownloadDetails, following the same pattern as panInquiryDetails:
            ' message in, message out, no unwrapping.
            Return MyBase.Channel.panDownloadDetails(request)
        End Function

        ''' <summary>
        ''' Four strings in, one string out. Argument positions map one-to-one onto arg0 to arg3, so
        ''' swapping two arguments swaps the elements sent.
        ''' </summary>
        Public Function panDownloadDetails(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As String
            Dim inValue As CCMService.NDMLPANuatService.panDownloadDetailsRequest = New CCMService.NDMLPANuatService.panDownloadDetailsRequest()
            inValue.Body = New CCMService.NDMLPANuatService.panDownloadDetailsRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Dim retVal As CCMService.NDMLPANuatService.panDownloadDetailsResponse = CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).panDownloadDetails(inValue)
            ' Only the return element survives; the rest of the response message is discarded.
            Return retVal.Body.[return]
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function panDownloadDetailsAsync(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panDownloadDetailsResponse) Implements CCMService.NDMLPANuatService.PANServiceImpl.panDownloadDetailsAsync
            Return MyBase.Channel.panDownloadDetailsAsync(request)
        End Function

        ''' <summary>
        ''' Returns the Task of the response message; unlike the synchronous overload, nothing is
        ''' unwrapped.
        ''' </summary>
        Public Function panDownloadDetailsAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panDownloadDetailsResponse)
            Dim inValue As CCMService.NDMLPANuatService.panDownloadDetailsRequest = New CCMService.NDMLPANuatService.panDownloadDetailsRequest()
            inValue.Body = New CCMService.NDMLPANuatService.panDownloadDetailsRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Return CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).panDownloadDetailsAsync(inValue)
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function panDownloadDetailsComplete(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest) As CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponse Implements CCMService.NDMLPANuatService.PANServiceImpl.panDownloadDetailsComplete
            ' Message-level panDownloadDetailsComplete; its request body element is named
            ' panDownloadDetailsComplete in the message contract further down.
            Return MyBase.Channel.panDownloadDetailsComplete(request)
        End Function

        ''' <summary>
        ''' Builds, sends and unwraps exactly as panDownloadDetails does; only the request and
        ''' response types differ, and with them the body element names.
        ''' </summary>
        Public Function panDownloadDetailsComplete(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As String
            Dim inValue As CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest = New CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest()
            inValue.Body = New CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Dim retVal As CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponse = CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).panDownloadDetailsComplete(inValue)
            Return retVal.Body.[return]
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function panDownloadDetailsCompleteAsync(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponse) Implements CCMService.NDMLPANuatService.PANServiceImpl.panDownloadDetailsCompleteAsync
            Return MyBase.Channel.panDownloadDetailsCompleteAsync(request)
        End Function

        ''' <summary>
        ''' Async form, whose Task completes with the panDownloadDetailsCompleteResponse message.
        ''' </summary>
        Public Function panDownloadDetailsCompleteAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponse)
            Dim inValue As CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest = New CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest()
            inValue.Body = New CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Return CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).panDownloadDetailsCompleteAsync(inValue)
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function getPasscode(ByVal request As CCMService.NDMLPANuatService.getPasscodeRequest) As CCMService.NDMLPANuatService.getPasscodeResponse Implements CCMService.NDMLPANuatService.PANServiceImpl.getPasscode
            ' Message-level getPasscode; its request body has only two fields.
            Return MyBase.Channel.getPasscode(request)
        End Function

        ''' <summary>
        ''' For example, getPasscode("A", "B") sends arg0 = "A" and arg1 = "B"; this body has no
        ''' arg2 or arg3.
        ''' </summary>
        Public Function getPasscode(ByVal arg0 As String, ByVal arg1 As String) As String
            Dim inValue As CCMService.NDMLPANuatService.getPasscodeRequest = New CCMService.NDMLPANuatService.getPasscodeRequest()
            inValue.Body = New CCMService.NDMLPANuatService.getPasscodeRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            Dim retVal As CCMService.NDMLPANuatService.getPasscodeResponse = CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).getPasscode(inValue)
            ' Nothing if the reply carries no return element.
            Return retVal.Body.[return]
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function getPasscodeAsync(ByVal request As CCMService.NDMLPANuatService.getPasscodeRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.getPasscodeResponse) Implements CCMService.NDMLPANuatService.PANServiceImpl.getPasscodeAsync
            Return MyBase.Channel.getPasscodeAsync(request)
        End Function

        ''' <summary>
        ''' Async two-argument form; the caller receives the response message Task rather than a
        ''' string.
        ''' </summary>
        Public Function getPasscodeAsync(ByVal arg0 As String, ByVal arg1 As String) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.getPasscodeResponse)
            Dim inValue As CCMService.NDMLPANuatService.getPasscodeRequest = New CCMService.NDMLPANuatService.getPasscodeRequest()
            inValue.Body = New CCMService.NDMLPANuatService.getPasscodeRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            Return CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).getPasscodeAsync(inValue)
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function processModification(ByVal request As CCMService.NDMLPANuatService.processModificationRequest) As CCMService.NDMLPANuatService.processModificationResponse Implements CCMService.NDMLPANuatService.PANServiceImpl.processModification
            ' Message-level processModification; its message types differ from
            ' processModificationTest only in class and body element names.
            Return MyBase.Channel.processModification(request)
        End Function

        ''' <summary>
        ''' Four-argument overload of the usual shape. The request body type inherits all four
        ''' fields from processModificationTestRequestBody.
        ''' </summary>
        Public Function processModification(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As String
            Dim inValue As CCMService.NDMLPANuatService.processModificationRequest = New CCMService.NDMLPANuatService.processModificationRequest()
            inValue.Body = New CCMService.NDMLPANuatService.processModificationRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Dim retVal As CCMService.NDMLPANuatService.processModificationResponse = CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).processModification(inValue)
            Return retVal.Body.[return]
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function processModificationAsync(ByVal request As CCMService.NDMLPANuatService.processModificationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.processModificationResponse) Implements CCMService.NDMLPANuatService.PANServiceImpl.processModificationAsync
            Return MyBase.Channel.processModificationAsync(request)
        End Function

        Public Function processModificationAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.processModificationResponse)
            Dim inValue As CCMService.NDMLPANuatService.processModificationRequest = New CCMService.NDMLPANuatService.processModificationRequest()
            inValue.Body = New CCMService.NDMLPANuatService.processModificationRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Return CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).processModificationAsync(inValue)
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function processModificationTest(ByVal request As CCMService.NDMLPANuatService.processModificationTestRequest) As CCMService.NDMLPANuatService.processModificationTestResponse Implements CCMService.NDMLPANuatService.PANServiceImpl.processModificationTest
            ' Message-level processModificationTest, using the message classes near the top of
            ' this namespace that declare their own constructors.
            Return MyBase.Channel.processModificationTest(request)
        End Function

        ''' <summary>
        ''' Mirrors processModification but targets the Test operation, so the request body element
        ''' is processModificationTest.
        ''' </summary>
        Public Function processModificationTest(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As String
            Dim inValue As CCMService.NDMLPANuatService.processModificationTestRequest = New CCMService.NDMLPANuatService.processModificationTestRequest()
            inValue.Body = New CCMService.NDMLPANuatService.processModificationTestRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Dim retVal As CCMService.NDMLPANuatService.processModificationTestResponse = CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).processModificationTest(inValue)
            Return retVal.Body.[return]
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function processModificationTestAsync(ByVal request As CCMService.NDMLPANuatService.processModificationTestRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.processModificationTestResponse) Implements CCMService.NDMLPANuatService.PANServiceImpl.processModificationTestAsync
            Return MyBase.Channel.processModificationTestAsync(request)
        End Function

        Public Function processModificationTestAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.processModificationTestResponse)
            Dim inValue As CCMService.NDMLPANuatService.processModificationTestRequest = New CCMService.NDMLPANuatService.processModificationTestRequest()
            inValue.Body = New CCMService.NDMLPANuatService.processModificationTestRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            inValue.Body.arg2 = arg2
            inValue.Body.arg3 = arg3
            Return CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).processModificationTestAsync(inValue)
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function getPasscodeTest(ByVal request As CCMService.NDMLPANuatService.getPasscodeTestRequest) As CCMService.NDMLPANuatService.getPasscodeTestResponse Implements CCMService.NDMLPANuatService.PANServiceImpl.getPasscodeTest
            Return MyBase.Channel.getPasscodeTest(request)
        End Function

        ''' <summary>
        ''' Two-argument overload for the Test operation. It builds getPasscodeTestRequestBody, the
        ''' type that getPasscodeRequestBody derives from.
        ''' </summary>
        Public Function getPasscodeTest(ByVal arg0 As String, ByVal arg1 As String) As String
            Dim inValue As CCMService.NDMLPANuatService.getPasscodeTestRequest = New CCMService.NDMLPANuatService.getPasscodeTestRequest()
            inValue.Body = New CCMService.NDMLPANuatService.getPasscodeTestRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            Dim retVal As CCMService.NDMLPANuatService.getPasscodeTestResponse = CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).getPasscodeTest(inValue)
            Return retVal.Body.[return]
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function getPasscodeTestAsync(ByVal request As CCMService.NDMLPANuatService.getPasscodeTestRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.getPasscodeTestResponse) Implements CCMService.NDMLPANuatService.PANServiceImpl.getPasscodeTestAsync
            Return MyBase.Channel.getPasscodeTestAsync(request)
        End Function

        ''' <summary>
        ''' Async form; the Task result is the getPasscodeTestResponse message, whose Body.[return]
        ''' holds the reply string.
        ''' </summary>
        Public Function getPasscodeTestAsync(ByVal arg0 As String, ByVal arg1 As String) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.getPasscodeTestResponse)
            Dim inValue As CCMService.NDMLPANuatService.getPasscodeTestRequest = New CCMService.NDMLPANuatService.getPasscodeTestRequest()
            inValue.Body = New CCMService.NDMLPANuatService.getPasscodeTestRequestBody()
            inValue.Body.arg0 = arg0
            inValue.Body.arg1 = arg1
            Return CType(Me, CCMService.NDMLPANuatService.PANServiceImpl).getPasscodeTestAsync(inValue)
        End Function
    End Class

    ''' <summary>
    ''' Request message for processModificationTest. This class and the message classes below
    ''' declare no constructors, so the client creates each one with New and assigns Body
    ''' afterwards.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationTestRequest

        ''' <summary>
        ''' Order 0 as the sole body member; processModificationTest is the element name the service
        ''' receives as the request body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="processModificationTest", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.processModificationTestRequestBody
    End Class

    ''' <summary>
    ''' Request message for panInquiryDetails; its body element is named panInquiryDetails in the
    ''' service namespace.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panInquiryDetailsRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="panInquiryDetails", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.panInquiryDetailsRequestBody
    End Class

    ''' <summary>
    ''' Reply message for panInquiryDetails; Body is filled only from an element named
    ''' panInquiryDetailsResponse.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panInquiryDetailsResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="panInquiryDetailsResponse", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.panInquiryDetailsResponseBody
    End Class

    ''' <summary>
    ''' Request message for panDownloadDetails, carrying a four-argument body under the element name
    ''' panDownloadDetails.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="panDownloadDetails", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.panDownloadDetailsRequestBody
    End Class

    ''' <summary>
    ''' Reply message for panDownloadDetails, read from the panDownloadDetailsResponse element.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="panDownloadDetailsResponse", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.panDownloadDetailsResponseBody
    End Class

    ''' <summary>
    ''' Request message for panDownloadDetailsComplete, with the same four-argument body shape as
    ''' panDownloadDetails.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsCompleteRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="panDownloadDetailsComplete", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequestBody
    End Class

    ''' <summary>
    ''' Reply message for panDownloadDetailsComplete; its one body member holds the single return
    ''' string.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsCompleteResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="panDownloadDetailsCompleteResponse", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponseBody
    End Class

    ''' <summary>
    ''' Request message for getPasscode, carrying the two-argument body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="getPasscode", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.getPasscodeRequestBody
    End Class

    ''' <summary>
    ''' Reply message for getPasscode, read from the getPasscodeResponse element.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="getPasscodeResponse", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.getPasscodeResponseBody
    End Class

    ''' <summary>
    ''' Request message for processModification, the non-Test counterpart of
    ''' processModificationTestRequest.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="processModification", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.processModificationRequestBody
    End Class

    ''' <summary>
    ''' Reply message for processModification, read from the processModificationResponse element.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.webservice.pan.kra.ndml.com/", Name:="processModificationResponse", Order:=0)> _
        Public Body As CCMService.NDMLPANuatService.processModificationResponseBody
    End Class

    ' The other operations' bodies carry the same arguments (arg0..arg3, or arg0 and arg1 for getPasscode) and the
    ' same [return] string as the bodies of the Test operations above.

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class panInquiryDetailsRequestBody
        Inherits CCMService.NDMLPANuatService.processModificationTestRequestBody
    End Class

    ''' <summary>
    ''' Adds no members. Because the base contract also uses the empty namespace, the inherited
    ''' [return] field serializes exactly as it would on the base type.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class panInquiryDetailsResponseBody
        Inherits CCMService.NDMLPANuatService.processModificationTestResponseBody
    End Class

    ''' <summary>
    ''' Request body type for panDownloadDetails. Its element name on the wire comes from the
    ''' MessageBodyMember Name in panDownloadDetailsRequest, not from this class name.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class panDownloadDetailsRequestBody
        Inherits CCMService.NDMLPANuatService.processModificationTestRequestBody
    End Class

    ''' <summary>
    ''' Reply body for panDownloadDetails. A separate type lets panDownloadDetailsResponse name its
    ''' own body type while reusing the base members.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class panDownloadDetailsResponseBody
        Inherits CCMService.NDMLPANuatService.processModificationTestResponseBody
    End Class

    ''' <summary>
    ''' Request body for panDownloadDetailsComplete; it adds nothing to the inherited four fields or
    ''' their ordering.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class panDownloadDetailsCompleteRequestBody
        Inherits CCMService.NDMLPANuatService.processModificationTestRequestBody
    End Class

    ''' <summary>
    ''' Reply body for panDownloadDetailsComplete; the client's string overload reads its inherited
    ''' [return] field.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class panDownloadDetailsCompleteResponseBody
        Inherits CCMService.NDMLPANuatService.processModificationTestResponseBody
    End Class

    ''' <summary>
    ''' A distinct type so that getPasscodeRequest has its own body type; it inherits the Test
    ''' body's members and their Order values.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class getPasscodeRequestBody
        Inherits CCMService.NDMLPANuatService.getPasscodeTestRequestBody
    End Class

    ''' <summary>
    ''' Reply body for getPasscode; an omitted return element leaves the inherited field Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class getPasscodeResponseBody
        Inherits CCMService.NDMLPANuatService.getPasscodeTestResponseBody
    End Class

    ''' <summary>
    ''' Request body for processModification, which the four-argument overloads fill field by field.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class processModificationRequestBody
        Inherits CCMService.NDMLPANuatService.processModificationTestRequestBody
    End Class

    ''' <summary>
    ''' Reply body for processModification, from which the synchronous overload returns [return].
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")> _
    Public Class processModificationResponseBody
        Inherits CCMService.NDMLPANuatService.processModificationTestResponseBody
    End Class
End Namespace
