' Shared helpers for the application's forms. Errormessage takes the text after the first colon or
' tilde in an error string, keeps it in gcErrorMessage, and shows a database-connection message
' for the Oracle codes it lists. A run of properties reads and writes module-level fields, so
' forms can hand flags, queries, passwords and codes to each other through this module. Windows
' API calls give a file's size, the OS name (also stored in gCOsName) and the current process's
' terminal session. Small helpers check codes for non-alphanumeric characters, find grid rows by
' column value and turn DBNull into placeholder strings. Option Compare Text makes every plain
' string comparison here, including Select Case, case-insensitive.
Option Compare Text

Imports System.Data.OleDb

Imports System.ServiceModel
Imports System.Configuration
Imports System.DirectoryServices
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Authentication.IAuthenticationService
Imports CCMService.Authentication
Imports CCMService.Entity
Partial Module generalmodule
    '*************************************************************************************
    '* Error Handling Variables and Functions
    '*************************************************************************************


    Public Function Errormessage(ByVal mcErrormessage As String) As String

        Dim nPing As Integer
        nPing = 0 : Errormessage = ""
        gcErrorMessage = ""

        ' A colon takes priority, and only when there is none is a tilde used as the separator.
        nPing = InStr(1, mcErrormessage, ":", CompareMethod.Text)
        If nPing = 0 Then
            nPing = InStr(1, mcErrormessage, "~", CompareMethod.Text)
        End If
        If nPing > 0 Then
            ' Takes everything after the separator, so "Conn:ORA-12560" (14 characters, separator
            ' at 5) gives Mid(s, 6, 9) = "ORA-12560". A separator as the last character yields an
            ' empty remainder and the full message is shown below.
            Errormessage = Mid(mcErrormessage, nPing + 1, Len(mcErrormessage) - nPing)
            gcErrorMessage = Errormessage
        End If
        If Errormessage <> "" Then

            ' Catch specifically Oracle errors that means database down, or no connection, or host not responding.
            Select Case Errormessage
                Case "ORA-12514"
                    DevExpress.XtraEditors.XtraMessageBox.Show("TNS Listener not Responding, Could not connect to Database", "Centralized Client Master : Database Connection")
                    Return "Error 1"
                Case "ORA-12560"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Could not connect to Database, Check your NetWork Connection", "Centralized Client Master : Database Connection")
                    Return "Error 1"
                Case "ORA-12535"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Could not connect to Database, Incorrect Host Name defined on Oracle Net 8 Easy Configuration", "Centralized Client Master : Database Connection")
                    Return "Error 1"
                Case "ORA-12541"
                    DevExpress.XtraEditors.XtraMessageBox.Show("TNS Listener not Responding, Could not connect to Database", "Centralized Client Master : Database Connection")
                    Return "Error 1"
                Case "ORA-12154"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Could not connect to Database, Check your Oracle Net8 Easy Configuration", "Centralized Client Master : Database Connection ")
                    Return "Error 1"
                Case "ORA-01017"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Could not connect to Database, Invalid User Name or Password", "Centralized Client Master : Database Connection ")
                    Return "Error 1"
                Case "ORA-12505"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Could not connect to Database, Incorrect Database ID defined in Oracle Net8 Easy Configuration", "Centralized Client Master : Database Connection ")
                    Return "Error 1"
                Case "ORA-01034"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Oracle Database Not Available, Please Check", "Centralized Client Master : Database Connection ")
                    Return "Error 1"
                Case "ORA-12203"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Unable to Connect to database, Please Check TNS Listener", "Centralized Client Master : Database Connection ")
                    Return "Error 1"
                Case "ORA-12518"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Unable to Connect to database, Database Service is either stopped or startup is in progress", "Centralized Client Master : Database Connection ")
                    Return "Error 1"
                Case "ORA-28000"
                    DevExpress.XtraEditors.XtraMessageBox.Show("Unable to Connect to database, Account is locked", "Centralized Client Master : Database Connection ")
                    Return "Error 1"
            End Select
        Else
            ' Reached when no separator was found or nothing followed it, so the whole raw message
            ' is shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(mcErrormessage, "ZENSATRO")
            Return "Error 1"
        End If
        ' An empty result tells the caller that no message box was shown.
        Return ""
    End Function

    Public Function FileSize(ByVal FileNameWithPath As String)
        Dim llFileSize As Decimal, lReturn, hFile, SizeHigh As Long
        Dim lcType As String
        lReturn = 0 : lcType = ""

        ' A handle of zero or below is taken as failure, and the function then returns "Not known"
        ' instead of a size.
        hFile = CreateFile(FileNameWithPath, GENERIC_READ, 1, 0, 3, 128, 0)

        If hFile > 0 Then
            lReturn = GetFileSize(hFile, SizeHigh)
            ' GetFileSize returns the low 32 bits and writes the high part into SizeHigh, so high
            ' 1 and low 5 give 4294967296 + 5 = 4294967301.
            llFileSize = SizeHigh * 2 ^ 32 + lReturn
            CloseHandle(hFile)
            ' The result is a string with a trailing space, because lcType is always empty here;
            ' the function has no declared type, so it returns Object.
            Return llFileSize & Space(1) & lcType
        Else
            Return "Not known"
        End If
    End Function

    ''' <summary>
    ''' Callers must pass a string argument to read or set this property, but neither accessor reads
    ''' it.
    ''' </summary>
    Public Property pCalledFromVerify(ByVal vNewValue As String) As Boolean
        Get
            Return mbCalledFromVerify
        End Get
        Set(ByVal value As Boolean)
            mbCalledFromVerify = value
        End Set
    End Property
    ''' <summary>
    ''' Each property from here to pSendfrankingCalled only reads or writes one module-level field,
    ''' so values persist between calls until overwritten.
    ''' </summary>
    Public Property pCalledFromQuickSearch() As Boolean
        Get
            Return mCalledFromQuicksearch
        End Get
        Set(ByVal vNewValue As Boolean)
            mCalledFromQuicksearch = vNewValue
        End Set
    End Property
    Public Property pCalledFromClientverify() As Boolean
        Get
            Return mCalledFromClientverify
        End Get
        Set(ByVal vNewValue As Boolean)
            mCalledFromClientverify = vNewValue
        End Set
    End Property
    Public Property pPasswordExpired() As Boolean
        Get
            Return mbPasswordExpired
        End Get
        Set(ByVal vNewValue As Boolean)
            mbPasswordExpired = vNewValue
        End Set
    End Property

    Public Property poldpsw() As String
        Get
            Return mcoldpsw
        End Get
        Set(ByVal vNewValue As String)
            mcoldpsw = vNewValue
        End Set
    End Property
    Public Property pnewpsw() As String
        Get
            Return mcnewpsw
        End Get
        Set(ByVal vNewValue As String)
            mcnewpsw = vNewValue
        End Set
    End Property

    Public Property pcAccounttype() As String
        Get
            Return mcAccounttype
        End Get
        Set(ByVal vNewValue As String)
            mcAccounttype = vNewValue
        End Set
    End Property

    Public Property pnAccounttype() As Long
        Get
            Return mnAccounttype
        End Get
        Set(ByVal vNewValue As Long)
            mnAccounttype = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Backed by mcUact, not a field named after the property.
    ''' </summary>
    Public Property pAddinfo() As String
        Get
            Return mcUact
        End Get
        Set(ByVal vNewValue As String)
            mcUact = vNewValue
        End Set
    End Property

    Public Property pHelpon() As String
        Get
            Return mHelpon
        End Get
        Set(ByVal vNewValue As String)
            mHelpon = vNewValue
        End Set
    End Property

    Public Property pSqlQuery() As String
        Get
            Return mSqlQuery
        End Get
        Set(ByVal vNewValue As String)
            mSqlQuery = vNewValue
        End Set
    End Property

    Public Property pSqlQuery1() As String
        Get
            Return mSqlQuery1
        End Get
        Set(ByVal vNewValue As String)
            mSqlQuery1 = vNewValue
        End Set
    End Property

    Public Property pItemIndex() As Int32
        Get
            Return mnItemIndex
        End Get
        Set(ByVal vNewValue As Int32)
            mnItemIndex = vNewValue
        End Set
    End Property

    Public Property pcLDFirmcode() As String
        Get
            Return mcLDFirmcode
        End Get
        Set(ByVal vNewValue As String)
            mcLDFirmcode = vNewValue
        End Set
    End Property

    Public Property pTmString() As String
        Get
            Return mTmString
        End Get
        Set(ByVal vNewValue As String)
            mTmString = vNewValue
        End Set
    End Property

    Public Property pSignFilename() As String
        Get
            Return mcSignFileName
        End Get
        Set(ByVal vNewValue As String)
            mcSignFileName = vNewValue
        End Set
    End Property

    Public Property pTextMsg() As String
        Get
            Return mcTextMsg

        End Get
        Set(ByVal vNewValue As String)
            mcTextMsg = vNewValue
        End Set
    End Property
    Public Property PcClientCode() As String
        Get
            Return mcClientcode
        End Get
        Set(ByVal vNewValue As String)
            mcClientcode = vNewValue
        End Set
    End Property


    Public Property pSendfrankingCalled() As String
        Get
            Return mcSendFrankingCalled
        End Get
        Set(ByVal vNewValue As String)
            mcSendFrankingCalled = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Sets gCOsName to the same text it returns, so callers may read either.
    ''' </summary>
    Private Function Osname() As String
        Dim OsVersion As OSVERSIONINFO, CSDVersion As String, lng1 As Long
        Osname = ""
        OsVersion = GetOSVersion()

        ' For platform 2 with minor version 0, 1, 2 or 5, major version 5 is labelled XP and any
        ' other major as NT; platform 2 with any other minor gets the "version:" label below.
        If OsVersion.dwPlatformId = 2 And (OsVersion.dwMinorVersion = 1 Or OsVersion.dwMinorVersion = 2 Or OsVersion.dwMinorVersion = 0 Or OsVersion.dwMinorVersion = 5) Then
            'Determine the Windows version for NT platforms and Win2000
            lng1 = OsVersion.dwMajorVersion
            Select Case lng1
                Case 5
                    Osname = "Windows Xp"
                    gCOsName = "Windows Xp"
                Case Else
                    Osname = "Windows NT "
                    gCOsName = "Windows NT "
            End Select
        Else
            'Determine and format the Windows version for 95, 98, and ME.
            Select Case OsVersion.dwPlatformId
                Case 1
                    ' Platform 1 with a minor version below 10 leaves the name prefix empty, so
                    ' only the version numbers follow.
                    If OsVersion.dwMinorVersion >= 10 Then
                        Osname = "Windows 98"
                        gCOsName = "Windows 98"
                    End If
                Case 2
                    Osname = "Windows NT version: "
                    gCOsName = "Windows NT version: "
            End Select
        End If

        'Append the CSD information to your command line in the OSVERSIONINFO object.

        If InStr(OsVersion.szCSDVersion, vbNullChar) <> 0 Then
            ' The service-pack text is cut at its first null character; if the buffer has no null,
            ' no service-pack text is added at all.
            CSDVersion = ": " + Left$(OsVersion.szCSDVersion, InStr(OsVersion.szCSDVersion, vbNullChar) - 1)
        Else
            CSDVersion = ""
        End If
        ' For example, platform 2, version 5.1, build 2600 and service pack text "Service Pack 3"
        ' give "Windows Xp5.1 (Build 2600: Service Pack 3)", with no space between the label and
        ' the number.
        Osname = Osname & OsVersion.dwMajorVersion & "." & OsVersion.dwMinorVersion & " (Build " & OsVersion.dwBuildNumber & CSDVersion & ")"
        gCOsName = gCOsName & OsVersion.dwMajorVersion & "." & OsVersion.dwMinorVersion & " (Build " & OsVersion.dwBuildNumber & CSDVersion & ")"
    End Function
    Private Function GetOSVersion() As OSVERSIONINFO
        Dim OSV As OSVERSIONINFO, res As Long
        OSV = New OSVERSIONINFO
        ' GetVersionEx needs the size field filled in before the call; its result is not checked
        ' and the structure is returned as it is.
        OSV.dwOSVersionInfoSize = 148
        res = GetVersionEx(OSV)
        Return OSV
    End Function
    Public Function TerminalServerSessionId() As String

        Dim p As Long
        Dim num As Long
        Dim pProcessInfo As IntPtr
        Dim pCount As Long
        Dim lWTSPIAddr As Long
        Dim WTSPI As WTS_PROCESS_INFO
        Dim bApi As Long
        ' "0" stays the result when enumeration fails or the current process is not in the list.
        TerminalServerSessionId = "0"
        num = GetCurrentProcessId()
        'standard call to get mem ptr to array of info about running processes
        'reserved param must be 0, level 1 returns WTS_PROCESS_INFO
        bApi = WTSEnumerateProcesses(0, 0, 1, pProcessInfo, pCount)
        If bApi Then
            'we just get a long returned which is the ptr to the array
            'of WTS_PROCESS_INFO elements, use RtlMoveMemory to copy
            'to our structure type WTS_PROCESS_INFO....
            lWTSPIAddr = pProcessInfo.ToInt32
            ' The array is walked by hand: the address starts at the returned pointer and grows by
            ' the marshalled size of one element each pass.
            For p = 1 To pCount
                WTSPI = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(New IntPtr(lWTSPIAddr), GetType(WTS_PROCESS_INFO)), WTS_PROCESS_INFO)
                If num = WTSPI.ProcessId Then
                    'set the return value to the session id and exit loop
                    TerminalServerSessionId = WTSPI.SessionID
                    Exit For
                End If
                'bump the ptr to the next inc by the length of each element
                lWTSPIAddr = lWTSPIAddr + System.Runtime.InteropServices.Marshal.SizeOf(GetType(WTS_PROCESS_INFO))
            Next
            'clean up
            WTSFreeMemory(pProcessInfo)
        End If
    End Function
    Public Sub RemoveSignature(ByVal mCurSignFile As String)
        ' An empty name is skipped, and Dir is checked first so that Kill is only called on a file
        ' that exists in the sign folder.
        If mCurSignFile <> "" Then
            If Dir(Application.StartupPath & "\sign\" & mCurSignFile) <> "" Then
                Kill(Application.StartupPath & "\sign\" & mCurSignFile)
            End If
        End If
    End Sub
    ' 0- Checks If Any Junk Character In Code
    Public Function Code_NoJunk(ByVal lcCode As String) As Boolean
        Dim i As Integer
        ' Returns True at the first character that is neither letter nor digit, so "AB-1" gives
        ' True at the hyphen. A string of letters and digits, or an empty string, gives False.
        For i = 0 To lcCode.Length - 1
            If Char.IsDigit(lcCode(i)) = True Or Char.IsLetter(lcCode(i)) = True Then
                Code_NoJunk = False
            Else
                Code_NoJunk = True
                Exit For
            End If
        Next
    End Function
    ' This will return the rowhandle as per the column value.
    Public Function GetRowHandleByColumnValue(view As GridView, ColumnFieldName As String, value As Object) As Integer
        ' Integer.MinValue is the not-found result; callers must test for it before using the
        ' value as a row handle.
        Dim result As Integer = Integer.MinValue

        For i As Integer = 0 To view.RowCount - 1
            ' The loop index is used as a row handle, and Equals on the boxed cell value requires
            ' the same type, so an Integer 5 does not match a Decimal 5 in the cell.
            If view.GetDataRow(i)(ColumnFieldName).Equals(value) Then
                Return i
            End If
        Next i
        Return result
    End Function
    Public Function ISNULLCHK(mtemp As Object, Optional mDatatype As String = " ") As String
        ' A DBNull gives "  /  /    " for type "D", "0" for "N" (the number 0 turned into text)
        ' and a single space otherwise; lower-case "d" or "n" also match because of Option Compare
        ' Text.
        If IsDBNull(mtemp) Then
            If mDatatype = "D" Then
                ISNULLCHK = "  /  /    "
            Else
                If mDatatype = "N" Then
                    ISNULLCHK = 0
                Else
                    ISNULLCHK = " "
                End If
            End If
        Else
            ' Any non-null value is converted to a string and trimmed of surrounding white space.
            ISNULLCHK = CStr(mtemp).Trim
        End If
    End Function
End Module
