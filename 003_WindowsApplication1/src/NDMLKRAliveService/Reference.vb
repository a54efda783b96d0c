' Defines the message contracts for the getPanDetail, getPassword, processModification,
' processPanFile and registration operations, each as a request class and a response class. WCF
' writes each request as a single wrapper element named by WrapperName in the WrapperNamespace,
' with the public fields as children in their Order, and reads the reply wrapper back into the
' matching response class. Most payloads travel as SByte arrays: four requests carry an input
' array plus credential strings, and every response except getPasswordResponse returns one SByte
' array. The registration pair encodes differently: its arrays are written as repeated elements,
' and its Nothing fields are dropped rather than sent as nil.
Option Strict On
Option Explicit On


Namespace NDMLKRAliveService
    
    ''' <summary>
    ''' Request for getPanDetail. The five body members go out in Order 0 to 4 inside the
    ''' getPanDetail wrapper. Renaming the class leaves the wire name unchanged, because WrapperName
    ''' is given explicitly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetail", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class getPanDetailRequest
        
        ''' <summary>
        ''' XmlArray with IsNullable True writes a Nothing array as a nil input element and an empty
        ''' array as an empty one, so the two cases stay apart; each value gets its own child
        ''' element. SByte holds -128 to 127, so a byte such as 200 is carried as -56 (200 - 256). A
        ''' checked conversion like CSByte(200) throws OverflowException instead of wrapping.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' IsNullable True sends a Nothing string as an element marked xsi:nil instead of omitting
        ''' it, so this element is written on every request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public userId As String
        
        ''' <summary>
        ''' Written in the Order 2 slot between userId and passKey; like the other strings, it is
        ''' sent as nil when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public userPassword As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Last body member (Order 4); a member added later needs Order 5 to follow it on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' Parameterless constructor used when the serializer creates an instance; all fields start
        ''' as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the caller's array reference without copying it, so changes made to that array
        ''' before the call is sent change what is sent.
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
    ''' Reply for getPanDetail, read from the getPanDetailResponse wrapper into its one array field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetailResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class getPanDetailResponse
        
        ''' <summary>
        ''' A nil element deserializes to Nothing and an empty wrapper to a zero-length array, so
        ''' check for Nothing before reading Length. Entries are Nullable, and reading Value on an
        ''' entry with no value throws InvalidOperationException. To get bytes back, add 256 to
        ''' negative entries, so -56 becomes 200.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public getPanDetailReturn() As System.Nullable(Of SByte)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the array as given, by reference.
        ''' </summary>
        Public Sub New(ByVal getPanDetailReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.getPanDetailReturn = getPanDetailReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for getPassword, the one operation here that carries only strings: a password and a
    ''' key go in, and a single string comes back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPassword", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class getPasswordRequest
        
        ''' <summary>
        ''' Nillable, so a Nothing password still produces the element, marked nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public password As String
        
        ''' <summary>
        ''' Sent after password because of its Order of 1; a Nothing key is also written as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public key As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal password As String, ByVal key As String)
            MyBase.New
            Me.password = password
            Me.key = key
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for getPassword; the result is the text of the getPasswordReturn element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPasswordResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class getPasswordResponse
        
        ''' <summary>
        ''' Nothing when the service sends the element as nil, and an empty string when it sends an
        ''' empty element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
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
    ''' Request for processModification. Its members, their Order and their encoding match
    ''' getPanDetailRequest; only the WrapperName differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processModification", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class processModificationRequest
        
        ''' <summary>
        ''' Same nullable array encoding as the other input arrays: Nothing becomes a nil element,
        ''' an empty array an empty element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Nillable string written at Order 1, straight after the input array.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public userId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public userPassword As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public passKey As String
        
        ''' <summary>
        ''' okraCd closes the body at Order 4 and, like the other strings, is sent as nil when
        ''' Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public okraCd As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns all five members from the arguments with no checks, so any Nothing argument
        ''' reaches the wire as a nil element; the array is held by reference, not copied.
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
    ''' Reply for processModification, carrying one nullable SByte array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processModificationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class processModificationResponse
        
        ''' <summary>
        ''' Nothing when the reply element is nil. Converting entries to bytes means adding 256 to
        ''' negatives, so -1 becomes 255 and 127 stays 127.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True),  _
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
    ''' Request for processPanFile, built and encoded like the getPanDetail and processModification
    ''' requests; only the wrapper name sets it apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFile", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class processPanFileRequest
        
        ''' <summary>
        ''' A large payload becomes one child element per value, so the message grows with every
        ''' entry in the array.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public userId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public userPassword As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public passKey As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True)>  _
        Public okraCd As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Arguments are stored in the same order as the body members; nothing is validated or
        ''' copied.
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
    ''' Reply for processPanFile, read from the processPanFileResponse wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFileResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class processPanFileResponse
        
        ''' <summary>
        ''' Deserialized like the other nullable array replies: Nothing for a nil element, and
        ''' Nullable entries that need HasValue checked before Value is read.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True),  _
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
    ''' Request for registration, which is encoded differently from the other requests: its array
    ''' uses XmlElement rather than XmlArray, and its strings have no IsNullable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="registration", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class registrationRequest
        
        ''' <summary>
        ''' XmlElement on an array flattens it. Each value becomes its own input element directly
        ''' under the wrapper, with no enclosing element, so three values give three input elements,
        ''' and both Nothing and an empty array give none. Entries are plain SByte, so no single
        ''' entry can be Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("input", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0)>  _
        Public input() As SByte
        
        ''' <summary>
        ''' Without IsNullable, a Nothing string is left out of the message entirely instead of
        ''' being sent as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userId As String
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, like the other strings in this request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userPassword As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Written at Order 4 under its own name, okraCdOrMiId, and omitted when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public okraCdOrMiId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the SByte array by reference, without copying, along with the four strings.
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
    ''' Reply for registration, read from the registrationResponse wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="registrationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=True)>  _
    Public Class registrationResponse
        
        ''' <summary>
        ''' Flattened like the request: the array is filled from every registrationReturn element
        ''' directly under the wrapper, in document order. Values are plain SByte, so -56 maps back
        ''' to the byte 200 without any per-entry null check.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("registrationReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0)>  _
        Public registrationReturn() As SByte
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the given array by reference.
        ''' </summary>
        Public Sub New(ByVal registrationReturn() As SByte)
            MyBase.New
            Me.registrationReturn = registrationReturn
        End Sub
    End Class
End Namespace
