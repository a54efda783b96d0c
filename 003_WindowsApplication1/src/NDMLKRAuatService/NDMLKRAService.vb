' Defines the wrapped SOAP message classes and a WCF client for the OkraServiceImpl contract. Each
' operation has a request class, whose public fields become ordered child elements of a wrapper
' element named after the operation, and a response class with one return field.
' OkraServiceImplClient offers each operation twice. One form passes a prebuilt request straight
' to the channel. The other copies loose arguments into a new request, calls the first form
' through the interface, and returns the unwrapped field (blocking) or the response task (async).
' Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NDMLKRAuatService
    
    ''' <summary>
    ''' IsWrapped:=true places every body member inside one getPanDetail element in the given
    ''' wrapper namespace. The wrapper name and namespace must match what the service expects, or it
    ''' will not recognize the message.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetail", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailRequest
        
        ''' <summary>
        ''' Because of the XmlArray attributes, input is written as one container element with a
        ''' child element per item. IsNullable:=true means a Nothing array is still sent, as a nil
        ''' element, rather than left out. SByte holds -128 to 127, so data taken from a Byte() must
        ''' be reinterpreted: a byte of 200 becomes -56 (200 - 256).
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Form Unqualified writes this element without a namespace, unlike the wrapper.
        ''' IsNullable:=true sends a Nothing userId as a nil element, so the element is always
        ''' present.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        ''' <summary>
        ''' Order:=2 places userPassword after userId. The Order values 0 to 4 fix the sequence of
        ''' elements in the body, and changing them changes the XML the server receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' passKey goes out as plain element text, like the other string fields. Nothing in this
        ''' class transforms or checks it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        ''' <summary>
        ''' okraCd is the last element, with Order:=4, and follows the same nil rule as the other
        ''' string fields.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' This constructor leaves every field Nothing. Each field that should carry a value must
        ''' be set before sending; any left unset goes out as a nil element.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Each argument is stored in the field of the same name, with no checks. The array is kept
        ''' by reference, so changing the caller's array before the send also changes what is sent.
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
    ''' This wrapped response is read from a getPanDetailResponse element in the same namespace as
    ''' the request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetailResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailResponse
        
        ''' <summary>
        ''' getPanDetailReturn is read from a container element with one child per item. If the
        ''' service sends the element as nil, the field is Nothing, so callers must check before
        ''' indexing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public getPanDetailReturn() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' The serializer uses this constructor when reading a reply and then fills the field from
        ''' the XML.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores the given array reference as the return value. It does not copy
        ''' the array.
        ''' </summary>
        Public Sub New(ByVal getPanDetailReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.getPanDetailReturn = getPanDetailReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' The getPassword request is the only one here with no array. It carries just two strings, in
    ''' the order password then key.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPassword", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordRequest
        
        ''' <summary>
        ''' password is element 0 of the getPassword wrapper. A Nothing value goes out as a nil
        ''' element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public password As String
        
        ''' <summary>
        ''' key is element 1 and follows password in the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public key As String
        
        ''' <summary>
        ''' Both fields start as Nothing and must be set before sending.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores both strings as given.
        ''' </summary>
        Public Sub New(ByVal password As String, ByVal key As String)
            MyBase.New
            Me.password = password
            Me.key = key
        End Sub
    End Class
    
    ''' <summary>
    ''' This response wraps a single string rather than a byte array.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getPasswordResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordResponse
        
        ''' <summary>
        ''' getPasswordReturn is Nothing when the service sends a nil element. Callers using the
        ''' flattened getPassword receive that Nothing directly.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getPasswordReturn As String
        
        ''' <summary>
        ''' The serializer creates the object through this constructor before filling
        ''' getPasswordReturn.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores the string unchanged.
        ''' </summary>
        Public Sub New(ByVal getPasswordReturn As String)
            MyBase.New
            Me.getPasswordReturn = getPasswordReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' This request has the same five fields, order and attributes as getPanDetailRequest. Only the
    ''' wrapper name differs, so the wrapper element and action are what tell the two calls apart.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processModification", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationRequest
        
        ''' <summary>
        ''' The array container and nil rules are the same as for getPanDetailRequest.input, and
        ''' SByte values are limited to -128 to 127.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Like the other string fields, userId is unqualified and nillable, and it is sent in
        ''' position 1.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        ''' <summary>
        ''' Sent in position 2. A Nothing value is sent as nil, not left out.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' Sent in position 3, as plain element text.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Sent last, in position 4.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' This constructor leaves all five fields Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor copies the argument references into the fields with no checks.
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
    ''' This class is read from the processModificationResponse wrapper element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processModificationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationResponse
        
        ''' <summary>
        ''' The return is a container of nullable SByte items, and the field is Nothing when the
        ''' service sends nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public processModificationReturn() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' The serializer uses this constructor when reading a reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores the array reference as given.
        ''' </summary>
        Public Sub New(ByVal processModificationReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.processModificationReturn = processModificationReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' This request also has the five-field layout, under the processPanFile wrapper name. Its
    ''' field set is the same as the other two array requests.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFile", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileRequest
        
        ''' <summary>
        ''' The array is written as a container with one child per item, and a Nothing array is sent
        ''' as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Sent in position 1, unqualified and nillable.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        ''' <summary>
        ''' Sent in position 2.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' Sent in position 3.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Sent in position 4, last in the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' This constructor leaves every field Nothing until it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores each argument in the field of the same name, keeping the array
        ''' by reference.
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
    ''' This class is read from the processPanFileResponse wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFileResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileResponse
        
        ''' <summary>
        ''' The field is Nothing if the service returns a nil element, so check it before reading
        ''' items.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public processPanFileReturn() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' The serializer uses this constructor while reading.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores the array reference unchanged.
        ''' </summary>
        Public Sub New(ByVal processPanFileReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.processPanFileReturn = processPanFileReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' The registration request is serialized differently from the other array requests. Its fields
    ''' have no IsNullable setting and use XmlElement rather than XmlArray, so an unset field is
    ''' left out of the message instead of being sent as nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="registration", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationRequest
        
        ''' <summary>
        ''' With XmlElement on an array, each byte becomes its own repeated input element, with no
        ''' container around them. For example, {1, -2} is written as two sibling input elements.
        ''' Plain SByte items cannot be Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("input", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As SByte
        
        ''' <summary>
        ''' userId is unqualified. If it is Nothing, the element is left out rather than sent as
        ''' nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userId As String
        
        ''' <summary>
        ''' Sent in position 2, and left out when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' Sent in position 3, and left out when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public passKey As String
        
        ''' <summary>
        ''' okraCdOrMiId takes position 4, which the other requests give to okraCd. It is left out
        ''' when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public okraCdOrMiId As String
        
        ''' <summary>
        ''' This constructor leaves all fields Nothing, which means none of them is written unless
        ''' set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores the arguments as given, keeping the byte array by reference.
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
    ''' This class is read from the registrationResponse wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="registrationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationResponse
        
        ''' <summary>
        ''' The return is read from repeated registrationReturn elements with no container, and each
        ''' item is a plain SByte.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("registrationReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public registrationReturn() As SByte
        
        ''' <summary>
        ''' The serializer uses this constructor when reading the reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor stores the array reference unchanged.
        ''' </summary>
        Public Sub New(ByVal registrationReturn() As SByte)
            MyBase.New
            Me.registrationReturn = registrationReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' ClientBase owns the channel and its lifetime. The caller should close the client when done,
    ''' or abort it after a fault, so that the connection is released.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class OkraServiceImplClient
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.NDMLKRAuatService.OkraServiceImpl)
        Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl
        
        ''' <summary>
        ''' This constructor takes the endpoint from config whose contract matches OkraServiceImpl.
        ''' ClientBase throws if config holds no such endpoint, or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor selects the configured endpoint element with this name.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The address string overrides the address in the named endpoint, while the binding still
        ''' comes from config.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This constructor is the same as the string form, but takes an EndpointAddress object for
        ''' the override.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This constructor builds the client from the given binding and address alone, without
        ''' reading config.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The prebuilt request goes straight to the channel. Communication errors and service
        ''' faults surface as exceptions from this call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetail(ByVal request As WindowsApplication1.NDMLKRAuatService.getPanDetailRequest) As WindowsApplication1.NDMLKRAuatService.getPanDetailResponse Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.getPanDetail
            Return MyBase.Channel.getPanDetail(request)
        End Function
        
        ''' <summary>
        ''' This flattened form returns only the unwrapped return array. The result is Nothing when
        ''' the service returns nil.
        ''' </summary>
        Public Function getPanDetail(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            ' A new request object is built on every call, so no state from earlier calls is
            ' carried over.
            Dim inValue As WindowsApplication1.NDMLKRAuatService.getPanDetailRequest = New WindowsApplication1.NDMLKRAuatService.getPanDetailRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            ' The call goes through the OkraServiceImpl interface, which reaches the
            ' request-object overload and then the channel.
            Dim retVal As WindowsApplication1.NDMLKRAuatService.getPanDetailResponse = CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).getPanDetail(inValue)
            Return retVal.getPanDetailReturn
        End Function
        
        ''' <summary>
        ''' The channel's task-based call is returned unchanged, so exceptions appear when the task
        ''' is awaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPanDetailAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.getPanDetailRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.getPanDetailResponse) Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.getPanDetailAsync
            Return MyBase.Channel.getPanDetailAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the blocking form, this method returns the whole response task, and the caller
        ''' must read getPanDetailReturn after awaiting it.
        ''' </summary>
        Public Function getPanDetailAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.getPanDetailResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuatService.getPanDetailRequest = New WindowsApplication1.NDMLKRAuatService.getPanDetailRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).getPanDetailAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The password request is sent directly through the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPassword(ByVal request As WindowsApplication1.NDMLKRAuatService.getPasswordRequest) As WindowsApplication1.NDMLKRAuatService.getPasswordResponse Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.getPassword
            Return MyBase.Channel.getPassword(request)
        End Function
        
        ''' <summary>
        ''' This form returns only the string from the response, and the result is Nothing if the
        ''' service sent nil.
        ''' </summary>
        Public Function getPassword(ByVal password As String, ByVal key As String) As String
            Dim inValue As WindowsApplication1.NDMLKRAuatService.getPasswordRequest = New WindowsApplication1.NDMLKRAuatService.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Dim retVal As WindowsApplication1.NDMLKRAuatService.getPasswordResponse = CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).getPassword(inValue)
            Return retVal.getPasswordReturn
        End Function
        
        ''' <summary>
        ''' This method passes through the channel's task for getPassword.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getPasswordAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.getPasswordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.getPasswordResponse) Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.getPasswordAsync
            Return MyBase.Channel.getPasswordAsync(request)
        End Function
        
        ''' <summary>
        ''' This method returns the response task, not the string, so awaiting callers read
        ''' getPasswordReturn themselves.
        ''' </summary>
        Public Function getPasswordAsync(ByVal password As String, ByVal key As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.getPasswordResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuatService.getPasswordRequest = New WindowsApplication1.NDMLKRAuatService.getPasswordRequest()
            inValue.password = password
            inValue.key = key
            Return CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).getPasswordAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The request goes directly to the channel's processModification call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModification(ByVal request As WindowsApplication1.NDMLKRAuatService.processModificationRequest) As WindowsApplication1.NDMLKRAuatService.processModificationResponse Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.processModification
            Return MyBase.Channel.processModification(request)
        End Function
        
        ''' <summary>
        ''' This form builds the five-field request, calls through the interface, and returns just
        ''' processModificationReturn.
        ''' </summary>
        Public Function processModification(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAuatService.processModificationRequest = New WindowsApplication1.NDMLKRAuatService.processModificationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            ' The cast routes the call to the request-object overload implementing the interface.
            Dim retVal As WindowsApplication1.NDMLKRAuatService.processModificationResponse = CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).processModification(inValue)
            Return retVal.processModificationReturn
        End Function
        
        ''' <summary>
        ''' This method returns the channel's task, and errors appear only when it is awaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processModificationAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.processModificationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.processModificationResponse) Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.processModificationAsync
            Return MyBase.Channel.processModificationAsync(request)
        End Function
        
        ''' <summary>
        ''' This method returns the response task rather than the unwrapped array.
        ''' </summary>
        Public Function processModificationAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.processModificationResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuatService.processModificationRequest = New WindowsApplication1.NDMLKRAuatService.processModificationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).processModificationAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The prebuilt request is forwarded directly to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFile(ByVal request As WindowsApplication1.NDMLKRAuatService.processPanFileRequest) As WindowsApplication1.NDMLKRAuatService.processPanFileResponse Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.processPanFile
            Return MyBase.Channel.processPanFile(request)
        End Function
        
        ''' <summary>
        ''' This form returns processPanFileReturn alone, and the result is Nothing if the service
        ''' sent nil.
        ''' </summary>
        Public Function processPanFile(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Nullable(Of SByte)()
            Dim inValue As WindowsApplication1.NDMLKRAuatService.processPanFileRequest = New WindowsApplication1.NDMLKRAuatService.processPanFileRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            ' Going through the interface sends the call to the request-object overload above.
            Dim retVal As WindowsApplication1.NDMLKRAuatService.processPanFileResponse = CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).processPanFile(inValue)
            Return retVal.processPanFileReturn
        End Function
        
        ''' <summary>
        ''' This method hands back the channel's task for processPanFile.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function processPanFileAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.processPanFileRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.processPanFileResponse) Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.processPanFileAsync
            Return MyBase.Channel.processPanFileAsync(request)
        End Function
        
        ''' <summary>
        ''' This method returns the whole response task, not the return array.
        ''' </summary>
        Public Function processPanFileAsync(ByVal input() As System.Nullable(Of SByte), ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCd As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.processPanFileResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuatService.processPanFileRequest = New WindowsApplication1.NDMLKRAuatService.processPanFileRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCd = okraCd
            Return CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).processPanFileAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The registration request is forwarded to the channel. Its unset fields are left out of
        ''' the message rather than sent as nil.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registration(ByVal request As WindowsApplication1.NDMLKRAuatService.registrationRequest) As WindowsApplication1.NDMLKRAuatService.registrationResponse Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.registration
            Return MyBase.Channel.registration(request)
        End Function
        
        ''' <summary>
        ''' This form takes and returns plain SByte arrays, unlike the other operations, and returns
        ''' only registrationReturn.
        ''' </summary>
        Public Function registration(ByVal input() As SByte, ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCdOrMiId As String) As SByte()
            Dim inValue As WindowsApplication1.NDMLKRAuatService.registrationRequest = New WindowsApplication1.NDMLKRAuatService.registrationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCdOrMiId = okraCdOrMiId
            ' The call reaches the channel through the interface's request-object overload.
            Dim retVal As WindowsApplication1.NDMLKRAuatService.registrationResponse = CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).registration(inValue)
            Return retVal.registrationReturn
        End Function
        
        ''' <summary>
        ''' This method passes the registration request to the channel's task-based call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function registrationAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.registrationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.registrationResponse) Implements WindowsApplication1.NDMLKRAuatService.OkraServiceImpl.registrationAsync
            Return MyBase.Channel.registrationAsync(request)
        End Function
        
        ''' <summary>
        ''' This method returns the response task, and the caller reads registrationReturn after
        ''' awaiting it.
        ''' </summary>
        Public Function registrationAsync(ByVal input() As SByte, ByVal userId As String, ByVal userPassword As String, ByVal passKey As String, ByVal okraCdOrMiId As String) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.registrationResponse)
            Dim inValue As WindowsApplication1.NDMLKRAuatService.registrationRequest = New WindowsApplication1.NDMLKRAuatService.registrationRequest()
            inValue.input = input
            inValue.userId = userId
            inValue.userPassword = userPassword
            inValue.passKey = passKey
            inValue.okraCdOrMiId = okraCdOrMiId
            Return CType(Me,WindowsApplication1.NDMLKRAuatService.OkraServiceImpl).registrationAsync(inValue)
        End Function
        
    End Class
    
End Namespace
