' Holds application-wide state and native Windows API declarations in one module, so every member
' is shared and reachable without an instance. The public fields carry selection, date range,
' edit-status flags, paging counters and web service settings. The Declare statements bind ANSI
' versions of user32, kernel32, version and wtsapi32 functions, and the constants supply the flag
' and index values those functions take. No member runs logic, and every field starts at its
' type's default value.
Imports WindowsApplication1
Imports System.ServiceModel
Imports Oracle.ManagedDataAccess.Client

Namespace Global.A
Partial Module Functions

    Public SelectedCode As String
    Public StartDate As DateTime
    Public EndDate As DateTime
    Public IsSaved As Boolean
    Public IsModified As Boolean
    Public IsCancelled As Boolean
    Public IsEditing As Boolean
    Private isLoading As Boolean
    Private isClosing As Boolean
    Private isValid As Boolean
    Private isFound As Boolean
    Private isPrinting As Boolean
    ''' <summary>
    ''' Declared without a type, so this field and the three after it are Object and can hold any
    ''' value, including Nothing.
    ''' </summary>
    Public ResultValue
    Public ReturnValue
    Private lookupValue
    Private cellValue
    Private keyValue
    ''' <summary>
    ''' A single module-wide slot, and assigning a new reader here does not close the one it
    ''' replaces.
    ''' </summary>
    Private dataReader As OracleDataReader
    Public RecordCount As Integer
    Public CurrentRow As Integer
    Public CurrentColumn As Integer
    Public PageIndex As Integer
    Public PageCount As Integer
    Public SelectedId As Integer

    ''' <summary>
    ''' Index 31 is the Win32 locale item for the short date pattern, read with GetLocaleInfo and
    ''' written with SetLocaleInfo for the identifier from GetSystemDefaultLCID.
    ''' </summary>
    Public Const LOCALE_SSHORTDATE As Integer = 31
    Public Const GENERIC_READ As Long = &H80000000
    Public Const FILE_GENERIC_READ As Long = &H120089
    Public Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWndParent As Integer, ByVal hWndChildAfter As Integer, ByVal lpszClass As String, ByVal lpszWindow As String) As Integer
    Public Declare Function GetSystemDefaultLCID Lib "kernel32" Alias "GetSystemDefaultLCID" () As Integer
    Public Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" (ByVal locale As Integer, ByVal lcType As Integer, ByVal lcData As String) As Boolean
    ''' <summary>
    ''' GetLocaleInfo writes into the caller's lcData string up to cchData characters, so the string
    ''' must already be that long, for example BUFFER_LENGTH, which is 128.
    ''' </summary>
    Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal locale As Integer, ByVal lcType As Integer, ByVal lcData As String, ByVal cchData As Integer) As Integer
    Public Declare Function VerQueryValue Lib "Version.dll" Alias "VerQueryValueA" (ByVal pBlock As String, ByVal lpSubBlock As String, ByVal lplpBuffer As String, ByVal puLen As Integer) As Integer
    Public Declare Function GetFileSize Lib "kernel32" Alias "GetFileSize" (ByVal hFile As Integer, ByVal lpFileSizeHigh As Integer) As Integer
    Public Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal hWndMain As Integer, ByVal lpHelpFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    ''' <summary>
    ''' A handle returned here must later go to CloseHandle; FILE_SHARE_READ and
    ''' FILE_ATTRIBUTE_NORMAL are the share and attribute values it accepts.
    ''' </summary>
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As String, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" Alias "CloseHandle" (ByVal hObject As Integer) As Integer
    Public Const FILE_ATTRIBUTE_NORMAL As Integer = 128
    Public Const EWX_POWEROFF As Integer = 8
    Public Const SYNCHRONIZE As Integer = &H100000
    ''' <summary>
    ''' Values for the uCommand argument of WinHelp.
    ''' </summary>
    Public Const HELP_CONTEXT As Integer = 1
    Public Const HELP_INDEX As Integer = 3
    Public Const BUFFER_LENGTH As Integer = &H80
    Public Const FILE_SHARE_READ As Integer = 1
    ''' <summary>
    ''' ExitWindowsEx flags combine bitwise, so EWX_SHUTDOWN Or EWX_FORCE gives 1 Or 4 = 5, a
    ''' shutdown that forces applications to close.
    ''' </summary>
    Public Const EWX_LOGOFF As Integer = 0
    Public Const EWX_SHUTDOWN As Integer = 1
    Public Const EWX_REBOOT As Integer = 2
    Public Const EWX_FORCE As Integer = 4
    Public Const CCHDEVICENAME As Integer = 32
    Public Const CCHFORMNAME As Integer = 32
    ''' <summary>
    ''' DEVMODE field flags marking which of bit depth, width and height a display change sets; CDS
    ''' values choose a registry-saved or temporary change, and DISP_CHANGE values are what
    ''' ChangeDisplaySettings returns.
    ''' </summary>
    Public Const DM_BITSPERPEL As Integer = &H40000
    Public Const DM_PELSWIDTH As Integer = &H80000
    Public Const DM_PELSHEIGHT As Integer = &H100000
    Public Const CDS_UPDATEREGISTRY As Integer = 1
    Public Const CDS_FULLSCREEN As Integer = 4
    Public Const DISP_CHANGE_SUCCESSFUL As Integer = 0
    Public Const DISP_CHANGE_RESTART As Integer = 1
    ''' <summary>
    ''' GetSystemMetrics indexes: 1 is the screen height in pixels, 2 the width of a vertical scroll
    ''' bar.
    ''' </summary>
    Public Const SM_CYSCREEN As Integer = 1
    Public Const SM_CXVSCROLL As Integer = 2
    Private Const MAX_BUFFER As Integer = 4096
    Public ReportTitle As String
    Public ClientMasterForm As WindowsApplication1.FrmClientMaster_New
    Public SelectedIndex As Integer
    ''' <summary>
    ''' Endpoint address, credentials and token for calls made over the BasicHttpBinding, with
    ''' IsServiceReady as their readiness flag.
    ''' </summary>
    Public ServiceAddress As String
    Public IsServiceReady As Boolean
    Public ServiceBinding As BasicHttpBinding
    Public ServiceUserName As String
    Public ServicePassword As String
    Public ServiceToken As String

    Private Declare Function ProcessIdToSessionId Lib "kernel32" Alias "ProcessIdToSessionId" (ByVal dwProcessId As Long, ByRef pSessionId As Long) As Long
    ''' <summary>
    ''' The process array returned through ppProcessInfo, with its length in pCount, is allocated by
    ''' the call and must be released with WTSFreeMemory.
    ''' </summary>
    Private Declare Function WTSEnumerateProcesses Lib "wtsapi32.dll" Alias "WTSEnumerateProcessesA" (ByVal hServer As Integer, ByVal reserved As Integer, ByVal version As Integer, ByRef ppProcessInfo As Integer, ByRef pCount As Integer) As Integer
    Private Declare Sub WTSFreeMemory Lib "wtsapi32.dll" Alias "WTSFreeMemory" (ByVal pMemory As IntPtr)

    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal destination As String, ByVal source As String, ByVal length As Long)
    Private Declare Function GetCurrentProcessId Lib "kernel32" Alias "GetCurrentProcessId" () As Long
    Private Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByVal versionInfo As OsVersionInfo) As Long
    Public Declare Function EnumDisplaySettings Lib "user32" Alias "EnumDisplaySettingsA" (ByVal deviceName As Long, ByVal modeNumber As Long, ByVal devMode As CallType) As Boolean
    Public Declare Function ChangeDisplaySettings Lib "user32" Alias "ChangeDisplaySettingsA" (ByVal devMode As String, ByVal flags As Long) As Long
    Public Declare Function ExitWindowsEx Lib "user32" Alias "ExitWindowsEx" (ByVal uFlags As Long, ByVal dwReserved As Long) As Long
    Public Declare Function GetSystemMetrics Lib "user32" Alias "GetSystemMetrics" (ByVal nIndex As Long) As Long

End Module
End Namespace
