' Declares the request type and the client proxy for a WCF service whose calls each take one
' CVLKRAWebApi and return an XmlNode. A caller fills the six string properties of CVLKRAWebApi and
' passes the object to a CVLPanInquiryClient method. The client forwards it through its ClientBase
' channel, where XmlSerializer writes the properties as XML elements in their declared order. The
' reply comes back as a raw XmlNode that the caller must read itself. Every property setter raises
' PropertyChanged, so the object can back a bound form, and every client method has a
' Task-returning twin that sends the same request without blocking.
Option Strict On
Option Explicit On


Namespace CVLKRAliveService
    
    ''' <summary>
    ''' Request body shared by all operations of the client below. The XmlType namespace qualifies
    ''' its XML, so it cannot stand in for the same-named class declared in the CVLKRAuatService
    ''' namespace, even though the members match.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.36430"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://pancheck.www.kracvl.com")>  _
    Public Class CVLKRAWebApi
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The backing fields are private and are written only by the property setters, which keeps
        ''' each change paired with a PropertyChanged notification.
        ''' </summary>
        Private inputXmlField As String
        
        Private panField As String
        
        Private userNameField As String
        
        Private posCodeField As String
        
        Private passwordField As String
        
        Private passKeyField As String
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setting properties on an unbound
        ''' instance costs only the field write.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Order values 0 to 5 fix the element sequence on the wire. XmlSerializer rejects a type
        ''' where some serialized members have an Order and others do not, so a new property needs
        ''' an explicit Order such as 6. IsNullable is not set, so a Nothing value is left out of
        ''' the XML rather than sent as an element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property inputXml() As String
            Get
                Return Me.inputXmlField
            End Get
            Set
                ' Raises the event on every assignment, even when the value is unchanged. The name
                ' is a string literal that must be edited by hand if the property is renamed, or
                ' bound controls stop updating.
                Me.inputXmlField = value
                Me.RaisePropertyChanged("inputXml")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property pan() As String
            Get
                Return Me.panField
            End Get
            Set
                Me.panField = value
                Me.RaisePropertyChanged("pan")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("userName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property posCode() As String
            Get
                Return Me.posCodeField
            End Get
            Set
                Me.posCodeField = value
                Me.RaisePropertyChanged("posCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                Me.RaisePropertyChanged("password")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property passKey() As String
            Get
                Return Me.passKeyField
            End Get
            Set
                Me.passKeyField = value
                Me.RaisePropertyChanged("passKey")
            End Set
        End Property
        
        ''' <summary>
        ''' Protected, so a derived class can announce changes to its own properties through the
        ''' same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Thin proxy: each method hands its argument to MyBase.Channel, which ClientBase opens on
    ''' first use from the endpoint chosen in the constructor. Transport failures, timeouts and
    ''' service faults come back as exceptions from these calls, not inside the returned node.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CVLPanInquiryClient
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.CVLKRAliveService.ICVLPanInquiry)
        Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry
        
        ''' <summary>
        ''' Uses the application configuration's endpoint for the contract; ClientBase throws if it
        ''' finds none, or more than one, to choose from.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The remote address replaces the configured one, while the binding and behaviours still
        ''' come from the named endpoint.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client with no configuration entry at all, from a binding and an address
        ''' created in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Blocking call: the calling thread waits for the whole round trip, so on a UI thread the
        ''' Async twin keeps the form responsive.
        ''' </summary>
        Public Function GetPassword(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.GetPassword
            Return MyBase.Channel.GetPassword(webApi)
        End Function
        
        ''' <summary>
        ''' Returns at once with a Task. A failed call faults the Task, and awaiting it rethrows the
        ''' same exception the blocking version would throw.
        ''' </summary>
        Public Function GetPasswordAsync(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.GetPasswordAsync
            Return MyBase.Channel.GetPasswordAsync(webApi)
        End Function
        
        ''' <summary>
        ''' The result is whatever XML the service returned; its shape is not checked here, so the
        ''' caller must test for the nodes it expects.
        ''' </summary>
        Public Function GetPanStatus(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.GetPanStatus
            Return MyBase.Channel.GetPanStatus(webApi)
        End Function
        
        Public Function GetPanStatusAsync(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.GetPanStatusAsync
            Return MyBase.Channel.GetPanStatusAsync(webApi)
        End Function
        
        ''' <summary>
        ''' Sends the same CVLKRAWebApi shape as the other operations; only the called operation
        ''' differs, so which properties must be filled is set by the service, not by this type.
        ''' </summary>
        Public Function SolicitPANDetailsFetchALLKRA(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.SolicitPANDetailsFetchALLKRA
            Return MyBase.Channel.SolicitPANDetailsFetchALLKRA(webApi)
        End Function
        
        Public Function SolicitPANDetailsFetchALLKRAAsync(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.SolicitPANDetailsFetchALLKRAAsync
            Return MyBase.Channel.SolicitPANDetailsFetchALLKRAAsync(webApi)
        End Function
        
        ''' <summary>
        ''' Like the other blocking calls, a fault raised by the service throws here rather than
        ''' returning a node.
        ''' </summary>
        Public Function InsertUpdateKYCRecord(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.InsertUpdateKYCRecord
            Return MyBase.Channel.InsertUpdateKYCRecord(webApi)
        End Function
        
        Public Function InsertUpdateKYCRecordAsync(ByVal webApi As WindowsApplication1.CVLKRAliveService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAliveService.ICVLPanInquiry.InsertUpdateKYCRecordAsync
            Return MyBase.Channel.InsertUpdateKYCRecordAsync(webApi)
        End Function
    End Class
End Namespace
