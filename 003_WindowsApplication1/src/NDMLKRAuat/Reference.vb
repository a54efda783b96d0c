' Defines the request and response message shapes for five remote operations, plus a client that
' sends them, all under the NDMLKRAuat namespace. Each request class turns its public fields into
' the wrapped body of the outgoing message in a fixed order. Each response class holds one return
' field. OkraServiceImplClient builds these objects from plain arguments and passes them to the
' channel opened by ClientBase. For synchronous calls it also unwraps the return field. The client
' has the same operations and signatures as the one in NDMLKRAliveService, but it is bound to this
' namespace's OkraServiceImpl contract and message types.
Option Compare Text
Option Strict On
Option Explicit On


Namespace NDMLKRAuat
    
    ''' <summary>
    ''' With IsWrapped true, the five body members are written inside one wrapper element named
    ''' getPanDetail, placed in the wrapper namespace. Changing WrapperName or WrapperNamespace
    ''' changes the element the service has to match. EditorBrowsable Advanced hides the class from
    ''' default IntelliSense lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetail", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailRequest
        
        ''' <summary>
        ''' Order 0 puts input first inside the wrapper, and the Order values 0 to 4 fix the
        ''' sequence of elements on the wire. XmlArray makes the array a container element with one
        ''' child per item. IsNullable true writes a Nothing array as a nil element instead of
        ''' leaving it out.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Unqualified form writes this element with no namespace, unlike the wrapper around it.
        ''' IsNullable true sends a Nothing value as an explicit nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        ''' <summary>
        ''' Sent as an ordinary text element in the message body at Order 2, so how it is protected
        ''' in transit depends on the binding's security settings.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' Order 3 keeps passKey after userPassword and before okraCd on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Order 4 makes okraCd the last element inside the getPanDetail wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' The XmlSerializer needs a public parameterless constructor to create the object when
        ''' reading a message. The client also uses it, then sets the fields one by one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns each argument to its field. The input array is stored by reference, so later
        ''' changes to the caller's array show up in this request.
        ''' </summary>
        Public Sub New(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String)
            MyBase.New
            Me.input = input
            Me.userId = userId
            Me.userPassword = userPassword
            Me.passKey = passKey
            Me.okraCd = okraCd
        End Sub
    End Class
    
    ''' <summary>
    ''' Matches the wrapper element named getPanDetailResponse. Its single body member carries the
    ''' result that the client's synchronous getPanDetail returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetailResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailResponse
        
        ''' <summary>
        ''' Uses the same array form as the request input: a container element with one unqualified
        ''' item per value, and a nil element read back as Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public getPanDetailReturn() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Used by the serializer when it reads the response, before it fills getPanDetailReturn.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given array by reference as the return field.
        ''' </summary>
        Public Sub New(ByVal getPanDetailReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.getPanDetailReturn = getPanDetailReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped in a getPassword element, this carries just two strings, password at Order 0 and
    ''' then key at Order 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPassword", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordRequest
        
        ''' <summary>
        ''' Sent first in the wrapper; a Nothing value goes out as a nil element because IsNullable
        ''' is true.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public password As String
        
        ''' <summary>
        ''' Sent second; like password, a Nothing value becomes an explicit nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public key As String
        
        ''' <summary>
        ''' Needed for XML deserialization; the client uses it and then assigns password and key.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets both strings in one step, in the same order as their Order values.
        ''' </summary>
        Public Sub New(ByVal password As String, ByVal key As String)
            MyBase.New
            Me.password = password
            Me.key = key
        End Sub
    End Class
    
    ''' <summary>
    ''' Matches the getPasswordResponse wrapper, whose only member is the string the client returns
    ''' from getPassword.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPasswordResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordResponse
        
        ''' <summary>
        ''' A nil element in the response is read back as Nothing, which the synchronous client
        ''' passes straight to its caller.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getPasswordReturn As String
        
        ''' <summary>
        ''' Used by the serializer when it reads a getPassword reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the returned string as the only field.
        ''' </summary>
        Public Sub New(ByVal getPasswordReturn As String)
            MyBase.New
            Me.getPasswordReturn = getPasswordReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Has the same five members, types, orders and XML settings as getPanDetailRequest; only the
    ''' wrapper element name, processModification, differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processModification", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationRequest
        
        ''' <summary>
        ''' Order 0 array, written as a container element with one unqualified item per value, or as
        ''' nil when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Order 1 string, sent as nil when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        ''' <summary>
        ''' Order 2 string, sent as a plain text element, or as nil when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' Order 3 string, sent between userPassword and okraCd.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Order 4 string and the last element inside the processModification wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' Needed by the serializer; the client uses it and then assigns the fields one by one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns all five fields, keeping a reference to the caller's input array rather than a
        ''' copy.
        ''' </summary>
        Public Sub New(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String)
            MyBase.New
            Me.input = input
            Me.userId = userId
            Me.userPassword = userPassword
            Me.passKey = passKey
            Me.okraCd = okraCd
        End Sub
    End Class
    
    ''' <summary>
    ''' Matches the processModificationResponse wrapper, which holds the one array the synchronous
    ''' client returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processModificationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationResponse
        
        ''' <summary>
        ''' Read from a container element of unqualified items; a nil container becomes Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public processModificationReturn() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Used by the serializer when it reads a processModification reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given array by reference as the return field.
        ''' </summary>
        Public Sub New(ByVal processModificationReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.processModificationReturn = processModificationReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Has the same member layout as getPanDetailRequest, but under the processPanFile wrapper
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFile", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileRequest
        
        ''' <summary>
        ''' Order 0 array, using the same container-and-items form as the other nullable SByte
        ''' inputs.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Order 1 string; Nothing is sent as a nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        ''' <summary>
        ''' Order 2 string; Nothing is sent as a nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' Order 3 string; Nothing is sent as a nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Order 4 string and the last member inside the processPanFile wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' Needed by the serializer; the client uses it and then fills the fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns all five fields, keeping a reference to the caller's array.
        ''' </summary>
        Public Sub New(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String)
            MyBase.New
            Me.input = input
            Me.userId = userId
            Me.userPassword = userPassword
            Me.passKey = passKey
            Me.okraCd = okraCd
        End Sub
    End Class
    
    ''' <summary>
    ''' Matches the processPanFileResponse wrapper, whose only member is the array that
    ''' processPanFile returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFileResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileResponse
        
        ''' <summary>
        ''' Read from a container element of unqualified items; a nil container becomes Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public processPanFileReturn() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Used by the serializer when it reads a processPanFile reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given array by reference as the return field.
        ''' </summary>
        Public Sub New(ByVal processPanFileReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.processPanFileReturn = processPanFileReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Differs from the other request classes. Its fields use XmlElement without IsNullable, so a
    ''' Nothing value is left out of the message rather than sent as nil. Its fifth member is
    ''' okraCdOrMiId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="registration", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationRequest
        
        ''' <summary>
        ''' XmlElement on an array writes each SByte as its own repeated element named input,
        ''' directly inside the wrapper with no container. A Nothing or empty array therefore
        ''' produces no input elements at all.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("input", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As SByte
        
        ''' <summary>
        ''' Order 1; a Nothing userId is omitted from the body rather than marked nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userId As String
        
        ''' <summary>
        ''' Order 2; a Nothing password is omitted from the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' Order 3; a Nothing passKey is omitted from the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Order 4 and the last member; it takes the place of okraCd in this operation, and a
        ''' Nothing value is omitted.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public okraCdOrMiId As String
        
        ''' <summary>
        ''' Needed by the serializer; the client uses it and then assigns the fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns all five fields; the SByte array is kept by reference, not copied.
        ''' </summary>
        Public Sub New(ByVal input() As SByte, ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCdOrMiId As String)
            MyBase.New
            Me.input = input
            Me.userId = userId
            Me.userPassword = userPassword
            Me.passKey = passKey
            Me.okraCdOrMiId = okraCdOrMiId
        End Sub
    End Class
    
    ''' <summary>
    ''' Matches the registrationResponse wrapper, which carries one plain SByte array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="registrationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationResponse
        
        ''' <summary>
        ''' Each returned value arrives as its own repeated registrationReturn element, and the
        ''' XmlSerializer gathers them back into this array.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("registrationReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public registrationReturn() As SByte
        
        ''' <summary>
        ''' Used by the serializer when it reads a registration reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given array by reference as the return field.
        ''' </summary>
        Public Sub New(ByVal registrationReturn() As SByte)
            MyBase.New
            Me.registrationReturn = registrationReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' ClientBase supplies channel creation and lifetime, and implementing the interface lets an
    ''' instance be passed wherever this namespace's OkraServiceImpl is expected.
    ''' DebuggerStepThrough makes the debugger skip its members. The client is IDisposable, so it
    ''' should be closed or disposed after use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class OkraServiceImplClient
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.NDMLKRAuat.OkraServiceImpl)
        Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl
        
        ''' <summary>
        ''' Given no name, ClientBase looks in configuration for the single endpoint set up for this
        ''' contract. Construction fails if there is none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the named endpoint element, so several endpoints for this contract can sit side
        ''' by side in configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named configuration's binding and behaviours but replaces its address with the
        ''' given URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Like the string overload, but the EndpointAddress object can also carry identity and
        ''' headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client from code alone, with no configuration lookup at all.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Sends the request message over the channel, which ClientBase opens on first use of
        ''' Channel, and returns the reply as received. Faults and transport errors are raised as
        ''' exceptions here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetail(ByVal request As WindowsApplication1.NDMLKRAuat.getPanDetailRequest) As WindowsApplication1.NDMLKRAuat.getPanDetailResponse Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.getPanDetail
            Return MyBase.Channel.getPanDetail(request)
        End Function
        
        ''' <summary>
        ''' Copies the arguments into a new getPanDetailRequest, sends it through the
        ''' interface-implementing overload, and returns only getPanDetailReturn.
        ''' </summary>
        Public Function getPanDetail(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAuat.getPanDetailRequest = New WindowsApplication1.NDMLKRAuat.getPanDetailRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            ' The cast sends the call through the interface method, so the plain-argument path and
            ' the message path share one route to the channel.
            Dim retVal As WindowsApplication1.NDMLKRAuat.getPanDetailResponse = CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).getPanDetail(inValue)
            Return retVal.getPanDetailReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's task without awaiting it, so errors appear only when the task is
        ''' awaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetailAsync(ByVal request As WindowsApplication1.NDMLKRAuat.getPanDetailRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.getPanDetailResponse) Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.getPanDetailAsync
            Return MyBase.Channel.getPanDetailAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the whole response task, not the unwrapped array, so callers read
        ''' getPanDetailReturn from its result.
        ''' </summary>
        Public Function getPanDetailAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.getPanDetailResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuat.getPanDetailRequest = New WindowsApplication1.NDMLKRAuat.getPanDetailRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).getPanDetailAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the getPassword message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPassword(ByVal request As WindowsApplication1.NDMLKRAuat.getPasswordRequest) As WindowsApplication1.NDMLKRAuat.getPasswordResponse Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.getPassword
            Return MyBase.Channel.getPassword(request)
        End Function
        
        ''' <summary>
        ''' Packs password and key into a request and returns getPasswordReturn as a plain String.
        ''' </summary>
        Public Function getPassword(ByVal password As String, ByVal key As String) As String
            Dim inValue As WindowsApplication1.NDMLKRAuat.getPasswordRequest = New WindowsApplication1.NDMLKRAuat.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Dim retVal As WindowsApplication1.NDMLKRAuat.getPasswordResponse = CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).getPassword(inValue)
            Return retVal.getPasswordReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's pending getPassword task.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPasswordAsync(ByVal request As WindowsApplication1.NDMLKRAuat.getPasswordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.getPasswordResponse) Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.getPasswordAsync
            Return MyBase.Channel.getPasswordAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response task, so the string must be taken from getPasswordReturn after
        ''' completion.
        ''' </summary>
        Public Function getPasswordAsync(ByVal password As String, ByVal key As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.getPasswordResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuat.getPasswordRequest = New WindowsApplication1.NDMLKRAuat.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Return CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).getPasswordAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the processModification message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModification(ByVal request As WindowsApplication1.NDMLKRAuat.processModificationRequest) As WindowsApplication1.NDMLKRAuat.processModificationResponse Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.processModification
            Return MyBase.Channel.processModification(request)
        End Function
        
        ''' <summary>
        ''' Builds a processModificationRequest from the five arguments and returns only
        ''' processModificationReturn.
        ''' </summary>
        Public Function processModification(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAuat.processModificationRequest = New WindowsApplication1.NDMLKRAuat.processModificationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Dim retVal As WindowsApplication1.NDMLKRAuat.processModificationResponse = CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).processModification(inValue)
            Return retVal.processModificationReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's task for processModification without waiting on it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModificationAsync(ByVal request As WindowsApplication1.NDMLKRAuat.processModificationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.processModificationResponse) Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.processModificationAsync
            Return MyBase.Channel.processModificationAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the full response task rather than the unwrapped array.
        ''' </summary>
        Public Function processModificationAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.processModificationResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuat.processModificationRequest = New WindowsApplication1.NDMLKRAuat.processModificationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).processModificationAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the processPanFile message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFile(ByVal request As WindowsApplication1.NDMLKRAuat.processPanFileRequest) As WindowsApplication1.NDMLKRAuat.processPanFileResponse Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.processPanFile
            Return MyBase.Channel.processPanFile(request)
        End Function
        
        ''' <summary>
        ''' Builds a processPanFileRequest from the five arguments and returns only
        ''' processPanFileReturn.
        ''' </summary>
        Public Function processPanFile(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAuat.processPanFileRequest = New WindowsApplication1.NDMLKRAuat.processPanFileRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Dim retVal As WindowsApplication1.NDMLKRAuat.processPanFileResponse = CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).processPanFile(inValue)
            Return retVal.processPanFileReturn
        End Function
        
        ''' <summary>
        ''' Returns the channel's task for processPanFile without waiting on it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFileAsync(ByVal request As WindowsApplication1.NDMLKRAuat.processPanFileRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.processPanFileResponse) Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.processPanFileAsync
            Return MyBase.Channel.processPanFileAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the full response task, so callers read processPanFileReturn from its result.
        ''' </summary>
        Public Function processPanFileAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.processPanFileResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuat.processPanFileRequest = New WindowsApplication1.NDMLKRAuat.processPanFileRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).processPanFileAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the registration message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registration(ByVal request As WindowsApplication1.NDMLKRAuat.registrationRequest) As WindowsApplication1.NDMLKRAuat.registrationResponse Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.registration
            Return MyBase.Channel.registration(request)
        End Function
        
        ''' <summary>
        ''' Takes and returns plain SByte arrays, and passes okraCdOrMiId in the fifth position
        ''' where the other operations pass okraCd.
        ''' </summary>
        Public Function registration(ByVal input() As SByte, ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCdOrMiId As String) As SByte()
            Dim inValue As WindowsApplication1.NDMLKRAuat.registrationRequest = New WindowsApplication1.NDMLKRAuat.registrationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCdOrMiId = okraCdOrMiId
            Dim retVal As WindowsApplication1.NDMLKRAuat.registrationResponse = CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).registration(inValue)
            Return retVal.registrationReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registrationAsync(ByVal request As WindowsApplication1.NDMLKRAuat.registrationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.registrationResponse) Implements WindowsApplication1.NDMLKRAuat.OkraServiceImpl.registrationAsync
            Return MyBase.Channel.registrationAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response task, so callers read registrationReturn from the completed result.
        ''' </summary>
        Public Function registrationAsync(ByVal input() As SByte, ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCdOrMiId As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.registrationResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuat.registrationRequest = New WindowsApplication1.NDMLKRAuat.registrationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCdOrMiId = okraCdOrMiId
            Return CType(Me,WindowsApplication1.NDMLKRAuat.OkraServiceImpl).registrationAsync(inValue)
        End Function
    End Class
End Namespace
