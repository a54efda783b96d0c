' Client-side message contracts and a channel client for a remote SOAP service with five
' operations: getPanDetail, getPassword, processModification, processPanFile and registration.
' Each operation has a request class and a response class. Their attributes fix the wrapper
' element name, the shared XML namespace and the order of body elements, so the field Order values
' decide what goes on the wire. OkraServiceImplClient is the entry point: its flat overloads copy
' their arguments into a new request object and send it through the ClientBase channel. The
' synchronous forms then return the single return member of the response, while the Task forms
' hand back the whole response. Three operations carry a nillable array of nullable SByte inside
' an array element, while registration sends a plain SByte array as repeated elements.
Option Strict Off
Option Explicit On


Namespace NDMLKRAliveService

    ''' <summary>
    ''' Wrapped message contract for getPanDetail. IsWrapped puts the five body members inside one
    ''' getPanDetail element in the shared namespace, and the Order values below fix their sequence.
    ''' DebuggerStepThrough makes the debugger step over these members, and EditorBrowsable Advanced
    ''' can hide the type from code completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetail", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailRequest

        ''' <summary>
        ''' XmlArray writes this as one BCC_DE element holding one child element per item.
        ''' IsNullable means a Nothing array is written as a nil element instead of being dropped.
        ''' Each item may also be Nothing, because the element type is Nullable(Of SByte).
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As System.Nullable(Of SByte)

        ''' <summary>
        ''' Order 1 places this string right after the array. The Order values set the element
        ''' sequence in the body, so swapping them between fields changes the message even though
        ''' the field names stay the same.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ABB_UY As String

        ''' <summary>
        ''' Unqualified form writes the element without a namespace prefix, even though the wrapper
        ''' element is in the shared namespace; the same holds for every member below.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public DRR_KD As String

        ''' <summary>
        ''' ETT_CY is the fifth and last member. The registration request sends a field named
        ''' ETT_CYOrMiId in this slot instead.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ETT_CY As String

        ''' <summary>
        ''' Parameterless constructor, used when the serializer builds an instance. All fields start
        ''' as Nothing, and because IsNullable is set, any field left unset goes out as a nil
        ''' element.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Positional constructor that stores each argument as given. The array reference is kept,
        ''' not copied, so changing the caller's array before the message is sent changes what goes
        ''' out.
        ''' </summary>
        Public Sub New(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String)
            MyBase.New
            Me.BCC_DE = BCC_DE
            Me.ABB_UY = ABB_UY
            Me.CDD_ER = CDD_ER
            Me.DRR_KD = DRR_KD
            Me.ETT_CY = ETT_CY
        End Sub
    End Class

    ''' <summary>
    ''' Reply wrapper for getPanDetail, read from a getPanDetailResponse element. Its only body
    ''' member is the return array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetailResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailResponse

        ''' <summary>
        ''' A nil element leaves this field Nothing. The flat getPanDetail overload hands that value
        ''' straight back to its caller, so callers must check for Nothing before indexing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public getPanDetailReturn() As System.Nullable(Of SByte)

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Wraps an existing array without copying it. The client code shown here never calls this
        ''' constructor; it reads the field of the deserialized reply instead.
        ''' </summary>
        Public Sub New(ByVal getPanDetailReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.getPanDetailReturn = getPanDetailReturn
        End Sub
    End Class

    ''' <summary>
    ''' Request for getPassword: two nillable strings, password at Order 0 and then key at Order 1,
    ''' inside a getPassword wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPassword", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public password As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public key As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' The argument order matches the Order values, with password first. Both parameters are
        ''' strings, so swapping the two arguments compiles and silently swaps the two elements.
        ''' </summary>
        Public Sub New(ByVal password As String, ByVal key As String)
            MyBase.New
            Me.password = password
            Me.key = key
        End Sub
    End Class

    ''' <summary>
    ''' Reply for getPassword. Its single string member is what the flat getPassword overload
    ''' returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPasswordResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordResponse

        ''' <summary>
        ''' IsNullable lets the service send a nil element, which arrives here as Nothing rather
        ''' than as an empty string.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getPasswordReturn As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal getPasswordReturn As String)
            MyBase.New
            Me.getPasswordReturn = getPasswordReturn
        End Sub
    End Class

    ''' <summary>
    ''' Request for processModification, with the same five members, types and Order values as
    ''' getPanDetailRequest. Only the wrapper element name differs, which is what tells the two
    ''' operations apart on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processModification", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As System.Nullable(Of SByte)

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ABB_UY As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public DRR_KD As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ETT_CY As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Same argument order as the getPanDetail request constructor, so the same five values can
        ''' be passed to either operation.
        ''' </summary>
        Public Sub New(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String)
            MyBase.New
            Me.BCC_DE = BCC_DE
            Me.ABB_UY = ABB_UY
            Me.CDD_ER = CDD_ER
            Me.DRR_KD = DRR_KD
            Me.ETT_CY = ETT_CY
        End Sub
    End Class

    ''' <summary>
    ''' Reply for processModification, carrying one nillable array of nullable SByte, read the same
    ''' way as the getPanDetail reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processModificationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public processModificationReturn() As System.Nullable(Of SByte)

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal processModificationReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.processModificationReturn = processModificationReturn
        End Sub
    End Class

    ''' <summary>
    ''' Request for processPanFile, using the getPanDetail layout again under a processPanFile
    ''' wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFile", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As System.Nullable(Of SByte)

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ABB_UY As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public DRR_KD As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ETT_CY As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String)
            MyBase.New
            Me.BCC_DE = BCC_DE
            Me.ABB_UY = ABB_UY
            Me.CDD_ER = CDD_ER
            Me.DRR_KD = DRR_KD
            Me.ETT_CY = ETT_CY
        End Sub
    End Class

    ''' <summary>
    ''' Reply for processPanFile. The NDMLKRAuatService namespace reuses this class by inheritance,
    ''' so changing its member here changes that reply too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFileResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public processPanFileReturn() As System.Nullable(Of SByte)

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal processPanFileReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.processPanFileReturn = processPanFileReturn
        End Sub
    End Class

    ''' <summary>
    ''' Request for registration, laid out differently from the three other array requests: the
    ''' array holds plain SByte values and none of the members sets IsNullable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="registration", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationRequest

        ''' <summary>
        ''' XmlElement on an array writes one BCC_DE element per item, with no enclosing array
        ''' element. An array of 3 values therefore becomes three sibling BCC_DE elements. Because
        ''' IsNullable is not set, a Nothing array is left out of the message instead of being sent
        ''' as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("BCC_DE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As SByte

        ''' <summary>
        ''' Without IsNullable, a Nothing string is omitted from the body rather than written as a
        ''' nil element; the same holds for the next three strings.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public ABB_UY As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DRR_KD As String

        ''' <summary>
        ''' Fifth member, named ETT_CYOrMiId here rather than ETT_CY, which also changes the name of
        ''' its element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public ETT_CYOrMiId As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Takes a plain SByte array, so callers holding the nullable arrays used by the other
        ''' operations must convert them first.
        ''' </summary>
        Public Sub New(ByVal BCC_DE() As SByte, ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CYOrMiId As String)
            MyBase.New
            Me.BCC_DE = BCC_DE
            Me.ABB_UY = ABB_UY
            Me.CDD_ER = CDD_ER
            Me.DRR_KD = DRR_KD
            Me.ETT_CYOrMiId = ETT_CYOrMiId
        End Sub
    End Class

    ''' <summary>
    ''' Reply for registration. Like the request, it uses flat repeated elements instead of an array
    ''' wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="registrationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationResponse

        ''' <summary>
        ''' Each registrationReturn element becomes one item of this plain SByte array, so no item
        ''' can be Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("registrationReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public registrationReturn() As SByte

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal registrationReturn() As SByte)
            MyBase.New
            Me.registrationReturn = registrationReturn
        End Sub
    End Class

    ''' <summary>
    ''' Channel-based client for the OkraServiceImpl contract. ClientBase builds the channel from
    ''' the chosen endpoint and exposes it as Channel. Each operation comes as an Implements member
    ''' that takes and returns message objects, plus a flat overload that takes the fields directly,
    ''' each in a synchronous and a Task-returning form.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class OkraServiceImplClient
        Inherits System.ServiceModel.ClientBase(Of CCMService.NDMLKRAliveService.OkraServiceImpl)
        Implements CCMService.NDMLKRAliveService.OkraServiceImpl

        ''' <summary>
        ''' Takes binding and address from the configuration endpoint for this contract. ClientBase
        ''' fails if the configuration has no matching endpoint, or more than one without a way to
        ''' pick between them.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Selects a named endpoint from configuration, which is how to choose between several
        ''' endpoints configured for the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Uses the named configuration endpoint but replaces its address with remoteAddress,
        ''' keeping the binding from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Same as the string form, but with an EndpointAddress that can also carry an identity and
        ''' headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Builds the client without reading any configuration, so the caller supplies both the
        ''' binding and the address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Message-level form that forwards the request object unchanged to the channel. The flat
        ''' overload below routes through it, so faults and communication errors from the channel
        ''' reach both as exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetail(ByVal request As CCMService.NDMLKRAliveService.getPanDetailRequest) As CCMService.NDMLKRAliveService.getPanDetailResponse Implements CCMService.NDMLKRAliveService.OkraServiceImpl.getPanDetail
            Return MyBase.Channel.getPanDetail(request)
        End Function

        ''' <summary>
        ''' Flat form: copies the five arguments into a new getPanDetailRequest, sends it, and
        ''' returns only getPanDetailReturn from the reply.
        ''' </summary>
        Public Function getPanDetail(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String) As System.Nullable(Of SByte)()
            Dim inValue As CCMService.NDMLKRAliveService.getPanDetailRequest = New CCMService.NDMLKRAliveService.getPanDetailRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CY = ETT_CY
            ' Casting Me to the contract interface selects the Implements member that takes the
            ' request object, not this overload, so the call goes through the channel.
            Dim retVal As CCMService.NDMLKRAliveService.getPanDetailResponse = CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).getPanDetail(inValue)
            Return retVal.getPanDetailReturn
        End Function

        ''' <summary>
        ''' Task-returning message-level form, passed straight through to the channel's async
        ''' method.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetailAsync(ByVal request As CCMService.NDMLKRAliveService.getPanDetailRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.getPanDetailResponse) Implements CCMService.NDMLKRAliveService.OkraServiceImpl.getPanDetailAsync
            Return MyBase.Channel.getPanDetailAsync(request)
        End Function

        ''' <summary>
        ''' Unlike the synchronous flat form, this returns the whole response task, so the caller
        ''' reads getPanDetailReturn after awaiting it.
        ''' </summary>
        Public Function getPanDetailAsync(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.getPanDetailResponse)
            Dim inValue As CCMService.NDMLKRAliveService.getPanDetailRequest = New CCMService.NDMLKRAliveService.getPanDetailRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CY = ETT_CY
            Return CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).getPanDetailAsync(inValue)
        End Function

        ''' <summary>
        ''' Message-level getPassword, passed straight to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPassword(ByVal request As CCMService.NDMLKRAliveService.getPasswordRequest) As CCMService.NDMLKRAliveService.getPasswordResponse Implements CCMService.NDMLKRAliveService.OkraServiceImpl.getPassword
            Return MyBase.Channel.getPassword(request)
        End Function

        ''' <summary>
        ''' Flat form: wraps password and key into a request in that order and returns
        ''' getPasswordReturn, which is Nothing if the reply element was nil.
        ''' </summary>
        Public Function getPassword(ByVal password As String, ByVal key As String) As String
            Dim inValue As CCMService.NDMLKRAliveService.getPasswordRequest = New CCMService.NDMLKRAliveService.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Dim retVal As CCMService.NDMLKRAliveService.getPasswordResponse = CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).getPassword(inValue)
            Return retVal.getPasswordReturn
        End Function

        ''' <summary>
        ''' Task form of the message-level getPassword, with no extra handling.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPasswordAsync(ByVal request As CCMService.NDMLKRAliveService.getPasswordRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.getPasswordResponse) Implements CCMService.NDMLKRAliveService.OkraServiceImpl.getPasswordAsync
            Return MyBase.Channel.getPasswordAsync(request)
        End Function

        ''' <summary>
        ''' Async flat form: same wrapping as the synchronous getPassword, but it hands back the
        ''' response task unopened.
        ''' </summary>
        Public Function getPasswordAsync(ByVal password As String, ByVal key As String) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.getPasswordResponse)
            Dim inValue As CCMService.NDMLKRAliveService.getPasswordRequest = New CCMService.NDMLKRAliveService.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Return CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).getPasswordAsync(inValue)
        End Function

        ''' <summary>
        ''' Message-level processModification, forwarded unchanged to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModification(ByVal request As CCMService.NDMLKRAliveService.processModificationRequest) As CCMService.NDMLKRAliveService.processModificationResponse Implements CCMService.NDMLKRAliveService.OkraServiceImpl.processModification
            Return MyBase.Channel.processModification(request)
        End Function

        ''' <summary>
        ''' Flat processModification, built like getPanDetail. Only the request and response classes
        ''' differ, so the same five arguments reach a different wrapper element.
        ''' </summary>
        Public Function processModification(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String) As System.Nullable(Of SByte)()
            Dim inValue As CCMService.NDMLKRAliveService.processModificationRequest = New CCMService.NDMLKRAliveService.processModificationRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CY = ETT_CY
            Dim retVal As CCMService.NDMLKRAliveService.processModificationResponse = CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).processModification(inValue)
            Return retVal.processModificationReturn
        End Function

        ''' <summary>
        ''' Task form of processModification, forwarded unchanged to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModificationAsync(ByVal request As CCMService.NDMLKRAliveService.processModificationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.processModificationResponse) Implements CCMService.NDMLKRAliveService.OkraServiceImpl.processModificationAsync
            Return MyBase.Channel.processModificationAsync(request)
        End Function

        ''' <summary>
        ''' Builds the request like the synchronous flat form but returns the response task; the
        ''' caller unwraps processModificationReturn.
        ''' </summary>
        Public Function processModificationAsync(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.processModificationResponse)
            Dim inValue As CCMService.NDMLKRAliveService.processModificationRequest = New CCMService.NDMLKRAliveService.processModificationRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CY = ETT_CY
            Return CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).processModificationAsync(inValue)
        End Function

        ''' <summary>
        ''' Message-level processPanFile, forwarded unchanged to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFile(ByVal request As CCMService.NDMLKRAliveService.processPanFileRequest) As CCMService.NDMLKRAliveService.processPanFileResponse Implements CCMService.NDMLKRAliveService.OkraServiceImpl.processPanFile
            Return MyBase.Channel.processPanFile(request)
        End Function

        ''' <summary>
        ''' Flat processPanFile: fills a processPanFileRequest from the five arguments and returns
        ''' processPanFileReturn, which may be Nothing.
        ''' </summary>
        Public Function processPanFile(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String) As System.Nullable(Of SByte)()
            Dim inValue As CCMService.NDMLKRAliveService.processPanFileRequest = New CCMService.NDMLKRAliveService.processPanFileRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CY = ETT_CY
            Dim retVal As CCMService.NDMLKRAliveService.processPanFileResponse = CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).processPanFile(inValue)
            Return retVal.processPanFileReturn
        End Function

        ''' <summary>
        ''' Task form of processPanFile, forwarded unchanged to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFileAsync(ByVal request As CCMService.NDMLKRAliveService.processPanFileRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.processPanFileResponse) Implements CCMService.NDMLKRAliveService.OkraServiceImpl.processPanFileAsync
            Return MyBase.Channel.processPanFileAsync(request)
        End Function

        ''' <summary>
        ''' Async flat form; it returns the full processPanFileResponse task instead of the array.
        ''' </summary>
        Public Function processPanFileAsync(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CY As String) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.processPanFileResponse)
            Dim inValue As CCMService.NDMLKRAliveService.processPanFileRequest = New CCMService.NDMLKRAliveService.processPanFileRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CY = ETT_CY
            Return CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).processPanFileAsync(inValue)
        End Function

        ''' <summary>
        ''' Message-level registration. Its request carries the flat, non-nillable layout described
        ''' on registrationRequest.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registration(ByVal request As CCMService.NDMLKRAliveService.registrationRequest) As CCMService.NDMLKRAliveService.registrationResponse Implements CCMService.NDMLKRAliveService.OkraServiceImpl.registration
            Return MyBase.Channel.registration(request)
        End Function

        ''' <summary>
        ''' Flat registration takes a plain SByte array with ETT_CYOrMiId as the fifth argument. It
        ''' returns the plain array read from the repeated registrationReturn elements.
        ''' </summary>
        Public Function registration(ByVal BCC_DE() As SByte, ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CYOrMiId As String) As SByte()
            Dim inValue As CCMService.NDMLKRAliveService.registrationRequest = New CCMService.NDMLKRAliveService.registrationRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CYOrMiId = ETT_CYOrMiId
            Dim retVal As CCMService.NDMLKRAliveService.registrationResponse = CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).registration(inValue)
            Return retVal.registrationReturn
        End Function

        ''' <summary>
        ''' Task form of registration, forwarded unchanged to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registrationAsync(ByVal request As CCMService.NDMLKRAliveService.registrationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.registrationResponse) Implements CCMService.NDMLKRAliveService.OkraServiceImpl.registrationAsync
            Return MyBase.Channel.registrationAsync(request)
        End Function

        ''' <summary>
        ''' Async flat registration: same wrapping as the synchronous form, returning the
        ''' registrationResponse task for the caller to unwrap.
        ''' </summary>
        Public Function registrationAsync(ByVal BCC_DE() As SByte, ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal ETT_CYOrMiId As String) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.registrationResponse)
            Dim inValue As CCMService.NDMLKRAliveService.registrationRequest = New CCMService.NDMLKRAliveService.registrationRequest()
            inValue.BCC_DE = BCC_DE
            inValue.ABB_UY = ABB_UY
            inValue.CDD_ER = CDD_ER
            inValue.DRR_KD = DRR_KD
            inValue.ETT_CYOrMiId = ETT_CYOrMiId
            Return CType(Me,CCMService.NDMLKRAliveService.OkraServiceImpl).registrationAsync(inValue)
        End Function
    End Class
End Namespace
