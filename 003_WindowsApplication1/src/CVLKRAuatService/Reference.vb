' Declares the request type and the client proxy reached through the CVLKRAuatService namespace.
' The types match those in CVLKRAliveService member for member but carry a different XmlType
' namespace, so the two sets cannot be mixed. A caller sets the strings on a CVLKRAWebApi, hands
' the object to one of the four operations on CVLPanInquiryClient, and gets the reply back as an
' XmlNode to parse. Which host answers depends on the endpoint given to the client constructor,
' not on anything in the request object.
Option Strict On
Option Explicit On


Namespace CVLKRAuatService
    
    ''' <summary>
    ''' Request body for every operation of the client below. Its XML is qualified by the namespace
    ''' in XmlType, which is the only thing setting it apart from the CVLKRAliveService class of the
    ''' same name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.36430"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://krapancheck.cvlindia.com")>  _
    Public Class CVLKRAWebApi
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Private backing fields; the property setters are the only code that writes them.
        ''' </summary>
        Private inputXmlField As String
        
        Private panField As String
        
        Private userNameField As String
        
        Private posCodeField As String
        
        Private passwordField As String
        
        Private passKeyField As String
        
        ''' <summary>
        ''' Handlers attached here run synchronously inside each setter, on the thread that assigns
        ''' the property.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Order 0 puts inputXml first on the wire. Because every property carries an Order, any
        ''' property added must carry one too, or XmlSerializer refuses the type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property inputXml() As String
            Get
                Return Me.inputXmlField
            End Get
            Set
                Me.inputXmlField = value
                Me.RaisePropertyChanged("inputXml")
            End Set
        End Property
        
        ''' <summary>
        ''' The value is sent as it is given: a Nothing pan is omitted from the XML, since
        ''' IsNullable is left at false.
        ''' </summary>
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
                ' Assigning the same value twice still raises two notifications, because the
                ' setter does not compare old and new values.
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
        ''' Builds new event arguments for each call; the name passed in must match a property name
        ''' exactly for binding to pick it up.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Forwards each call to the channel that ClientBase opens from the endpoint picked by the
    ''' constructor. Once a call faults, that channel stays faulted, so the instance must be aborted
    ''' and a new one created.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CVLPanInquiryClient
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.CVLKRAuatService.ICVLPanInquiry)
        Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry
        
        ''' <summary>
        ''' Reads the single configured endpoint for the contract; with several configured, use the
        ''' overload that takes a name.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Chooses a configured endpoint by its name.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The string address is parsed as a URI and replaces the configured address of the named
        ''' endpoint.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but takes a ready EndpointAddress, which can also carry
        ''' identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration entry; the binding and the address fully define the endpoint.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Blocks until the reply arrives or the binding's send timeout expires, which throws
        ''' TimeoutException.
        ''' </summary>
        Public Function GetPassword(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.GetPassword
            Return MyBase.Channel.GetPassword(webApi)
        End Function
        
        ''' <summary>
        ''' Task-based form of GetPassword; exceptions surface when the Task is awaited or its
        ''' Result is read.
        ''' </summary>
        Public Function GetPasswordAsync(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.GetPasswordAsync
            Return MyBase.Channel.GetPasswordAsync(webApi)
        End Function
        
        ''' <summary>
        ''' Returns the reply as an XmlNode without interpretation; a Nothing webApi is not checked
        ''' here and is passed straight to the channel.
        ''' </summary>
        Public Function GetPanStatus(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.GetPanStatus
            Return MyBase.Channel.GetPanStatus(webApi)
        End Function
        
        Public Function GetPanStatusAsync(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.GetPanStatusAsync
            Return MyBase.Channel.GetPanStatusAsync(webApi)
        End Function
        
        ''' <summary>
        ''' Blocking send of the same request shape used by every operation here.
        ''' </summary>
        Public Function SolicitPANDetailsFetchALLKRA(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.SolicitPANDetailsFetchALLKRA
            Return MyBase.Channel.SolicitPANDetailsFetchALLKRA(webApi)
        End Function
        
        Public Function SolicitPANDetailsFetchALLKRAAsync(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.SolicitPANDetailsFetchALLKRAAsync
            Return MyBase.Channel.SolicitPANDetailsFetchALLKRAAsync(webApi)
        End Function
        
        ''' <summary>
        ''' Same request type as the other operations; only the operation called on the channel
        ''' differs.
        ''' </summary>
        Public Function InsertUpdateKYCRecord(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Xml.XmlNode Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.InsertUpdateKYCRecord
            Return MyBase.Channel.InsertUpdateKYCRecord(webApi)
        End Function
        
        Public Function InsertUpdateKYCRecordAsync(ByVal webApi As WindowsApplication1.CVLKRAuatService.CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements WindowsApplication1.CVLKRAuatService.ICVLPanInquiry.InsertUpdateKYCRecordAsync
            Return MyBase.Channel.InsertUpdateKYCRecordAsync(webApi)
        End Function
    End Class
End Namespace
