' Declares the WCF client contract for a remote service with forty operations. Every operation
' appears twice with the same Action and ReplyAction: once as a blocking method and once as an
' Async method returning a Task of the same result. WCF folds each pair into one operation on the
' wire. All inputs are plain Strings, Booleans, Integers or one byte array. Every result is a
' String except one byte array, so nothing in this contract gives those strings a structure or
' checks their contents.
Option Strict On
Option Explicit On

Namespace IxtaNorService
    
    ''' <summary>
    ''' ConfigurationName is the value an endpoint's contract setting in configuration must match
    ''' for this interface to be used. No Namespace is given, so WCF uses its default contract
    ''' namespace. Each Action below is that namespace plus IService1 plus the operation name, and
    ''' each reply action adds Response to the end.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="IxtaNorService.IService1")>  _
    Public Interface IService1
        
        ''' <summary>
        ''' With the default serializer, parameter names become the element names in the request
        ''' body. Renaming Financialyear or tcterminalid here changes what the service receives,
        ''' even though callers that pass arguments by position still compile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientcode", ReplyAction:="http://tempuri.org/IService1/getClientcodeResponse")>  _
        Function getClientcode(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcClientcode As String, ByVal tcterminalid As String) As String
        
        ''' <summary>
        ''' This is the Async twin of getClientcode. It must keep the same parameters and the same
        ''' Action and ReplyAction as the blocking method, because WCF pairs a method with its
        ''' Async-suffixed Task version and treats both as one operation. Awaiting the Task yields
        ''' the same String the blocking call returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientcode", ReplyAction:="http://tempuri.org/IService1/getClientcodeResponse")>  _
        Function getClientcodeAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcClientcode As String, ByVal tcterminalid As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getClientinfo and getClientinfo_new further down take exactly the same six parameters
        ''' but have different Actions. They are two distinct operations, and the caller picks one
        ''' purely by which method it calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientinfo", ReplyAction:="http://tempuri.org/IService1/getClientinfoResponse")>  _
        Function getClientinfo(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientinfo", ReplyAction:="http://tempuri.org/IService1/getClientinfoResponse")>  _
        Function getClientinfoAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getBrokslab takes a brokerage code with the year and segment flag, while BrokScheme and
        ''' Brokerageslab further down take only a scheme code. They are separate operations, not
        ''' overloads of one another.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBrokslab", ReplyAction:="http://tempuri.org/IService1/getBrokslabResponse")>  _
        Function getBrokslab(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal lcbrokeragecode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBrokslab", ReplyAction:="http://tempuri.org/IService1/getBrokslabResponse")>  _
        Function getBrokslabAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal lcbrokeragecode As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getZipData returns a String, not bytes. DownloadFile is the only operation whose result
        ''' is a Byte array, so any binary content from getZipData has to arrive encoded as text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getZipData", ReplyAction:="http://tempuri.org/IService1/getZipDataResponse")>  _
        Function getZipData(ByVal lcFileName As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getZipData", ReplyAction:="http://tempuri.org/IService1/getZipDataResponse")>  _
        Function getZipDataAsync(ByVal lcFileName As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getDocuments takes two Booleans side by side. Swapping lbnewonyxversion and
        ''' lbstaticfilename at a positional call site still compiles and sends each value under the
        ''' other's element name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getDocuments", ReplyAction:="http://tempuri.org/IService1/getDocumentsResponse")>  _
        Function getDocuments(ByVal Financialyear As String, ByVal tcFormcode As String, ByVal lbnewonyxversion As Boolean, ByVal lbstaticfilename As Boolean, ByVal lcdocfilename As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getDocuments", ReplyAction:="http://tempuri.org/IService1/getDocumentsResponse")>  _
        Function getDocumentsAsync(ByVal Financialyear As String, ByVal tcFormcode As String, ByVal lbnewonyxversion As Boolean, ByVal lbstaticfilename As Boolean, ByVal lcdocfilename As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' testservice is the only operation with no parameters, so it exercises a full request and
        ''' reply round trip without needing any input values.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/testservice", ReplyAction:="http://tempuri.org/IService1/testserviceResponse")>  _
        Function testservice() As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/testservice", ReplyAction:="http://tempuri.org/IService1/testserviceResponse")>  _
        Function testserviceAsync() As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' BulkDocumentsImport takes just the year and form code, the same two leading values
        ''' getDocuments uses, without that method's flags or file name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/BulkDocumentsImport", ReplyAction:="http://tempuri.org/IService1/BulkDocumentsImportResponse")>  _
        Function BulkDocumentsImport(ByVal Financialyear As String, ByVal tcFormcode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/BulkDocumentsImport", ReplyAction:="http://tempuri.org/IService1/BulkDocumentsImportResponse")>  _
        Function BulkDocumentsImportAsync(ByVal Financialyear As String, ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getBobImportEKYC and getEKYCImportFront further down share their first two parameters,
        ''' and this one adds tcModified. The exact spelling of icreponsefilename is the element
        ''' name on the wire, so editing it here changes the message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBobImportEKYC", ReplyAction:="http://tempuri.org/IService1/getBobImportEKYCResponse")>  _
        Function getBobImportEKYC(ByVal icxmlfilename As String, ByVal icreponsefilename As String, ByVal tcModified As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBobImportEKYC", ReplyAction:="http://tempuri.org/IService1/getBobImportEKYCResponse")>  _
        Function getBobImportEKYCAsync(ByVal icxmlfilename As String, ByVal icreponsefilename As String, ByVal tcModified As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getALLClientDetails takes only a client id and returns one String for it.
        ''' getRekycDetailsinxml below uses the same tcclientid name and adds a password.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getALLClientDetails", ReplyAction:="http://tempuri.org/IService1/getALLClientDetailsResponse")>  _
        Function getALLClientDetails(ByVal tcclientid As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getALLClientDetails", ReplyAction:="http://tempuri.org/IService1/getALLClientDetailsResponse")>  _
        Function getALLClientDetailsAsync(ByVal tcclientid As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' tcpassword is an ordinary String parameter, serialized into the request body exactly
        ''' like the client id next to it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getRekycDetailsinxml", ReplyAction:="http://tempuri.org/IService1/getRekycDetailsinxmlResponse")>  _
        Function getRekycDetailsinxml(ByVal tcclientid As String, ByVal tcpassword As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getRekycDetailsinxml", ReplyAction:="http://tempuri.org/IService1/getRekycDetailsinxmlResponse")>  _
        Function getRekycDetailsinxmlAsync(ByVal tcclientid As String, ByVal tcpassword As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' UpdateRekycDataXML takes only a request id. It has no year, form code or client id
        ''' parameter like its neighbours.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UpdateRekycDataXML", ReplyAction:="http://tempuri.org/IService1/UpdateRekycDataXMLResponse")>  _
        Function UpdateRekycDataXML(ByVal tcrequestid As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UpdateRekycDataXML", ReplyAction:="http://tempuri.org/IService1/UpdateRekycDataXMLResponse")>  _
        Function UpdateRekycDataXMLAsync(ByVal tcrequestid As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getEKYCImportFront", ReplyAction:="http://tempuri.org/IService1/getEKYCImportFrontResponse")>  _
        Function getEKYCImportFront(ByVal icxmlfilename As String, ByVal icreponsefilename As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getEKYCImportFront", ReplyAction:="http://tempuri.org/IService1/getEKYCImportFrontResponse")>  _
        Function getEKYCImportFrontAsync(ByVal icxmlfilename As String, ByVal icreponsefilename As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The Action and ReplyAction name getBelbenixClientDetails while the VB method is
        ''' getBonanzaClientDetails. On the wire the operation is known by the Action string, not
        ''' the method name. tnEntiredate is an Integer; tnAngleselection is the only other
        ''' Integer-typed parameter name in this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBelbenixClientDetails", ReplyAction:="http://tempuri.org/IService1/getBelbenixClientDetailsResponse")>  _
        Function getBonanzaClientDetails(ByVal tcdatecriteria As String, ByVal tcstartdate As String, ByVal tcenddate As String, ByVal tnEntiredate As Integer, ByVal tcLdclientcode As String, ByVal tcNSDLboid As String, ByVal tcCDSLboid As String, ByVal tcPannumber As String) As String
        
        ''' <summary>
        ''' The Async twin repeats the getBelbenixClientDetails Action too, so both VB methods map
        ''' to that one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBelbenixClientDetails", ReplyAction:="http://tempuri.org/IService1/getBelbenixClientDetailsResponse")>  _
        Function getBonanzaClientDetailsAsync(ByVal tcdatecriteria As String, ByVal tcstartdate As String, ByVal tcenddate As String, ByVal tnEntiredate As Integer, ByVal tcLdclientcode As String, ByVal tcNSDLboid As String, ByVal tcCDSLboid As String, ByVal tcPannumber As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The three name parts, PAN and mobile number are all adjacent Strings. Their order at the
        ''' call site decides which element each value lands in, and a transposition still compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientconfirm_new", ReplyAction:="http://tempuri.org/IService1/getClientconfirm_newResponse")>  _
        Function getClientconfirm_new(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcFormcode As String, ByVal tcFirstname As String, ByVal tcMiddlename As String, ByVal tcLastname As String, ByVal tcPannumber As String, ByVal tcMobileno As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientconfirm_new", ReplyAction:="http://tempuri.org/IService1/getClientconfirm_newResponse")>  _
        Function getClientconfirm_newAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcFormcode As String, ByVal tcFirstname As String, ByVal tcMiddlename As String, ByVal tcLastname As String, ByVal tcPannumber As String, ByVal tcMobileno As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getClientmodifieddata has nine String parameters in a row, including tcUserid and
        ''' tcUserpsw, so Option Strict cannot catch arguments passed in the wrong order. The three
        ''' trailing ids, tcLDClientcode, tcCDSLBoid and tcNSDLBoid, are the easiest to transpose.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientmodifieddata", ReplyAction:="http://tempuri.org/IService1/getClientmodifieddataResponse")>  _
        Function getClientmodifieddata(ByVal DataString As String, ByVal Financialyear As String, ByVal FirmFilter As String, ByVal tcUserid As String, ByVal tcUserpsw As String, ByVal tcRequesttype As String, ByVal tcLDClientcode As String, ByVal tcCDSLBoid As String, ByVal tcNSDLBoid As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientmodifieddata", ReplyAction:="http://tempuri.org/IService1/getClientmodifieddataResponse")>  _
        Function getClientmodifieddataAsync(ByVal DataString As String, ByVal Financialyear As String, ByVal FirmFilter As String, ByVal tcUserid As String, ByVal tcUserpsw As String, ByVal tcRequesttype As String, ByVal tcLDClientcode As String, ByVal tcCDSLBoid As String, ByVal tcNSDLBoid As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' UploadFile sends the whole file as the byte array f inside one message. The file is held
        ''' in memory in full, and its encoded size counts against the binding's message size
        ''' limits. With the default text encoding, the bytes travel as Base64.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UploadFile", ReplyAction:="http://tempuri.org/IService1/UploadFileResponse")>  _
        Function UploadFile(ByVal tcFilename As String, ByVal f() As Byte) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UploadFile", ReplyAction:="http://tempuri.org/IService1/UploadFileResponse")>  _
        Function UploadFileAsync(ByVal tcFilename As String, ByVal f() As Byte) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' DownloadFile is the only operation returning Byte() rather than String. The whole file
        ''' comes back in one reply, under the same size limits as UploadFile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/DownloadFile", ReplyAction:="http://tempuri.org/IService1/DownloadFileResponse")>  _
        Function DownloadFile(ByVal tcFilename As String) As Byte()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/DownloadFile", ReplyAction:="http://tempuri.org/IService1/DownloadFileResponse")>  _
        Function DownloadFileAsync(ByVal tcFilename As String) As System.Threading.Tasks.Task(Of Byte())
        
        ''' <summary>
        ''' UpdateEsignDetails takes fifteen parameters. The three tde-prefixed values are typed
        ''' String, so whatever text the caller passes is sent without any date check.
        ''' tbcalledfromstamp is the only Boolean and comes last, after fourteen other values.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UpdateEsignDetails", ReplyAction:="http://tempuri.org/IService1/UpdateEsignDetailsResponse")>  _
        Function UpdateEsignDetails(ByVal tnAngleselection As Integer, ByVal tcFormcode As String, ByVal tcfilename As String, ByVal tcStatus As String, ByVal tcEsignstatus As String, ByVal tcEsigndoneby As String, ByVal tcEsignApp As String, ByVal tcdocid As String, ByVal tcIdentifier As String, ByVal tdeSigndoneon As String, ByVal tdeSignresponcerecdon As String, ByVal tdeSignexpireon As String, ByVal tcOption As String, ByVal tcEkycdocid As String, ByVal tbcalledfromstamp As Boolean) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UpdateEsignDetails", ReplyAction:="http://tempuri.org/IService1/UpdateEsignDetailsResponse")>  _
        Function UpdateEsignDetailsAsync(ByVal tnAngleselection As Integer, ByVal tcFormcode As String, ByVal tcfilename As String, ByVal tcStatus As String, ByVal tcEsignstatus As String, ByVal tcEsigndoneby As String, ByVal tcEsignApp As String, ByVal tcdocid As String, ByVal tcIdentifier As String, ByVal tdeSigndoneon As String, ByVal tdeSignresponcerecdon As String, ByVal tdeSignexpireon As String, ByVal tcOption As String, ByVal tcEkycdocid As String, ByVal tbcalledfromstamp As Boolean) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getPDFDocDownload shares tnAngleselection, tcStatus and tcOption with
        ''' UpdateEsignDetails. tbShowPDF and cShowPdfUrl are independent parameters, so the
        ''' contract does not tie the URL to the flag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getPDFDocDownload", ReplyAction:="http://tempuri.org/IService1/getPDFDocDownloadResponse")>  _
        Function getPDFDocDownload(ByVal tnAngleselection As Integer, ByVal tcDocumentID As String, ByVal tcStatus As String, ByVal tcOption As String, ByVal tbShowPDF As Boolean, ByVal cShowPdfUrl As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getPDFDocDownload", ReplyAction:="http://tempuri.org/IService1/getPDFDocDownloadResponse")>  _
        Function getPDFDocDownloadAsync(ByVal tnAngleselection As Integer, ByVal tcDocumentID As String, ByVal tcStatus As String, ByVal tcOption As String, ByVal tbShowPDF As Boolean, ByVal cShowPdfUrl As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' STPClientProcess and getSTPStatus both take a TransactionID String. UpdateFlag is typed
        ''' String, not Boolean, so its value is sent as free text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/STPClientProcess", ReplyAction:="http://tempuri.org/IService1/STPClientProcessResponse")>  _
        Function STPClientProcess(ByVal TransactionID As String, ByVal XmlData As String, ByVal Signaturedata As String, ByVal UpdateFlag As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/STPClientProcess", ReplyAction:="http://tempuri.org/IService1/STPClientProcessResponse")>  _
        Function STPClientProcessAsync(ByVal TransactionID As String, ByVal XmlData As String, ByVal Signaturedata As String, ByVal UpdateFlag As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/STPAutoprocess", ReplyAction:="http://tempuri.org/IService1/STPAutoprocessResponse")>  _
        Function STPAutoprocess(ByVal tcFormcode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/STPAutoprocess", ReplyAction:="http://tempuri.org/IService1/STPAutoprocessResponse")>  _
        Function STPAutoprocessAsync(ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getSTPStatus", ReplyAction:="http://tempuri.org/IService1/getSTPStatusResponse")>  _
        Function getSTPStatus(ByVal TransactionID As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getSTPStatus", ReplyAction:="http://tempuri.org/IService1/getSTPStatusResponse")>  _
        Function getSTPStatusAsync(ByVal TransactionID As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientinfo_new", ReplyAction:="http://tempuri.org/IService1/getClientinfo_newResponse")>  _
        Function getClientinfo_new(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientinfo_new", ReplyAction:="http://tempuri.org/IService1/getClientinfo_newResponse")>  _
        Function getClientinfo_newAsync(ByVal Financialyear As String, ByVal tlCashsegment As Boolean, ByVal tcPannumber As String, ByVal tcEmailid As String, ByVal tcMobilenumber As String, ByVal tcEmailbcc As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' AAWExpAPI and the other range-based calls below take start and end dates as Strings. The
        ''' contract checks neither that they are dates nor that the start precedes the end.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AAWExpAPI", ReplyAction:="http://tempuri.org/IService1/AAWExpAPIResponse")>  _
        Function AAWExpAPI(ByVal tcOption As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AAWExpAPI", ReplyAction:="http://tempuri.org/IService1/AAWExpAPIResponse")>  _
        Function AAWExpAPIAsync(ByVal tcOption As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' BrokScheme and Brokerageslab have identical signatures, a single tcSchemecode, and
        ''' differ only in Action. Which one runs depends solely on the method called.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/BrokScheme", ReplyAction:="http://tempuri.org/IService1/BrokSchemeResponse")>  _
        Function BrokScheme(ByVal tcSchemecode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/BrokScheme", ReplyAction:="http://tempuri.org/IService1/BrokSchemeResponse")>  _
        Function BrokSchemeAsync(ByVal tcSchemecode As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Brokerageslab", ReplyAction:="http://tempuri.org/IService1/BrokerageslabResponse")>  _
        Function Brokerageslab(ByVal tcSchemecode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Brokerageslab", ReplyAction:="http://tempuri.org/IService1/BrokerageslabResponse")>  _
        Function BrokerageslabAsync(ByVal tcSchemecode As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The method name and the Action text match exactly here. Because WCF pairs the blocking
        ''' and Async methods by name, renaming one means renaming its twin too. Editing the Action
        ''' instead changes which operation is invoked.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UpdateOdinAAWtatus", ReplyAction:="http://tempuri.org/IService1/UpdateOdinAAWtatusResponse")>  _
        Function UpdateOdinAAWtatus(ByVal tcStartdate As String, ByVal tcEnddate As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UpdateOdinAAWtatus", ReplyAction:="http://tempuri.org/IService1/UpdateOdinAAWtatusResponse")>  _
        Function UpdateOdinAAWtatusAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' ODINExpAPI takes the date range first, then tcExportcriteria and tcOption, whereas
        ''' AAWExpAPI puts tcOption first. Calls written for one cannot be copied to the other by
        ''' position.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ODINExpAPI", ReplyAction:="http://tempuri.org/IService1/ODINExpAPIResponse")>  _
        Function ODINExpAPI(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcExportcriteria As String, ByVal tcOption As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ODINExpAPI", ReplyAction:="http://tempuri.org/IService1/ODINExpAPIResponse")>  _
        Function ODINExpAPIAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcExportcriteria As String, ByVal tcOption As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' ResetBSEpassword sends the user id, old password and new password as three adjacent
        ''' Strings. An old and new value swapped at the call site still compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ResetBSEpassword", ReplyAction:="http://tempuri.org/IService1/ResetBSEpasswordResponse")>  _
        Function ResetBSEpassword(ByVal tcBSEUserID As String, ByVal tcBSEOldPassword As String, ByVal tcBSENewpassword As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ResetBSEpassword", ReplyAction:="http://tempuri.org/IService1/ResetBSEpasswordResponse")>  _
        Function ResetBSEpasswordAsync(ByVal tcBSEUserID As String, ByVal tcBSEOldPassword As String, ByVal tcBSENewpassword As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' getNSEpanstatus adds a tcSegment value that getBSEpanstatus, further down, does not
        ''' take. Otherwise the two share the same date-range shape.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getNSEpanstatus", ReplyAction:="http://tempuri.org/IService1/getNSEpanstatusResponse")>  _
        Function getNSEpanstatus(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcSegment As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getNSEpanstatus", ReplyAction:="http://tempuri.org/IService1/getNSEpanstatusResponse")>  _
        Function getNSEpanstatusAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcSegment As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Uploaddpsecure puts tcUseraction before the dates, as AAWExpAPI puts tcOption first.
        ''' ODINExpAPI and getNSEpanstatus put the dates first instead.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Uploaddpsecure", ReplyAction:="http://tempuri.org/IService1/UploaddpsecureResponse")>  _
        Function Uploaddpsecure(ByVal tcUseraction As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Uploaddpsecure", ReplyAction:="http://tempuri.org/IService1/UploaddpsecureResponse")>  _
        Function UploaddpsecureAsync(ByVal tcUseraction As String, ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientImportstatus", ReplyAction:="http://tempuri.org/IService1/getClientImportstatusResponse")>  _
        Function getClientImportstatus(ByVal tcFormcode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getClientImportstatus", ReplyAction:="http://tempuri.org/IService1/getClientImportstatusResponse")>  _
        Function getClientImportstatusAsync(ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' RetrySTPProcess is keyed by a date range only, not by the TransactionID that
        ''' STPClientProcess and getSTPStatus use.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/RetrySTPProcess", ReplyAction:="http://tempuri.org/IService1/RetrySTPProcessResponse")>  _
        Function RetrySTPProcess(ByVal tcStartdate As String, ByVal tcEnddate As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/RetrySTPProcess", ReplyAction:="http://tempuri.org/IService1/RetrySTPProcessResponse")>  _
        Function RetrySTPProcessAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CDSLAPIupload", ReplyAction:="http://tempuri.org/IService1/CDSLAPIuploadResponse")>  _
        Function CDSLAPIupload(ByVal tcStartdate As String, ByVal tcEnddate As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CDSLAPIupload", ReplyAction:="http://tempuri.org/IService1/CDSLAPIuploadResponse")>  _
        Function CDSLAPIuploadAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' CDSLAPIResponse and CDSLTPINAPI take the same three parameters, dates then form code.
        ''' CDSLAPIupload above takes the dates alone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CDSLAPIResponse", ReplyAction:="http://tempuri.org/IService1/CDSLAPIResponseResponse")>  _
        Function CDSLAPIResponse(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CDSLAPIResponse", ReplyAction:="http://tempuri.org/IService1/CDSLAPIResponseResponse")>  _
        Function CDSLAPIResponseAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CDSLTPINAPI", ReplyAction:="http://tempuri.org/IService1/CDSLTPINAPIResponse")>  _
        Function CDSLTPINAPI(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CDSLTPINAPI", ReplyAction:="http://tempuri.org/IService1/CDSLTPINAPIResponse")>  _
        Function CDSLTPINAPIAsync(ByVal tcStartdate As String, ByVal tcEnddate As String, ByVal tcFormcode As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBSEpanstatus", ReplyAction:="http://tempuri.org/IService1/getBSEpanstatusResponse")>  _
        Function getBSEpanstatus(ByVal tcStartdate As String, ByVal tcEnddate As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/getBSEpanstatus", ReplyAction:="http://tempuri.org/IService1/getBSEpanstatusResponse")>  _
        Function getBSEpanstatusAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UploadSTPWebhook", ReplyAction:="http://tempuri.org/IService1/UploadSTPWebhookResponse")>  _
        Function UploadSTPWebhook(ByVal tcStartdate As String, ByVal tcEnddate As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UploadSTPWebhook", ReplyAction:="http://tempuri.org/IService1/UploadSTPWebhookResponse")>  _
        Function UploadSTPWebhookAsync(ByVal tcStartdate As String, ByVal tcEnddate As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' EkycClientimport takes a file URL String and an UpdateFlag String, the same flag name
        ''' and type that STPClientProcess uses.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/EkycClientimport", ReplyAction:="http://tempuri.org/IService1/EkycClientimportResponse")>  _
        Function EkycClientimport(ByVal tcFormcode As String, ByVal tcFileurl As String, ByVal UpdateFlag As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/EkycClientimport", ReplyAction:="http://tempuri.org/IService1/EkycClientimportResponse")>  _
        Function EkycClientimportAsync(ByVal tcFormcode As String, ByVal tcFileurl As String, ByVal UpdateFlag As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' GetBOID's parameters drop the tc prefix used elsewhere, for example formcode instead of
        ''' tcFormcode. Because parameter names become element names, these spellings are what the
        ''' service receives, and aligning them with the rest would change the message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetBOID", ReplyAction:="http://tempuri.org/IService1/GetBOIDResponse")>  _
        Function GetBOID(ByVal formcode As String, ByVal pannumber As String, ByVal Firstname As String, ByVal Lastname As String, ByVal Accounttype As String, ByVal Clientcode As String, ByVal TerminalCode As String) As String
        
        ''' <summary>
        ''' The Async twin must keep these exact parameter names and this order too.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetBOID", ReplyAction:="http://tempuri.org/IService1/GetBOIDResponse")>  _
        Function GetBOIDAsync(ByVal formcode As String, ByVal pannumber As String, ByVal Firstname As String, ByVal Lastname As String, ByVal Accounttype As String, ByVal Clientcode As String, ByVal TerminalCode As String) As System.Threading.Tasks.Task(Of String)
        
    End Interface
    
End Namespace
