' Sets up the program's shared state and its startup sequence. The module holds the global login,
' company, path, connection and feature-flag values, together with Win32 declarations for locale,
' window, file, session and display calls. Main reads LdMaster.ini from the startup folder through
' ProcessIni, which decrypts each non-blank line and keeps the first three values in gcDataString.
' SetCompanydetails then depends on gcDataString(0) and the login globals to load the company
' details and the logo, so it must run after Main. Option Compare Text makes string comparisons
' with = in this module case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports DevExpress.XtraEditors
Imports LdSchil
Imports LdSchilCrpt
Imports Oracle.ManagedDataAccess.Client


Partial Module generalmodule

    ''' <summary>
    ''' The A-suffixed aliases here and below are the ANSI entry points, so String arguments are
    ''' marshalled as ANSI text and window handles are passed as Integer.
    ''' </summary>
    Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer

    ''' <summary>
    ''' Passed as the LCType to SetLocaleInfo in setRegDateFormat, so that the call replaces the
    ''' short date pattern rather than another locale setting.
    ''' </summary>
    Public Const LOCALE_SSHORTDATE As Int32 = &H1F

    ''' <summary>
    ''' setRegDateFormat pairs GetSystemDefaultLCID with SetLocaleInfo, so it changes the system
    ''' default locale and not a per-thread culture.
    ''' </summary>
    Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer
    Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String) As Boolean
    Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer

    Declare Function VerQueryValue Lib "Version.dll" Alias "VerQueryValueA" (ByVal pBlock As String, ByVal lpSubBlock As String, ByVal lplpBuffer As String, ByVal puLen As Integer) As Integer
    Declare Function GetFileSize Lib "kernel32" (ByVal hFile As Integer, ByVal lpFileSizeHigh As Integer) As Integer
    Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal hwnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer

    ''' <summary>
    ''' Defaults to HO. MainRelogin overwrites it from the third command-line argument.
    ''' </summary>
    Public gLoginType As LoginType = LoginType.HO
    ''' <summary>
    ''' Filled in Main from the second ini value. The value "0022" makes startup require firm.xml in
    ''' the application folder.
    ''' </summary>
    Public gcIniCompanyCode As String = String.Empty
    ''' <summary>
    ''' gcUserId and gcUserPass are the credentials passed to every LD_DataTable call in
    ''' SetCompanydetails, and MainRelogin can replace both.
    ''' </summary>
    Public gcUserId As String = ""
    Public gcUserPass As String = ""
    Public gcOutputfolder As String = ""
    ''' <summary>
    ''' This field and the company fields below it are filled by SetCompanydetails from the first
    ''' TBLCOMPANY row. They keep their previous values when the table returns no rows.
    ''' </summary>
    Public gcCompanyName As String = ""
    Public gccompanyAdd1 As String = ""
    Public gcCompanyAdd2 As String = ""
    Public gcCompanyAdd3 As String = ""
    Public gcCompanyCity As String = ""
    Public gcCompanypin As String = ""
    Public gcCompanyState As String = ""
    Public gcCompanyTele As String = ""
    Public gcCompanyFax As String = ""
    Public gcCompanyEmail As String = ""
    Public gcVersion As String = ""
    Public gcHomePath As String = ""
    ''' <summary>
    ''' Holds the pattern that setRegDateFormat writes as the system short date format.
    ''' </summary>
    Public gcLastDateFormat As String = ""
    Public gcLDHomePath As String = ""
    Public gcComputerName As String = ""
    Public gcUsername As String = ""
    Public gcLocalOutPutFolder As String = ""
    Public gcServerOutPutFolder As String = ""
    Public gcReportFolder As String = ""
    Public gcNSDLoutput As String = ""
    Public gcCDSLoutput As String = ""
    Public gcLDoutput As String = ""
    Public gcDBAUser As String = ""
    Public gcLdUsername As String = ""
    Public gcLdpassword As String = ""
    Public gcLdDatabasestring As String = ""
    Public gcCDSLUsername As String = ""
    Public gcCDSLpassword As String = ""
    Public gcCDSLDatabasestring As String = ""
    Public gcNSDLUsername As String = ""
    Public gcNSDLpassword As String = ""
    Public gcNSDLDatabasestring As String = ""
    ''' <summary>
    ''' VB array bounds are upper indices, so this array has three elements, 0 to 2.
    ''' </summary>
    Public gcNewData(2) As String
    Public gcLDmaincode As String = ""
    Public gcFranking As String = ""
    Public gcLDThirdParty As String = ""
    Public gcNSDLThirdParty As String = ""
    Public gcCDSLThirdParty As String = ""
    Public gcCompanySpecific As String = ""
    Public gcDIRECTCDSL As String = ""
    Public gcBACKOFFICECDSL As String = ""
    Public gcDIRECTNSDL As String = ""
    Public gcBACKOFFICENSDL As String = ""
    Public gcAutogenerateCode As String = ""
    Public gcAllBenID As String = ""
    Public gcFinancialyear As String = ""
    Public gcSystemTime As String = ""
    Public gcLdconnection As String = ""
    Public gcCdslconnection As String = ""
    Public gcNsdlconnection As String = ""
    Public gcApplPath As String = ""
    Public gCOsName As String = ""
    Public gcErrorMessage As String = ""
    Public gcVersionNumber As String = ""
    Public gCAssigndummyfordpdetails As String = ""
    Public gcClmastOption As String = ""
    Public mcError As String = ""
    Public gcFileOther As String = ""
    Public gcUTIfilebank As String = ""
    Public gcUTIfileproof As String = ""
    Public gcUTIfileRej As String = ""
    Public gcUTIfileReason As String = ""
    Public gcFileSegment As String = ""
    Public gcFileProduct As String = ""
    Public gcfilebank As String = ""
    Public gcfilefirm As String = ""
    Public gcFileCarry As String = ""
    Public gcfiledel As String = ""
    Public gcfileturn As String = ""
    Public gcfileextra As String = ""
    Public gcfilejob As String = ""
    Public gcFileBrokerage As String = ""
    Public gcFileDpBank As String = ""
    Public gcIDBIfileproof As String = ""
    Public gcutifilecombproof As String = ""
    Public gcMultiFirm As String = "N"
    Public gcPancheckinallfirm As String = "N"
    Public gcdisplayJV As String = "N"
    Public gcconfirmMobileEmail As String = "N"
    Public gcmobilemandatory As String = "Y"
    Public gcemailmandatory As String = "Y"
    Public mTmString As String = ""
    Public mnobjCntr As Integer = 618
    ''' <summary>
    ''' The bound is evaluated once, when the module initialises, so mcReccol has 619 elements (0 to
    ''' 618). Changing mnobjCntr afterwards does not resize it.
    ''' </summary>
    Public mcReccol(mnobjCntr) As String
    Public gnidletime As Integer = 1800
    Private mcAccounttype As String = ""
    Public gcGenquery As String = ""
    Public gCPancheckinginLDforucc As String = ""
    Public gcAutoupdate As String = ""
    Public gccliententrythruinward As String = ""
    Public gcHostname As String = ""
    Public gcFTPUserID As String = ""
    Public gcFTPUserpassword As String = ""
    Public gcFTPportnumber As String = ""
    Public gclocalver As String = ""
    Public gcserverver As String = ""
    Public gcKRAPoscode As String = ""
    Public gcnsdlPoscode As String = ""
    Public pcerrorrecepient As String = ""
    Public pcerrormsg As String = ""
    Private mcUact As String = ""
    Private mHelpon As String = ""
    Private mSqlQuery As String = ""
    Private mSqlQuery1 As String = ""
    Private mcLDFirmcode As String = ""
    Private mcSignFileName As String = ""
    Private mcTextMsg As String = ""
    Private mcClientcode As String = ""
    Private mcSendFrankingCalled As String = ""
    Private mcoldpsw As String = ""
    Private mcnewpsw As String = ""
    Public gCompanyinfo As New Collection
    Public mbsetting As Boolean = False
    Public gbGetErrordata As Boolean = False
    Public mbcalledfromlogo As Boolean = False
    Public mbreloadinprocess As Boolean = False
    Public mnfirmnumber As Integer = 0
    Public gnFirmnumber As Integer = 0
    Public mnItemIndex As Integer = 0
    Private mnUTICntr As Integer = 0
    Public oldWx As Long = 0
    Public oldWy As Long = 0
    Public gNdpid As Long = 0
    Public mnCommonClientnumber As Long = 0
    Public mnAccounttype As Long = 0
    Public gcEmailbysmtp As String = "N"
    Public gcemailuserid As String = String.Empty
    Public gcemailpass As String = String.Empty
    Public gcEmailHost As String = String.Empty
    Public gnEmailPort As Integer = 0
    Public gcEmailfrom As String = String.Empty
    ''' <summary>
    ''' Declared with upper bound 218, so it holds 219 VariantType entries.
    ''' </summary>
    Private mcellwidth(218) As VariantType
    Public gcBrokslabcheckermaker As String = ""
    Public mbCalledFrombrokslabverify As Boolean = False
    Public gcSkinName As String = ""
    Public gcReflectCommonbrcode As String = ""
    Public gcReflectBranchFamilyinMF As String = ""
    Public gcPartnerShipetc As String = "N"
    Public gcuticompcd As String = ""
    Public gcusergrpsecurity As String = "N"
    ''' <summary>
    ''' A single connection object shared by the whole program, created when the module initialises.
    ''' Nothing in this file opens or closes it.
    ''' </summary>
    Public gConnectionOpen As New OracleConnection
    Public gcencryptprofile As String = "N"
    Public gcldapauth As String = "N"
    Public gcldappath As String = ""
    Public gcldapdomain As String = ""
    Public gcsignhostname As String = ""
    Public gcsignloginuser As String = ""
    Public gcsignloginpassword As String = ""
    Public gctransmitafterkra As String = ""
    Public gckranonmandatory As String = "N"
    Public gcpancheckingurl As String = String.Empty
    Public gcenablefatca As String = "N"
    Public gcencryptcdslfile As String = "N"
    Public gcDummyMandatory As String = "N"
    Public gckradocexport As String = "N"
    Public gcDocftpServerFlag As String = "N"
    Public gcDocHostname As String = ""
    Public gcDocFTPUserID As String = ""
    Public gcDocFTPUserpassword As String = ""
    Public gcDocFTPportnumber As String = ""
    Public gcCentralKYCRegFlag As String = "N"
    Public gcAppVersionCheck As String = "N"
    Public gcExpUploadedCkycSign As String = "N"
    Public gcSubBrokerageSetting As String = ""
    Public gcdefaultfirm As String = ""
    Public gcAutoLicense As String = "N"
    Public gcscandocverify As String = "N"
    Public gcwebfileupload As String = "N"
    Public IsNormalLogin As Boolean = True
    Public gctransmitclmast As String = "N"
    Public gcSerHostname As String = ""
    Public gcSerFTPUserID As String = ""
    Public gcSerFTPUserpassword As String = ""
    Public gcSerFTPportnumber As String = ""
    Public gcUIDmandatory As String = "N"
    Public gcnewclientmaster As String = "N"
    Public gcUsePassive As String = "Y"
    Public gcKeepAlive As String = "N"
    ''' <summary>
    ''' gbUsePassive and gbkeepalive are Boolean forms of the "Y"/"N" flags gcUsePassive and
    ''' gcKeepAlive, and their defaults agree. Nothing in this file keeps the two pairs in step.
    ''' </summary>
    Public gbUsePassive As Boolean = True
    Public gbkeepalive As Boolean = False
    Public gcmailmergedigital As String = "N"
    Public _Ps As String = "1234567890123456"
    Public gcrejectioninverify As String = "N"
    Public gnBrokRedemDays As Integer = 0
    Public gcDpStatusCheck As String = "N"
    Public gcDpStatusURL As String = ""
    Public gcDpStatusUser As String = ""
    Public gcDpStatusPwd As String = ""
    Public gcusertype As String = ""
    Public gcUCCCheck As String = ""
    Public gcEmailDomainCheck As String = ""
    Public gcSMSProviderID As String = ""
    Public gcSmsProviderlink As String = ""
    Public gcFeedid As String = ""
    Public gcsmsuseridcaption As String = ""
    Public gcsmsuserid As String = ""
    Public gcsmsuserpwdcaption As String = ""
    Public gcsmsuserpwd As String = ""
    Public gcPhoneCaption As String = ""
    Public gcTextCaption As String = ""
    Public gcMessagesender As String = ""
    Public gcserviceurl As String = ""
    Public gcautoemail As String = ""
    Public gcautosms As String = ""
    Public gcemailverifyflag As String = ""
    Public gcmobileverifyflag As String = ""
    Public gcmobileverifykey As String = ""
    Public gnbrokcancelldays As Integer = 0
    Public gbmaskeddata As Boolean = False
    Public gbbranchloginasho As Boolean = False
    Public gcliccheckdb As String = "N"
    Public gcpanverifywithAPI As String = "N"
    Public gcpanAPIVersion As String = "2"
    Public gcpanverifyapiurl As String = ""
    Public gcpanverifyserialno As String = ""
    Public gcpanverifyuserid As String = ""
    Public gcpanverifypswd As String = ""
    Public gcpanrestrict As String = ""
    Public gcpanrestrictstatus As String = ""

    Public Const GENERIC_READ As Long = &H80000000
    Public Const FILE_GENERIC_READ As Long = &H120089
    ''' <summary>
    ''' FILE_GENERIC_READ (&amp;H120089) is the OR of FILE_READ_DATA &amp;H1, FILE_READ_ATTRIBUTES
    ''' &amp;H80, FILE_READ_EA &amp;H8, SYNCHRONIZE &amp;H100000 and READ_CONTROL &amp;H20000. Those
    ''' values sum to &amp;H120089.
    ''' </summary>
    Public Const FILE_READ_DATA = (&H1)
    Public Const FILE_READ_ATTRIBUTES = (&H80)
    Public Const FILE_READ_EA = (&H8)
    Public Const SYNCHRONIZE = &H100000
    Public Const FILE_SHARE_READ = &H1
    Public Const OPEN_EXISTING = 3
    Public Const FILE_ATTRIBUTE_NORMAL = &H80
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As String, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' GetCurrentProcessId combined with ProcessIdToSessionId gives the session of this process.
    ''' The buffer returned by WTSEnumerateProcesses has to be released with WTSFreeMemory.
    ''' </summary>
    Private Declare Function ProcessIdToSessionId Lib "kernel32" (ByVal dwProcessId As Long, ByRef pSessionId As Long) As Long
    Private Declare Function WTSEnumerateProcesses Lib "wtsapi32.dll" Alias "WTSEnumerateProcessesA" (ByVal hServer As Integer, ByVal Reserved As Integer, ByVal Version As Integer, ByRef ppProcessInfo As Integer, ByRef pCount As Integer) As Integer
    Private Declare Sub WTSFreeMemory Lib "wtsapi32.dll" (ByVal pMemory As IntPtr)

    Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal Destination As String, ByVal Source As String, ByVal Length As Long)
    Private Declare Function GetCurrentProcessId Lib "kernel32" () As Long

    ''' <summary>
    ''' These are flags for ExitWindowsEx and can be combined with Or. For example, EWX_SHUTDOWN Or
    ''' EWX_FORCE gives 5, a shutdown that does not wait for applications to close.
    ''' </summary>
    Public Const EWX_LOGOFF As Integer = 0
    Public Const EWX_SHUTDOWN As Integer = 1
    Public Const EWX_REBOOT As Integer = 2
    Public Const EWX_FORCE As Integer = 4
    ''' <summary>
    ''' Both are the lengths of the fixed-size device-name and form-name strings in the Win32
    ''' DEVMODE structure.
    ''' </summary>
    Public Const CCDEVICENAME As Integer = 32
    Public Const CCFORMNAME As Integer = 32

    ''' <summary>
    ''' The DM_ flags mark which DEVMODE fields ChangeDisplaySettings should apply. CDS_TEST only
    ''' checks whether a mode is possible without applying it, and DISP_CHANGE_RESTART means the
    ''' change needs a restart.
    ''' </summary>
    Public Const DM_BITSPERPEL As Integer = &H40000
    Public Const DM_PELSWIDTH As Integer = &H80000
    Public Const DM_PELSHEIGHT As Integer = &H100000
    Public Const CDS_UPDATEREGISTRY As Integer = &H1
    Public Const CDS_TEST As Integer = &H4
    Public Const DISP_CHANGE_SUCCESSFUL As Integer = 0
    Public Const DISP_CHANGE_RESTART As Integer = 1
    Private Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByVal lpVersionInformation As OSVERSIONINFO) As Long
    Declare Function EnumDisplaySettings Lib "user32" Alias "EnumDisplaySettingsA" _
   (ByVal lpszDeviceName As Long, ByVal iModeNum As Long, _
    ByVal lptypDevMode As CallType) As Boolean
    Declare Function ChangeDisplaySettings Lib "user32" Alias "ChangeDisplaySettingsA" _
   (ByVal lptypDevMode As String, ByVal dwFlags As Long) As Long
    Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags As Long, ByVal dwReserved As Long) As Long
    Declare Function GetSystemMetrics Lib "user32" (ByVal Index As Long) As Long
    ''' <summary>
    ''' These are the platform-id values reported through GetVersionEx: 1 for the Windows 9x family
    ''' and 2 for NT-based systems.
    ''' </summary>
    Public Const VER_PLATFORM_WIN32_WINDOWS As Integer = 1
    Public Const VER_PLATFORM_WIN32_NT As Integer = 2

    ''' <summary>
    ''' The GetSystemMetrics index whose result is non-zero when the process runs in a remote
    ''' desktop session.
    ''' </summary>
    Private Const SmREMOTESESSION As Int32 = &H1000 'Add new constants below

    Private mbCallNewHelp As Boolean
    Private mbCalledFromVerify As Boolean
    Private mbPasswordExpired As Boolean
    Private mCalledFromQuicksearch As Boolean
    Private mCalledFromClientverify As Boolean
    Private mCalledFromClienttransmit As Boolean = False

    Private mGetdataReader As OracleDataReader

    Public gnTotalRec As Integer
    Public gnRecOver As Integer
    Public gnErrorRec As Integer
    Public gnLDExclddigit As Integer
    Public gndefaultposcode As Integer
    Public gnsignnportnumber As Integer

    Public mbCalledFromClient As Boolean

    Public pFormname As Object
    Public pGridview As Object

    Private moWorkSheet As Object
    Private moWord As Object 'Object which holds reference to word application
    Private moExcelObject As Object 'Object which holds reference to Excel object

    ''' <summary>
    ''' Exposes the private flag mCalledFromClienttransmit, which starts as False, so that other
    ''' code can set and test it.
    ''' </summary>
    Public Property pCalledFromClienttransmit() As Boolean
        Get
            Return mCalledFromClienttransmit
        End Get
        Set(ByVal Value As Boolean)
            mCalledFromClienttransmit = Value
        End Set
    End Property

    Public gcFirm As String
    Public goFrmClientMaster_New As FrmClientMaster_New
    Public gnemailverifyremindtime As Integer
    ''' <summary>
    ''' Runs two queries against the database named by gcDataString(0) with the current login. It
    ''' first copies the first TBLCOMPANY row into the company globals, then writes the logo to
    ''' C:\logo\logo.png if that file is missing. Any exception is reported through Errormanager,
    ''' together with the line number found in the stack trace.
    ''' </summary>
    Public Sub SetCompanydetails()
        Dim lnLinenumber As Int32
        Try
            Dim lcTmpstring As String = ""
            Dim lcErrorFileName As String = ""
            Dim ldtCompanydetails As New DataTable
            lcTmpstring = lcTmpstring & " SELECT CCOMPANYNAME,CADDRESS1,CADDRESS2,CADDRESS3, "
            lcTmpstring = lcTmpstring & " CSTATE,CCITY,CPIN,CTELEPHONE,CFAX,CEMAIL "
            lcTmpstring = lcTmpstring & " FROM TBLCOMPANY"
            'don't change the order.
            ldtCompanydetails = LD_DataTable(lcTmpstring, gcUserId, gcUserPass, gcDataString(0), lcErrorFileName)
            If ldtCompanydetails.Rows.Count > 0 Then
                gcCompanyName = ldtCompanydetails.Rows(0).Item(0).ToString
                gccompanyAdd1 = ldtCompanydetails.Rows(0).Item(1).ToString
                gcCompanyAdd2 = ldtCompanydetails.Rows(0).Item(2).ToString
                gcCompanyAdd3 = ldtCompanydetails.Rows(0).Item(3).ToString
                ' Columns are read by position, so the mapping does not follow the field order.
                ' Item(4) is CSTATE and goes to gcCompanyState, while Item(5) is CCITY and goes to
                ' gcCompanyCity.
                gcCompanyCity = ldtCompanydetails.Rows(0).Item(5).ToString
                gcCompanypin = ldtCompanydetails.Rows(0).Item(6).ToString
                gcCompanyState = ldtCompanydetails.Rows(0).Item(4).ToString
                gcCompanyTele = ldtCompanydetails.Rows(0).Item(7).ToString
                gcCompanyFax = ldtCompanydetails.Rows(0).Item(8).ToString
                gcCompanyEmail = ldtCompanydetails.Rows(0).Item(9).ToString
            End If
            ldtCompanydetails = Nothing
            ' The logo is read from the database only when the file is absent, so an existing
            ' logo.png is never refreshed from tblwatermark. CreateDirectory does nothing if
            ' C:\logo already exists.
            If Not System.IO.File.Exists("C:\logo\logo.png") Then
                System.IO.Directory.CreateDirectory("C:\logo")
                lcTmpstring = ""
                lcTmpstring = lcTmpstring & "Select plogofile from tblwatermark"
                ldtCompanydetails = LD_DataTable(lcTmpstring, gcUserId, gcUserPass, gcDataString(0), lcErrorFileName)
                If Not ldtCompanydetails Is Nothing Then
                    If ldtCompanydetails.Rows.Count > 0 Then
                        ' A NULL PLOGOFILE writes no file and shows no message. The DirectCast
                        ' expects the column to come back as a byte array.
                        If Not IsDBNull(ldtCompanydetails.Rows(0)("PLOGOFILE")) Then
                            Dim bites() As Byte
                            bites = DirectCast(ldtCompanydetails.Rows(0)("PLOGOFILE"), Byte())
                            ' OpenOrCreate is used because the earlier existence check means the
                            ' file is being created here. The whole byte array is written in one
                            ' call.
                            Dim treamws As New System.IO.FileStream("C:\logo\logo.png", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                            treamws.Write(bites, 0, bites.Length)
                            treamws.Close()
                        End If
                    End If
                Else
                    ' This message appears only when the query returned Nothing. An empty result
                    ' or a NULL blob passes silently.
                    XtraMessageBox.Show("Logo File does not exits in C:\logo and database")
                End If
            End If
        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    ' Only the digits after the first ":line" are taken, so later frames are not included.
                    ' lnLinenumber stays 0 when the trace carries no ":line" marker.
                    lnLinenumber = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            Errormanager.DisplayError(lnLinenumber, ex.Message, "General Module", "Get_Error_Data_Saved", gcUserId, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Writes gcLastDateFormat as the short date pattern of the system default locale, so the
    ''' change affects every program that uses that locale.
    ''' </summary>
    Public Sub setRegDateFormat()
        Dim Locale As Long
        Locale = GetSystemDefaultLCID()
        SetLocaleInfo(Locale, LOCALE_SSHORTDATE, gcLastDateFormat)
    End Sub
    Public gcIpAddress As String
    Public gcSystemdate As Date
    Public gcCurrentdate As Date
    Public gExitChildForm As Boolean
    Public gExitMainForm As Boolean
    Public gWriteErrorsOnWeb As Boolean
    ''' <summary>
    ''' Decrypts the array in place. Entries that are empty or whitespace-only are left as they are,
    ''' so blank ini lines never reach CryptingEngine.Decrypt.
    ''' </summary>
    Private Sub DecryptIniParameter(ByRef strArray As String())
        For Rowno As Integer = 0 To strArray.Length - 1
            If Not String.IsNullOrEmpty(strArray(Rowno).Trim) Then
                strArray(Rowno) = CryptingEngine.Decrypt(strArray(Rowno))
            End If
        Next Rowno
    End Sub
    ''' <summary>
    ''' Returns False after a message when the file is missing. It also returns False when an
    ''' exception is passed to CatchOperations, because a Boolean function that ends without Return
    ''' yields False. Only the first three lines are stored in pcStrArray.
    ''' </summary>
    Private Function ProcessIni(ByVal pcIniFileFullName As String, ByRef pcStrArray As String()) As Boolean
        Dim lcIniFileName As String
        Dim lcData As Object
        Dim lcStrval() As String
        Dim lcEx As Exception
        Try
            lcIniFileName = pcIniFileFullName
            If Not System.IO.File.Exists(lcIniFileName) Then
                XtraMessageBox.Show("Common Master Initialization Setup File Not Found", "Centralized Client Master")
                Return (False)
            End If
            Using lcReader As New System.IO.StreamReader(lcIniFileName)
                ' Only CR is used as the separator, so with CRLF line endings every element after
                ' the first begins with an LF character.
                lcData = lcReader.ReadToEnd.Split(New [Char]() {CChar(vbCr)})
            End Using
            Dim lcinistring As String() = DirectCast(lcData, String())
            DecryptIniParameter(lcinistring)
            lcData = lcinistring
            ' Stops after index 2 to match the three-slot gcDataString. If the ini has fewer
            ' lines, the later slots stay Nothing, which is what Main checks for.
            For lnRow As Object = 0 To lcData.Length - 1
                If (lnRow > 2) Then Exit For
                If lcData(lnRow).Contains("=") Then
                    ' Only the part between the first and second "=" is kept, so "key=a=b" stores
                    ' "a". Lines without "=" are stored trimmed.
                    lcstrval = lcData(lnRow).ToString.Split(CChar("="))
                    pcStrArray(lnRow) = lcstrval(1)
                Else
                    pcStrArray(lnRow) = lcData(lnRow).ToString.Trim
                End If
            Next
            Return (True)
        Catch lcEx1 As Exception
            lcEx = lcEx1
            CatchOperations(lcEx, Nothing)

        End Try

    End Function
    ''' <summary>
    ''' Acts only when args holds entries. It then reads indexes 0 to 3 as user id, password,
    ''' numeric login type and firm, so a non-empty collection needs at least four entries.
    ''' </summary>
    Public Sub MainRelogin(Optional ByVal args As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = Nothing)
        If (Not args Is Nothing) Then
            If args.Count > 0 Then
                gcUserId = args(0).ToString.Trim
                gcUserPass = args(1).ToString.Trim
                ' The argument is parsed as a 16-bit integer and cast to LoginType. For example,
                ' "1" selects the enum member whose value is 1.
                gLoginType = CType(Convert.ToInt16(args(2)), LoginType)
                gcFirm = args(3).ToString.Trim
            End If
        End If

    End Sub
    ''' <summary>
    ''' Filled by ProcessIni in Main: index 0 is the database string used by SetCompanydetails,
    ''' index 1 is the company code and index 2 is the service URI.
    ''' </summary>
    Public gcDataString(2) As String
    ''' <summary>
    ''' Takes the home path from the CMHOME environment variable and the application path from the
    ''' startup folder. It then loads and decrypts LdMaster.ini and stores the company code and
    ''' service URI from it. Failure at the ini or firm-file step ends the process with End.
    ''' </summary>
    Sub Main()
        Dim lcFilename As String = ""
        gcHomePath = Environ("CMHOME")
        Dim lcAppToRun As String = Application.StartupPath
        gcApplPath = Application.StartupPath
        Try
            gWriteErrorsOnWeb = False
            ' A missing ODP installation only produces a warning, and startup continues.
            If Not ODPExists() Then
                MsgBox("ODP is not properly Installed")
            End If
            lcFilename = lcAppToRun & "\LdMaster.ini"
            ' End stops the process at once when the ini is missing or could not be read, because
            ' ProcessIni has returned False in those cases.
            If Not ProcessIni(lcFilename, gcDataString) Then
                End
            End If
            ' The Nothing checks cover ini files with fewer than three lines, leaving the defaults
            ' of gcIniCompanyCode and CCMServiceUri unchanged.
            If Not gcDataString(1) Is Nothing Then
                gcIniCompanyCode = gcDataString(1)
            End If
            If Not gcDataString(2) Is Nothing Then
                ServiceEndpoint.CCMServiceUri = gcDataString(2)
            End If

            If gcIniCompanyCode = "0022" Then
                Dim lcpath As String
                lcpath = gcApplPath & "\firm.xml"
                ' The check only confirms that the file exists. Its contents are not read here.
                If Not System.IO.File.Exists(lcpath) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Firm File Not Exist In Application Path")
                    End
                End If
            End If

        Catch ex As Exception
            ' An exception here is handed to CatchOperations and Main returns normally instead of
            ' calling End.
            CatchOperations(ex, Nothing)
        End Try
    End Sub


End Module
