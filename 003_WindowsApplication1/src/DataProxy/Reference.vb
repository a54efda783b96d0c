' Holds the client-side types for calling a remote service over WCF: one data contract that
' carries error details, and wrapped request/response message contracts for the CCMLogin,
' TestDPConnect, GetDataTable, GetDirectDataTable and GetDataSet operations. A caller fills a
' request object through its constructor or public fields, WCF writes those fields as body
' elements in their Order, and the reply is read back into the matching response object. Every
' operation sends an error-message string in the request and gets one back in the response, so
' that value makes a round trip. ServiceError has no link to the message classes in this file; it
' stands alone.
Option Strict On
Option Explicit On


Namespace DataProxy
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common"),  _
     System.SerializableAttribute()>  _
    Partial Public Class ServiceError
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' DataContractSerializer fills and reads this through ExtensionData, so XML elements the
        ''' contract does not know survive a read-then-write round trip; NonSerialized keeps it out
        ''' of formatters that use the Serializable attribute instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a Serializable-style formatter read a stream that lacks this field
        ''' and leave it as Nothing instead of failing; the same holds for each field below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExcepStackTraceMessageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FileNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InnerExcepStackTraceMessageField As String
        
        ''' <summary>
        ''' The only value-type field, so a missing or unset LineNumber reads as 0 rather than
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MachineIpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MachineNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MethodNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UserNameField As String
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids; the serializer, not user code, is
        ''' expected to set it.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name given, DataMember uses the property name as the wire element name, so
        ''' renaming any of these properties changes the XML and stops it matching the service's
        ''' ServiceError contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ExcepStackTraceMessage() As String
            Get
                Return Me.ExcepStackTraceMessageField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text: assigning a different
                ' String object that holds the same characters still stores it and raises
                ' PropertyChanged, while assigning Nothing over Nothing does nothing; the other
                ' string setters behave the same way.
                If (Object.ReferenceEquals(Me.ExcepStackTraceMessageField, value) <> true) Then
                    Me.ExcepStackTraceMessageField = value
                    Me.RaisePropertyChanged("ExcepStackTraceMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FileName() As String
            Get
                Return Me.FileNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FileNameField, value) <> true) Then
                    Me.FileNameField = value
                    Me.RaisePropertyChanged("FileName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InnerExcepStackTraceMessage() As String
            Get
                Return Me.InnerExcepStackTraceMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.InnerExcepStackTraceMessageField, value) <> true) Then
                    Me.InnerExcepStackTraceMessageField = value
                    Me.RaisePropertyChanged("InnerExcepStackTraceMessage")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as the string properties, but the change test compares values instead of
        ''' references.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LineNumber() As Integer
            Get
                Return Me.LineNumberField
            End Get
            Set
                ' Integer.Equals compares values, so setting 42 when 42 is stored raises no event,
                ' while changing 0 to 42 stores it and raises PropertyChanged with "LineNumber".
                If (Me.LineNumberField.Equals(value) <> true) Then
                    Me.LineNumberField = value
                    Me.RaisePropertyChanged("LineNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MachineIp() As String
            Get
                Return Me.MachineIpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MachineIpField, value) <> true) Then
                    Me.MachineIpField = value
                    Me.RaisePropertyChanged("MachineIp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MachineName() As String
            Get
                Return Me.MachineNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MachineNameField, value) <> true) Then
                    Me.MachineNameField = value
                    Me.RaisePropertyChanged("MachineName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Message() As String
            Get
                Return Me.MessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MessageField, value) <> true) Then
                    Me.MessageField = value
                    Me.RaisePropertyChanged("Message")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MethodName() As String
            Get
                Return Me.MethodNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MethodNameField, value) <> true) Then
                    Me.MethodNameField = value
                    Me.RaisePropertyChanged("MethodName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UserName() As String
            Get
                Return Me.UserNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UserNameField, value) <> true) Then
                    Me.UserNameField = value
                    Me.RaisePropertyChanged("UserName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each setter raises this after the new value is already stored, so a handler reading the
        ''' property sees the new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so code in another part of this Partial class or in a subclass can raise the
        ''' event for any name; the name is passed through unchecked.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the backing delegate VB creates for the event; copying it to
            ' a local means a handler removed on another thread between the check and the call
            ' cannot cause a null call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the change is silently not
            ' announced.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="CCMLogin", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class CCMLoginRequest
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMessage.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public pcErrorMessage As String
        
        ''' <summary>
        ''' Leaves pcErrorMessage as Nothing; this request and every other message class here keep a
        ''' parameterless constructor alongside the one that sets each field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The body of the CCMLogin message holds only this string, so the login call carries no
        ''' other data in this request.
        ''' </summary>
        Public Sub New(ByVal pcErrorMessage As String)
            MyBase.New
            Me.pcErrorMessage = pcErrorMessage
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="CCMLoginResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class CCMLoginResponse
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo CCMLoginResult.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public CCMLoginResult As Boolean
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMessage.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMessage As String
        
        ''' <summary>
        ''' Leaves CCMLoginResult False and pcErrorMessage Nothing until WCF or the caller fills
        ''' them.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Order 0 puts CCMLoginResult first in the body and pcErrorMessage second; the argument
        ''' order here follows that same order.
        ''' </summary>
        Public Sub New(ByVal CCMLoginResult As Boolean, ByVal pcErrorMessage As String)
            MyBase.New
            Me.CCMLoginResult = CCMLoginResult
            Me.pcErrorMessage = pcErrorMessage
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="TestDPConnect", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class TestDPConnectRequest
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMessage.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public pcErrorMessage As String
        
        ''' <summary>
        ''' Leaves pcErrorMessage as Nothing, so the TestDPConnect body then carries only an empty
        ''' error-message element.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Same shape as CCMLoginRequest: a single body string under a different wrapper name, so
        ''' the two operations are told apart only by the wrapper element.
        ''' </summary>
        Public Sub New(ByVal pcErrorMessage As String)
            MyBase.New
            Me.pcErrorMessage = pcErrorMessage
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="TestDPConnectResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class TestDPConnectResponse
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo TestDPConnectResult.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public TestDPConnectResult As Boolean
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMessage.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMessage As String
        
        ''' <summary>
        ''' Leaves TestDPConnectResult False and pcErrorMessage Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Body order is the Boolean result at 0, then the error string at 1; a reordered Order
        ''' value would change the XML and no longer match what the service sends.
        ''' </summary>
        Public Sub New(ByVal TestDPConnectResult As Boolean, ByVal pcErrorMessage As String)
            MyBase.New
            Me.TestDPConnectResult = TestDPConnectResult
            Me.pcErrorMessage = pcErrorMessage
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetDataTable", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetDataTableRequest
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pSql.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public pSql As String
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMsg.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        ''' <summary>
        ''' Leaves pSql and pcErrorMsg as Nothing; this operation names its error field pcErrorMsg,
        ''' not pcErrorMessage as the login and connect messages do, and the wire element name must
        ''' match exactly.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The SQL text at Order 0 precedes the error string at Order 1 in the request body.
        ''' </summary>
        Public Sub New(ByVal pSql As String, ByVal pcErrorMsg As String)
            MyBase.New
            Me.pSql = pSql
            Me.pcErrorMsg = pcErrorMsg
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetDataTableResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetDataTableResponse
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo GetDataTableResult.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetDataTableResult As Global.CCMService.Entity.ZipFileDetail
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMsg.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        ''' <summary>
        ''' Leaves GetDataTableResult and pcErrorMsg as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Despite the operation name, the result is typed as ZipFileDetail, not a DataTable, so
        ''' reading the reply depends on that type's contract matching what the service returns.
        ''' </summary>
        Public Sub New(ByVal GetDataTableResult As Global.CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
            MyBase.New
            Me.GetDataTableResult = GetDataTableResult
            Me.pcErrorMsg = pcErrorMsg
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetDirectDataTable", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetDirectDataTableRequest
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pSql.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public pSql As String
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo username.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public username As String
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo password.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public password As String
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo datastring.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public datastring As String
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMsg.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public pcErrorMsg As String
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pConnString.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public pConnString As String
        
        ''' <summary>
        ''' Leaves all six body members as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Arguments follow the body Order 0 to 5: SQL text, user name, password, data string,
        ''' error string and connection string; unlike GetDataTable, this request carries its own
        ''' credentials and connection string in the message.
        ''' </summary>
        Public Sub New(ByVal pSql As String, ByVal username As String, ByVal password As String, ByVal datastring As String, ByVal pcErrorMsg As String, ByVal pConnString As String)
            MyBase.New
            Me.pSql = pSql
            Me.username = username
            Me.password = password
            Me.datastring = datastring
            Me.pcErrorMsg = pcErrorMsg
            Me.pConnString = pConnString
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetDirectDataTableResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetDirectDataTableResponse
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo GetDirectDataTableResult.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetDirectDataTableResult As Global.CCMService.Entity.ZipFileDetail
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMsg.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        ''' <summary>
        ''' Leaves GetDirectDataTableResult and pcErrorMsg as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Uses the same ZipFileDetail result and error-string pair as GetDataTableResponse,
        ''' differing only in the wrapper and result element names.
        ''' </summary>
        Public Sub New(ByVal GetDirectDataTableResult As Global.CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
            MyBase.New
            Me.GetDirectDataTableResult = GetDirectDataTableResult
            Me.pcErrorMsg = pcErrorMsg
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetDataSet", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetDataSetRequest
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pMultipleSql.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public pMultipleSql As System.Collections.ArrayList
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMsg.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pConnString.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public pConnString As String
        
        ''' <summary>
        ''' Leaves pMultipleSql, pcErrorMsg and pConnString as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' pMultipleSql is an untyped ArrayList, so each item is written by its runtime type, and
        ''' the service must be able to read every type placed in it; the connection string at Order
        ''' 2 follows the error string.
        ''' </summary>
        Public Sub New(ByVal pMultipleSql As System.Collections.ArrayList, ByVal pcErrorMsg As String, ByVal pConnString As String)
            MyBase.New
            Me.pMultipleSql = pMultipleSql
            Me.pcErrorMsg = pcErrorMsg
            Me.pConnString = pConnString
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetDataSetResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetDataSetResponse
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo GetDataSetResult.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetDataSetResult As Global.CCMService.Entity.ZipFileDetail
        
        '''<summary>
        '''Rappresenta il parametro del wrapper del messaggio del corpo pcErrorMsg.
        '''</summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        ''' <summary>
        ''' Leaves GetDataSetResult and pcErrorMsg as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' As with the other two data calls, the result arrives as a ZipFileDetail instead of a
        ''' DataSet, with the error string returned at Order 1.
        ''' </summary>
        Public Sub New(ByVal GetDataSetResult As Global.CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
            MyBase.New
            Me.GetDataSetResult = GetDataSetResult
            Me.pcErrorMsg = pcErrorMsg
        End Sub
    End Class
    
End Namespace
