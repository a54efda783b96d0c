' Defines the request and reply messages for five SOAP operations, one class per direction,
' serialized with XmlSerializer attributes rather than data contracts. Each request class writes
' its public fields as child elements of a single wrapper element, in the sequence set by each
' field's Order. Each response class reads one return field back out of the reply wrapper. Three
' requests carry the same five fields (a signed-byte payload followed by four strings); the
' registration request keeps that shape but uses a plain array, no nil marking and a different
' last field name. The classes share no state, and every field is public and mutable.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace ZENSATRO
    
    ''' <summary>
    ''' The request is wrapped, so the whole body becomes one getPanDetail element in the declared
    ''' namespace. The five members below are written inside it in Order 0 to 4, and changing an
    ''' Order value changes the element sequence sent on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="getPanDetail", IsWrapped:=true)>  _
    Public Class getPanDetailRequest
        
        ''' <summary>
        ''' The payload is written as an XML array: one outer input element holding one child
        ''' element per item. The element type is SByte, so each value lies in -128 to 127, and a
        ''' raw byte above 127 has to be held as its two's-complement negative, for example 200 as
        ''' -56. Because IsNullable is true, a Nothing array is still written, as an element marked
        ''' nil, rather than dropped.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        ''' <summary>
        ''' Unqualified form writes this element without a namespace prefix even though the wrapper
        ''' has one. IsNullable true keeps a Nothing value on the wire as a nil element instead of
        ''' omitting it; the string fields after this one follow the same rule.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        ''' <summary>
        ''' The value is written as plain element text in the body. This class does nothing to
        ''' protect it, so its handling depends entirely on the binding's transport or message
        ''' settings.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        ''' <summary>
        ''' The value is written exactly as given, with no trimming or checks here, so an empty
        ''' string is sent as an empty element and Nothing as a nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        ''' <summary>
        ''' The last member, at Order 4. The registration request carries a field in the same
        ''' position under the element name okraCdOrMiId, so the two request types are not
        ''' interchangeable on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        ''' <summary>
        ''' The serializer uses this parameterless constructor to create an empty instance before
        ''' filling it. Every field starts as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into the field of the same name with no checks, so Nothing
        ''' arguments become nil elements when the message is written. The array is stored by
        ''' reference, so later changes to the caller's array also change this request.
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
    ''' Reply wrapper named getPanDetailResponse. Its single child holds the result in the same
    ''' nullable signed-byte array form as the request input.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="getPanDetailResponse", IsWrapped:=true)>  _
    Public Class getPanDetailResponse
        
        ''' <summary>
        ''' A nil or absent return element leaves this field Nothing, so callers need to test it
        ''' before indexing or reading its length.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public getPanDetailReturn() As System.Nullable(Of SByte)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given array reference as passed, without copying or checking it.
        ''' </summary>
        Public Sub New(ByVal getPanDetailReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.getPanDetailReturn = getPanDetailReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the other requests, the getPassword request carries only two strings, password then
    ''' key, and no byte payload or user credentials.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="getPassword", IsWrapped:=true)>  _
    Public Class getPasswordRequest
        
        ''' <summary>
        ''' Order 0 inside the getPassword wrapper. It is written unqualified and sent as a nil
        ''' element when Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public password As String
        
        ''' <summary>
        ''' Order 1. Both fields are strings, so swapping the two constructor arguments would
        ''' compile and silently send each value under the other element's name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public key As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes the password first and the key second, matching their wire Order.
        ''' </summary>
        Public Sub New(ByVal password As String, ByVal key As String)
            MyBase.New
            Me.password = password
            Me.key = key
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper for getPassword. It is the only reply here whose result is a single string
    ''' rather than a byte array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="getPasswordResponse", IsWrapped:=true)>  _
    Public Class getPasswordResponse
        
        ''' <summary>
        ''' Left Nothing when the reply element is nil or absent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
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
    ''' Same five members, types and Order as the getPanDetail request; only the wrapper element
    ''' name, processModification, differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="processModification", IsWrapped:=true)>  _
    Public Class processModificationRequest
        
        ''' <summary>
        ''' Same array encoding as the getPanDetail input: one outer element with one child per
        ''' SByte, and a nil element when the array is Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Same field-by-field copy as the other five-argument request constructors, with no
        ''' validation and the array kept by reference.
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
    ''' Reply for processModification, holding a single signed-byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="processModificationResponse", IsWrapped:=true)>  _
    Public Class processModificationResponse
        
        ''' <summary>
        ''' A nil or absent element leaves this field Nothing rather than an empty array.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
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
    ''' Third request with the shared five-member shape, wrapped in a processPanFile element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="processPanFile", IsWrapped:=true)>  _
    Public Class processPanFileRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As System.Nullable(Of SByte)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userPassword As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public passKey As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the arguments in the same order as the field Order, 0 to 4.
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
    ''' Reply for processPanFile, holding the same kind of signed-byte array result as the other
    ''' payload replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="processPanFileResponse", IsWrapped:=true)>  _
    Public Class processPanFileResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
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
    ''' Shares member names and Order with the other payload requests but is serialized differently.
    ''' No field is marked nullable, and the payload is a plain SByte array instead of nullable
    ''' items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="registration", IsWrapped:=true)>  _
    Public Class registrationRequest
        
        ''' <summary>
        ''' XmlElementAttribute on an array flattens it: each value becomes its own input element
        ''' directly inside the wrapper, with no outer array element. For the values 1 and -2, the
        ''' body holds two sibling input elements. A Nothing array is left out of the message
        ''' entirely rather than written as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("input", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public input() As SByte
        
        ''' <summary>
        ''' Without IsNullable, a Nothing userId is omitted from the message rather than sent as
        ''' nil, unlike the same field in the other requests. The same holds for the strings that
        ''' follow.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public userPassword As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public passKey As String
        
        ''' <summary>
        ''' Named okraCdOrMiId here, so the element name differs from the okraCd field of the other
        ''' requests even though it sits at the same Order 4.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public okraCdOrMiId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The fifth argument fills okraCdOrMiId, and the array is stored by reference as in the
        ''' other request constructors.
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
    ''' Reply for registration, read without an outer array element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperNamespace:="http://common.nsdl.com", WrapperName:="registrationResponse", IsWrapped:=true)>  _
    Public Class registrationResponse
        
        ''' <summary>
        ''' Read from the sequence of repeated registrationReturn elements, collected into one
        ''' signed-byte array in document order.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://common.nsdl.com", Order:=0),  _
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
End Namespace
