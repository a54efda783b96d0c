' Wraps a remote WCF service as an ordinary object. The class inherits ClientBase for channel
' handling and also implements the same IService1 contract, so callers can depend on the interface
' alone. Most operations come in two forms: a blocking one that returns String or Byte(), and a
' Task-returning Async twin. Each method forwards its arguments unchanged and in order to the base
' class's channel, then returns that channel's result. The chosen constructor fixes the endpoint,
' binding and address for every later call. Nothing here validates, retries or catches, so
' communication errors and service faults reach the caller directly.
Option Strict On
Option Explicit On


Namespace IxtaNorService
    
    ''' <summary>
    ''' GeneratedCode marks the class as tool output, so code analyzers can skip it.
    ''' DebuggerStepThrough makes the debugger step over these one-line bodies instead of stopping
    ''' in them. To trace a call, set breakpoints in the calling code rather than here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.IxtaNorService.IService1)
        Implements WindowsApplication1.IxtaNorService.IService1
        
        ''' <summary>
        ''' Takes the client endpoint configured for the IService1 contract in the application
        ''' configuration file. ClientBase throws if no such endpoint exists or if several do. In
        ''' either case, use an overload that names the endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the client endpoint element whose name matches endpointConfigurationName, taking
        ''' its binding, address and behaviors from configuration. A name with no matching element
        ''' makes the base constructor throw.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configuration element but replaces its address with remoteAddress. The
        ''' base class turns the string into an EndpointAddress, so a string that is not a valid URI
        ''' fails here, at construction, not on the first call.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string-address overload, except the EndpointAddress is already built and can
        ''' carry identity and headers. Binding and behaviors still come from the named
        ''' configuration element.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Ignores the configuration file entirely. Timeouts, message size quotas and security mode
        ''' all come from the Binding object passed in, so that object must be fully set up before
        ''' the client is constructed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Blocks the calling thread until the reply arrives or the binding's send timeout expires,
        ''' then returns the service's string unchanged. A timeout surfaces as TimeoutException and
        ''' a service error as FaultException or CommunicationException. None of these is caught
        ''' here.
        ''' </summary>
        Public Function getClientcode(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcClientcode As String, ByVal tcterminalid As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getClientcode
            Return MyBase.Channel.getClientcode(Financialyear, tlCashsegment, tcClientcode, tcterminalid)
        End Function
        
        ''' <summary>
        ''' Task-returning twin that WCF maps to the same service operation as getClientcode. The
        ''' Task completes with the reply string or faults with the exceptions the blocking form
        ''' would throw. It takes no cancellation token, so only the binding's timeout ends a
        ''' stalled call.
        ''' </summary>
        Public Function getClientcodeAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcClientcode As String, ByVal tcterminalid As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getClientcodeAsync
            Return MyBase.Channel.getClientcodeAsync(Financialyear, tlCashsegment, tcClientcode, tcterminalid)
        End Function
        
        ''' <summary>
        ''' Sends six arguments by position; all are strings except tlCashsegment. The compiler
        ''' cannot catch swapped string arguments. For example, passing an email where tcPannumber
        ''' belongs still compiles and reaches the service in the wrong slot.
        ''' </summary>
        Public Function getClientinfo(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getClientinfo
            Return MyBase.Channel.getClientinfo(Financialyear, tlCashsegment, tcPannumber, tcEmailid, tcMobilenumber, tcEmailbcc)
        End Function
        
        Public Function getClientinfoAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getClientinfoAsync
            Return MyBase.Channel.getClientinfoAsync(Financialyear, tlCashsegment, tcPannumber, tcEmailid, tcMobilenumber, tcEmailbcc)
        End Function
        
        ''' <summary>
        ''' Values go out exactly as given: getBrokslab(fy, True, code) hands fy, True and code to
        ''' the channel in that order. Nothing is trimmed or checked, so an empty or Nothing code is
        ''' sent as such and the service decides the outcome.
        ''' </summary>
        Public Function getBrokslab(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal lcbrokeragecode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getBrokslab
            Return MyBase.Channel.getBrokslab(Financialyear, tlCashsegment, lcbrokeragecode)
        End Function
        
        Public Function getBrokslabAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal lcbrokeragecode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getBrokslabAsync
            Return MyBase.Channel.getBrokslabAsync(Financialyear, tlCashsegment, lcbrokeragecode)
        End Function
        
        ''' <summary>
        ''' lcFileName is only a message argument. The client neither reads nor writes any local
        ''' file, and returns the service's string without interpreting it.
        ''' </summary>
        Public Function getZipData(ByVal lcFileName As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getZipData
            Return MyBase.Channel.getZipData(lcFileName)
        End Function
        
        Public Function getZipDataAsync(ByVal lcFileName As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getZipDataAsync
            Return MyBase.Channel.getZipDataAsync(lcFileName)
        End Function
        
        ''' <summary>
        ''' The two Boolean flags sit between string arguments, so order matters at the call site.
        ''' Swapping lbnewonyxversion and lbstaticfilename compiles silently and changes what the
        ''' service is asked for.
        ''' </summary>
        Public Function getDocuments(ByVal Financialyear As String, ByVal tcFormcode As String, ByVal lbnewonyxversion As Boolean, ByVal lbstaticfilename As Boolean, ByVal lcdocfilename As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getDocuments
            Return MyBase.Channel.getDocuments(Financialyear, tcFormcode, lbnewonyxversion, lbstaticfilename, lcdocfilename)
        End Function
        
        Public Function getDocumentsAsync(ByVal Financialyear As String, ByVal tcFormcode As String, ByVal lbnewonyxversion As Boolean, ByVal lbstaticfilename As Boolean, ByVal lcdocfilename As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getDocumentsAsync
            Return MyBase.Channel.getDocumentsAsync(Financialyear, tcFormcode, lbnewonyxversion, lbstaticfilename, lcdocfilename)
        End Function
        
        ''' <summary>
        ''' Takes no arguments, making it the lightest round trip for confirming that the configured
        ''' endpoint responds. On a fresh instance, the first call of any operation also opens the
        ''' channel and pays the connection setup cost.
        ''' </summary>
        Public Function testservice() As String Implements WindowsApplication1.IxtaNorService.IService1.testservice
            Return MyBase.Channel.testservice()
        End Function
        
        Public Function testserviceAsync() As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.testserviceAsync
            Return MyBase.Channel.testserviceAsync()
        End Function
        
        ''' <summary>
        ''' Sends two strings and waits for one reply. If the service operation runs longer than the
        ''' binding's send timeout, this call throws TimeoutException, even though the request may
        ''' already have been delivered.
        ''' </summary>
        Public Function BulkDocumentsImport(ByVal Financialyear As String, ByVal tcFormcode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.BulkDocumentsImport
            Return MyBase.Channel.BulkDocumentsImport(Financialyear, tcFormcode)
        End Function
        
        Public Function BulkDocumentsImportAsync(ByVal Financialyear As String, ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.BulkDocumentsImportAsync
            Return MyBase.Channel.BulkDocumentsImportAsync(Financialyear, tcFormcode)
        End Function
        
        ''' <summary>
        ''' icxmlfilename and icreponsefilename go out as text only; no file content is read or
        ''' attached. UploadFile is the method that carries actual bytes.
        ''' </summary>
        Public Function getBobImportEKYC(ByVal icxmlfilename As String, ByVal icreponsefilename As String, ByVal tcModified As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getBobImportEKYC
            Return MyBase.Channel.getBobImportEKYC(icxmlfilename, icreponsefilename, tcModified)
        End Function
        
        Public Function getBobImportEKYCAsync(ByVal icxmlfilename As String, ByVal icreponsefilename As String, ByVal tcModified As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getBobImportEKYCAsync
            Return MyBase.Channel.getBobImportEKYCAsync(icxmlfilename, icreponsefilename, tcModified)
        End Function
        
        ''' <summary>
        ''' One identifier in, one string out. The reply is returned unparsed, so the caller must
        ''' decode any structure inside it.
        ''' </summary>
        Public Function getALLClientDetails(ByVal tcclientid As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getALLClientDetails
            Return MyBase.Channel.getALLClientDetails(tcclientid)
        End Function
        
        Public Function getALLClientDetailsAsync(ByVal tcclientid As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getALLClientDetailsAsync
            Return MyBase.Channel.getALLClientDetailsAsync(tcclientid)
        End Function
        
        ''' <summary>
        ''' tcpassword travels as an ordinary string argument in the message body. How it is
        ''' protected in transit depends on the binding's security mode chosen through the
        ''' constructor, not on this method.
        ''' </summary>
        Public Function getRekycDetailsinxml(ByVal tcclientid As String, ByVal tcpassword As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getRekycDetailsinxml
            Return MyBase.Channel.getRekycDetailsinxml(tcclientid, tcpassword)
        End Function
        
        Public Function getRekycDetailsinxmlAsync(ByVal tcclientid As String, ByVal tcpassword As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getRekycDetailsinxmlAsync
            Return MyBase.Channel.getRekycDetailsinxmlAsync(tcclientid, tcpassword)
        End Function
        
        ''' <summary>
        ''' All methods on one instance share a single channel. If any call leaves the client in the
        ''' Faulted state, every later call on that instance fails. The instance must then be
        ''' aborted and a new one constructed.
        ''' </summary>
        Public Function UpdateRekycDataXML(ByVal tcrequestid As String) As String Implements WindowsApplication1.IxtaNorService.IService1.UpdateRekycDataXML
            Return MyBase.Channel.UpdateRekycDataXML(tcrequestid)
        End Function
        
        Public Function UpdateRekycDataXMLAsync(ByVal tcrequestid As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.UpdateRekycDataXMLAsync
            Return MyBase.Channel.UpdateRekycDataXMLAsync(tcrequestid)
        End Function
        
        ''' <summary>
        ''' Takes the same two file-name strings as getBobImportEKYC, in the same order, but has no
        ''' tcModified argument.
        ''' </summary>
        Public Function getEKYCImportFront(ByVal icxmlfilename As String, ByVal icreponsefilename As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getEKYCImportFront
            Return MyBase.Channel.getEKYCImportFront(icxmlfilename, icreponsefilename)
        End Function
        
        Public Function getEKYCImportFrontAsync(ByVal icxmlfilename As String, ByVal icreponsefilename As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getEKYCImportFrontAsync
            Return MyBase.Channel.getEKYCImportFrontAsync(icxmlfilename, icreponsefilename)
        End Function
        
        ''' <summary>
        ''' Takes eight positional arguments, and tnEntiredate is the only Integer. Under Option
        ''' Strict a String cannot be passed for it without explicit conversion, but the seven
        ''' string slots accept each other freely. The start and end values are strings, neither
        ''' parsed nor range-checked here.
        ''' </summary>
        Public Function getBonanzaClientDetails(ByVal tcdatecriteria As String, ByVal tcstartdate As String, ByVal tcenddate As String, ByVal tnEntiredate As Integer, ByVal tcLdclientcode As String, ByVal tcNSDLboid As String, ByVal tcCDSLboid As String, ByVal tcPannumber As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getBonanzaClientDetails
            Return MyBase.Channel.getBonanzaClientDetails(tcdatecriteria, tcstartdate, tcenddate, tnEntiredate, tcLdclientcode, tcNSDLboid, tcCDSLboid, tcPannumber)
        End Function
        
        Public Function getBonanzaClientDetailsAsync(ByVal tcdatecriteria As String, ByVal tcstartdate As String, ByVal tcenddate As String, ByVal tnEntiredate As Integer, ByVal tcLdclientcode As String, ByVal tcNSDLboid As String, ByVal tcCDSLboid As String, ByVal tcPannumber As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getBonanzaClientDetailsAsync
            Return MyBase.Channel.getBonanzaClientDetailsAsync(tcdatecriteria, tcstartdate, tcenddate, tnEntiredate, tcLdclientcode, tcNSDLboid, tcCDSLboid, tcPannumber)
        End Function
        
        ''' <summary>
        ''' Name parts are sent separately and untouched. An empty tcMiddlename stays empty in the
        ''' message rather than being dropped or merged into tcFirstname or tcLastname.
        ''' </summary>
        Public Function getClientconfirm_new(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcFormcode As String, ByVal tcFirstname As String, ByVal tcMiddlename As String, ByVal tcLastname As String, ByVal tcPannumber As String, ByVal tcMobileno As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getClientconfirm_new
            Return MyBase.Channel.getClientconfirm_new(Financialyear, tlCashsegment, tcFormcode, tcFirstname, tcMiddlename, tcLastname, tcPannumber, tcMobileno)
        End Function
        
        Public Function getClientconfirm_newAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcFormcode As String, ByVal tcFirstname As String, ByVal tcMiddlename As String, ByVal tcLastname As String, ByVal tcPannumber As String, ByVal tcMobileno As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getClientconfirm_newAsync
            Return MyBase.Channel.getClientconfirm_newAsync(Financialyear, tlCashsegment, tcFormcode, tcFirstname, tcMiddlename, tcLastname, tcPannumber, tcMobileno)
        End Function
        
        ''' <summary>
        ''' Passes nine strings straight through, including tcUserid and tcUserpsw. DataString is
        ''' sent whole, so its length counts toward the receiving binding's message size quota; a
        ''' large payload can fail on size alone.
        ''' </summary>
        Public Function getClientmodifieddata(ByVal DataString As String, ByVal Financialyear As String, ByVal FirmFilter As String, ByVal tcUserid As String, ByVal tcUserpsw As String, ByVal tcRequesttype As String, ByVal tcLDClientcode As String, ByVal tcCDSLBoid As String, ByVal tcNSDLBoid As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getClientmodifieddata
            Return MyBase.Channel.getClientmodifieddata(DataString, Financialyear, FirmFilter, tcUserid, tcUserpsw, tcRequesttype, tcLDClientcode, tcCDSLBoid, tcNSDLBoid)
        End Function
        
        Public Function getClientmodifieddataAsync(ByVal DataString As String, ByVal Financialyear As String, ByVal FirmFilter As String, ByVal tcUserid As String, ByVal tcUserpsw As String, ByVal tcRequesttype As String, ByVal tcLDClientcode As String, ByVal tcCDSLBoid As String, ByVal tcNSDLBoid As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getClientmodifieddataAsync
            Return MyBase.Channel.getClientmodifieddataAsync(DataString, Financialyear, FirmFilter, tcUserid, tcUserpsw, tcRequesttype, tcLDClientcode, tcCDSLBoid, tcNSDLBoid)
        End Function
        
        ''' <summary>
        ''' The whole byte array f goes into a single message; nothing is chunked or streamed. The
        ''' file size is therefore bounded by the service binding's receive quotas. A Nothing array
        ''' is not rejected here.
        ''' </summary>
        Public Function UploadFile(ByVal tcFilename As String, ByVal f() As Byte) As String Implements WindowsApplication1.IxtaNorService.IService1.UploadFile
            Return MyBase.Channel.UploadFile(tcFilename, f)
        End Function
        
        ''' <summary>
        ''' Async twin of UploadFile. The array is still sent in one message, and the Task completes
        ''' with the service's string reply.
        ''' </summary>
        Public Function UploadFileAsync(ByVal tcFilename As String, ByVal f() As Byte) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.UploadFileAsync
            Return MyBase.Channel.UploadFileAsync(tcFilename, f)
        End Function
        
        ''' <summary>
        ''' The only blocking method that returns Byte(). The whole file arrives in one reply, so
        ''' the client binding's MaxReceivedMessageSize must exceed the file size, or the call fails
        ''' with a quota error and no bytes are returned.
        ''' </summary>
        Public Function DownloadFile(ByVal tcFilename As String) As Byte() Implements WindowsApplication1.IxtaNorService.IService1.DownloadFile
            Return MyBase.Channel.DownloadFile(tcFilename)
        End Function
        
        ''' <summary>
        ''' The Task completes with the entire array at once; there is no partial progress or
        ''' streaming.
        ''' </summary>
        Public Function DownloadFileAsync(ByVal tcFilename As String) As System.Threading.Tasks.Task(Of Byte()) Implements WindowsApplication1.IxtaNorService.IService1.DownloadFileAsync
            Return MyBase.Channel.DownloadFileAsync(tcFilename)
        End Function
        
        ''' <summary>
        ''' Has the largest signature here, with fifteen parameters. tnAngleselection is an Integer
        ''' and tbcalledfromstamp is a Boolean; all others are strings. tdeSigndoneon,
        ''' tdeSignresponcerecdon and tdeSignexpireon are typed String and are sent as given, with
        ''' no formatting by the client.
        ''' </summary>
        Public Function UpdateEsignDetails(ByVal tnAngleselection As Integer, ByVal tcFormcode As String, ByVal tcfilename As String, ByVal tcStatus As String, ByVal tcEsignstatus As String, ByVal tcEsigndoneby As String, ByVal tcEsignApp As String, ByVal tcdocid As String, ByVal tcIdentifier As String, ByVal tdeSigndoneon As String, ByVal tdeSignresponcerecdon As String, ByVal tdeSignexpireon As String, ByVal tcOption As String, ByVal tcEkycdocid As String, ByVal tbcalledfromstamp As Boolean) As String Implements WindowsApplication1.IxtaNorService.IService1.UpdateEsignDetails
            Return MyBase.Channel.UpdateEsignDetails(tnAngleselection, tcFormcode, tcfilename, tcStatus, tcEsignstatus, tcEsigndoneby, tcEsignApp, tcdocid, tcIdentifier, tdeSigndoneon, tdeSignresponcerecdon, tdeSignexpireon, tcOption, tcEkycdocid, tbcalledfromstamp)
        End Function
        
        Public Function UpdateEsignDetailsAsync(ByVal tnAngleselection As Integer, ByVal tcFormcode As String, ByVal tcfilename As String, ByVal tcStatus As String, ByVal tcEsignstatus As String, ByVal tcEsigndoneby As String, ByVal tcEsignApp As String, ByVal tcdocid As String, ByVal tcIdentifier As String, ByVal tdeSigndoneon As String, ByVal tdeSignresponcerecdon As String, ByVal tdeSignexpireon As String, ByVal tcOption As String, ByVal tcEkycdocid As String, ByVal tbcalledfromstamp As Boolean) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.UpdateEsignDetailsAsync
            Return MyBase.Channel.UpdateEsignDetailsAsync(tnAngleselection, tcFormcode, tcfilename, tcStatus, tcEsignstatus, tcEsigndoneby, tcEsignApp, tcdocid, tcIdentifier, tdeSigndoneon, tdeSignresponcerecdon, tdeSignexpireon, tcOption, tcEkycdocid, tbcalledfromstamp)
        End Function
        
        ''' <summary>
        ''' Returns a String, unlike DownloadFile, which returns Byte(). tbShowPDF and cShowPdfUrl
        ''' are only forwarded, and decoding the reply is left to the caller.
        ''' </summary>
        Public Function getPDFDocDownload(ByVal tnAngleselection As Integer, ByVal tcDocumentID As String, ByVal tcStatus As String, ByVal tcOption As String, ByVal tbShowPDF As Boolean, ByVal cShowPdfUrl As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getPDFDocDownload
            Return MyBase.Channel.getPDFDocDownload(tnAngleselection, tcDocumentID, tcStatus, tcOption, tbShowPDF, cShowPdfUrl)
        End Function
        
        Public Function getPDFDocDownloadAsync(ByVal tnAngleselection As Integer, ByVal tcDocumentID As String, ByVal tcStatus As String, ByVal tcOption As String, ByVal tbShowPDF As Boolean, ByVal cShowPdfUrl As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getPDFDocDownloadAsync
            Return MyBase.Channel.getPDFDocDownloadAsync(tnAngleselection, tcDocumentID, tcStatus, tcOption, tbShowPDF, cShowPdfUrl)
        End Function
        
        ''' <summary>
        ''' XmlData and Signaturedata are passed verbatim. The client does not build, validate or
        ''' sign anything, so both must be fully prepared before the call.
        ''' </summary>
        Public Function STPClientProcess(ByVal TransactionID As String, ByVal XmlData As String, ByVal Signaturedata As String, ByVal UpdateFlag As String) As String Implements WindowsApplication1.IxtaNorService.IService1.STPClientProcess
            Return MyBase.Channel.STPClientProcess(TransactionID, XmlData, Signaturedata, UpdateFlag)
        End Function
        
        Public Function STPClientProcessAsync(ByVal TransactionID As String, ByVal XmlData As String, ByVal Signaturedata As String, ByVal UpdateFlag As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.STPClientProcessAsync
            Return MyBase.Channel.STPClientProcessAsync(TransactionID, XmlData, Signaturedata, UpdateFlag)
        End Function
        
        ''' <summary>
        ''' Sends only tcFormcode. Like every method here, it keeps no record of earlier calls on
        ''' this instance.
        ''' </summary>
        Public Function STPAutoprocess(ByVal tcFormcode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.STPAutoprocess
            Return MyBase.Channel.STPAutoprocess(tcFormcode)
        End Function
        
        Public Function STPAutoprocessAsync(ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.STPAutoprocessAsync
            Return MyBase.Channel.STPAutoprocessAsync(tcFormcode)
        End Function
        
        ''' <summary>
        ''' Takes the same TransactionID parameter as STPClientProcess, but the two calls are
        ''' independent requests. This client stores no transaction state between them, so the
        ''' caller must keep the ID.
        ''' </summary>
        Public Function getSTPStatus(ByVal TransactionID As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getSTPStatus
            Return MyBase.Channel.getSTPStatus(TransactionID)
        End Function
        
        Public Function getSTPStatusAsync(ByVal TransactionID As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getSTPStatusAsync
            Return MyBase.Channel.getSTPStatusAsync(TransactionID)
        End Function
        
        ''' <summary>
        ''' Has the same six-parameter signature as getClientinfo but is a separate contract
        ''' operation. Identical arguments therefore reach different service operations depending on
        ''' which method is called.
        ''' </summary>
        Public Function getClientinfo_new(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getClientinfo_new
            Return MyBase.Channel.getClientinfo_new(Financialyear, tlCashsegment, tcPannumber, tcEmailid, tcMobilenumber, tcEmailbcc)
        End Function
        
        Public Function getClientinfo_newAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getClientinfo_newAsync
            Return MyBase.Channel.getClientinfo_newAsync(Financialyear, tlCashsegment, tcPannumber, tcEmailid, tcMobilenumber, tcEmailbcc)
        End Function
        
        ''' <summary>
        ''' Here tcOption comes first; in ODINExpAPI it comes last. Arguments copied between the two
        ''' calls must be reordered.
        ''' </summary>
        Public Function AAWExpAPI(ByVal tcOption As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As String Implements WindowsApplication1.IxtaNorService.IService1.AAWExpAPI
            Return MyBase.Channel.AAWExpAPI(tcOption, tcStartdate, tcEnddate)
        End Function
        
        Public Function AAWExpAPIAsync(ByVal tcOption As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.AAWExpAPIAsync
            Return MyBase.Channel.AAWExpAPIAsync(tcOption, tcStartdate, tcEnddate)
        End Function
        
        ''' <summary>
        ''' Sends a single tcSchemecode. The client treats it exactly like Brokerageslab, which
        ''' takes the same parameter, so only the method chosen tells the service which operation to
        ''' run.
        ''' </summary>
        Public Function BrokScheme(ByVal tcSchemecode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.BrokScheme
            Return MyBase.Channel.BrokScheme(tcSchemecode)
        End Function
        
        Public Function BrokSchemeAsync(ByVal tcSchemecode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.BrokSchemeAsync
            Return MyBase.Channel.BrokSchemeAsync(tcSchemecode)
        End Function
        
        ''' <summary>
        ''' Counterpart of BrokScheme with an identical parameter list but a distinct contract
        ''' operation.
        ''' </summary>
        Public Function Brokerageslab(ByVal tcSchemecode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.Brokerageslab
            Return MyBase.Channel.Brokerageslab(tcSchemecode)
        End Function
        
        Public Function BrokerageslabAsync(ByVal tcSchemecode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.BrokerageslabAsync
            Return MyBase.Channel.BrokerageslabAsync(tcSchemecode)
        End Function
        
        ''' <summary>
        ''' The Implements clause binds this method to the interface member by its exact spelling.
        ''' Renaming it on either side without the other breaks compilation.
        ''' </summary>
        Public Function UpdateOdinAAWtatus(ByVal tcStartdate As String, ByVal tcEnddate As String) As String Implements WindowsApplication1.IxtaNorService.IService1.UpdateOdinAAWtatus
            Return MyBase.Channel.UpdateOdinAAWtatus(tcStartdate, tcEnddate)
        End Function
        
        Public Function UpdateOdinAAWtatusAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.UpdateOdinAAWtatusAsync
            Return MyBase.Channel.UpdateOdinAAWtatusAsync(tcStartdate, tcEnddate)
        End Function
        
        ''' <summary>
        ''' Takes four strings in the order start, end, criteria, option. Both date-range strings
        ''' pass through unvalidated.
        ''' </summary>
        Public Function ODINExpAPI(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcExportcriteria As String, ByVal tcOption As String) As String Implements WindowsApplication1.IxtaNorService.IService1.ODINExpAPI
            Return MyBase.Channel.ODINExpAPI(tcStartdate, tcEnddate, tcExportcriteria, tcOption)
        End Function
        
        Public Function ODINExpAPIAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcExportcriteria As String, ByVal tcOption As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.ODINExpAPIAsync
            Return MyBase.Channel.ODINExpAPIAsync(tcStartdate, tcEnddate, tcExportcriteria, tcOption)
        End Function
        
        ''' <summary>
        ''' tcBSEOldPassword and tcBSENewpassword are adjacent String parameters. Swapping them at
        ''' the call site compiles and is sent swapped.
        ''' </summary>
        Public Function ResetBSEpassword(ByVal tcBSEUserID As String, ByVal tcBSEOldPassword As String, ByVal tcBSENewpassword As String) As String Implements WindowsApplication1.IxtaNorService.IService1.ResetBSEpassword
            Return MyBase.Channel.ResetBSEpassword(tcBSEUserID, tcBSEOldPassword, tcBSENewpassword)
        End Function
        
        Public Function ResetBSEpasswordAsync(ByVal tcBSEUserID As String, ByVal tcBSEOldPassword As String, ByVal tcBSENewpassword As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.ResetBSEpasswordAsync
            Return MyBase.Channel.ResetBSEpasswordAsync(tcBSEUserID, tcBSEOldPassword, tcBSENewpassword)
        End Function
        
        ''' <summary>
        ''' Takes three arguments, including tcSegment, whereas getBSEpanstatus takes only the two
        ''' range strings. The two calls cannot share an argument list.
        ''' </summary>
        Public Function getNSEpanstatus(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcSegment As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getNSEpanstatus
            Return MyBase.Channel.getNSEpanstatus(tcStartdate, tcEnddate, tcSegment)
        End Function
        
        Public Function getNSEpanstatusAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcSegment As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getNSEpanstatusAsync
            Return MyBase.Channel.getNSEpanstatusAsync(tcStartdate, tcEnddate, tcSegment)
        End Function
        
        ''' <summary>
        ''' Despite its name, it sends no file content, only three strings: tcUseraction followed by
        ''' the range pair.
        ''' </summary>
        Public Function Uploaddpsecure(ByVal tcUseraction As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As String Implements WindowsApplication1.IxtaNorService.IService1.Uploaddpsecure
            Return MyBase.Channel.Uploaddpsecure(tcUseraction, tcStartdate, tcEnddate)
        End Function
        
        Public Function UploaddpsecureAsync(ByVal tcUseraction As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.UploaddpsecureAsync
            Return MyBase.Channel.UploaddpsecureAsync(tcUseraction, tcStartdate, tcEnddate)
        End Function
        
        ''' <summary>
        ''' Sends only tcFormcode and returns the service's reply string unchanged.
        ''' </summary>
        Public Function getClientImportstatus(ByVal tcFormcode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getClientImportstatus
            Return MyBase.Channel.getClientImportstatus(tcFormcode)
        End Function
        
        Public Function getClientImportstatusAsync(ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getClientImportstatusAsync
            Return MyBase.Channel.getClientImportstatusAsync(tcFormcode)
        End Function
        
        ''' <summary>
        ''' Sends exactly one request per call. The client has no retry logic of its own, so
        ''' repeating a failed call is the caller's decision.
        ''' </summary>
        Public Function RetrySTPProcess(ByVal tcStartdate As String, ByVal tcEnddate As String) As String Implements WindowsApplication1.IxtaNorService.IService1.RetrySTPProcess
            Return MyBase.Channel.RetrySTPProcess(tcStartdate, tcEnddate)
        End Function
        
        Public Function RetrySTPProcessAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.RetrySTPProcessAsync
            Return MyBase.Channel.RetrySTPProcessAsync(tcStartdate, tcEnddate)
        End Function
        
        ''' <summary>
        ''' Takes only the range pair. CDSLAPIResponse and CDSLTPINAPI take the same pair plus
        ''' tcFormcode in third position.
        ''' </summary>
        Public Function CDSLAPIupload(ByVal tcStartdate As String, ByVal tcEnddate As String) As String Implements WindowsApplication1.IxtaNorService.IService1.CDSLAPIupload
            Return MyBase.Channel.CDSLAPIupload(tcStartdate, tcEnddate)
        End Function
        
        Public Function CDSLAPIuploadAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.CDSLAPIuploadAsync
            Return MyBase.Channel.CDSLAPIuploadAsync(tcStartdate, tcEnddate)
        End Function
        
        ''' <summary>
        ''' Start, end and tcFormcode go out in that order, matching CDSLTPINAPI's parameter list.
        ''' </summary>
        Public Function CDSLAPIResponse(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.CDSLAPIResponse
            Return MyBase.Channel.CDSLAPIResponse(tcStartdate, tcEnddate, tcFormcode)
        End Function
        
        Public Function CDSLAPIResponseAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.CDSLAPIResponseAsync
            Return MyBase.Channel.CDSLAPIResponseAsync(tcStartdate, tcEnddate, tcFormcode)
        End Function
        
        ''' <summary>
        ''' Shares CDSLAPIResponse's three-string signature. The two differ only in the operation
        ''' invoked.
        ''' </summary>
        Public Function CDSLTPINAPI(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.CDSLTPINAPI
            Return MyBase.Channel.CDSLTPINAPI(tcStartdate, tcEnddate, tcFormcode)
        End Function
        
        Public Function CDSLTPINAPIAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.CDSLTPINAPIAsync
            Return MyBase.Channel.CDSLTPINAPIAsync(tcStartdate, tcEnddate, tcFormcode)
        End Function
        
        ''' <summary>
        ''' Takes two range strings, one fewer than getNSEpanstatus.
        ''' </summary>
        Public Function getBSEpanstatus(ByVal tcStartdate As String, ByVal tcEnddate As String) As String Implements WindowsApplication1.IxtaNorService.IService1.getBSEpanstatus
            Return MyBase.Channel.getBSEpanstatus(tcStartdate, tcEnddate)
        End Function
        
        Public Function getBSEpanstatusAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.getBSEpanstatusAsync
            Return MyBase.Channel.getBSEpanstatusAsync(tcStartdate, tcEnddate)
        End Function
        
        ''' <summary>
        ''' Only the two range strings are sent; no callback or listener is set up on the client
        ''' side.
        ''' </summary>
        Public Function UploadSTPWebhook(ByVal tcStartdate As String, ByVal tcEnddate As String) As String Implements WindowsApplication1.IxtaNorService.IService1.UploadSTPWebhook
            Return MyBase.Channel.UploadSTPWebhook(tcStartdate, tcEnddate)
        End Function
        
        Public Function UploadSTPWebhookAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.UploadSTPWebhookAsync
            Return MyBase.Channel.UploadSTPWebhookAsync(tcStartdate, tcEnddate)
        End Function
        
        ''' <summary>
        ''' tcFileurl is forwarded as text; the client fetches nothing from that location.
        ''' UpdateFlag is likewise a String here, as in STPClientProcess.
        ''' </summary>
        Public Function EkycClientimport(ByVal tcFormcode As String, ByVal tcFileurl As String, ByVal UpdateFlag As String) As String Implements WindowsApplication1.IxtaNorService.IService1.EkycClientimport
            Return MyBase.Channel.EkycClientimport(tcFormcode, tcFileurl, UpdateFlag)
        End Function
        
        Public Function EkycClientimportAsync(ByVal tcFormcode As String, ByVal tcFileurl As String, ByVal UpdateFlag As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.EkycClientimportAsync
            Return MyBase.Channel.EkycClientimportAsync(tcFormcode, tcFileurl, UpdateFlag)
        End Function
        
        ''' <summary>
        ''' All seven parameters are strings sent by position. For example, GetBOID(code, pan, last,
        ''' first, …) compiles and delivers the last name in the Firstname slot. Call-site order
        ''' must match this signature exactly.
        ''' </summary>
        Public Function GetBOID(ByVal formcode As String, ByVal pannumber As String, ByVal Firstname As String, ByVal Lastname As String, ByVal Accounttype As String, ByVal Clientcode As String, ByVal TerminalCode As String) As String Implements WindowsApplication1.IxtaNorService.IService1.GetBOID
            Return MyBase.Channel.GetBOID(formcode, pannumber, Firstname, Lastname, Accounttype, Clientcode, TerminalCode)
        End Function
        
        ''' <summary>
        ''' Async twin of GetBOID. It carries the same positional risk, and its Task faults with the
        ''' exceptions the blocking form would throw.
        ''' </summary>
        Public Function GetBOIDAsync(ByVal formcode As String, ByVal pannumber As String, ByVal Firstname As String, ByVal Lastname As String, ByVal Accounttype As String, ByVal Clientcode As String, ByVal TerminalCode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.IxtaNorService.IService1.GetBOIDAsync
            Return MyBase.Channel.GetBOIDAsync(formcode, pannumber, Firstname, Lastname, Accounttype, Clientcode, TerminalCode)
        End Function
    End Class
End Namespace
