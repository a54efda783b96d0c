' Shared helpers for a Windows Forms program, kept in one partial module. They cover stored text
' and number values exposed as properties, a composed operating-system version description, the
' current process's terminal session id, file deletion under the startup folder, a character
' check, a DevExpress grid search, and DBNull-to-text conversion. Text literals are fetched at run
' time by number from ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b. Option
' Compare Text makes every = and <> between strings in this module case-insensitive.
Option Compare Text
Imports WindowsApplication1
Imports DevExpress.XtraGrid.Views.Grid
Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0

    ''' <summary>
    ''' Written by BuildOsVersionText in the same branches as its return value, so other code can
    ''' read the description without rebuilding it.
    ''' </summary>
    Public mcOsVersionText As String
    ''' <summary>
    ''' Public field that also backs c676ef3919d14ec7248a05e738f6d0c51, so writing through either
    ''' name changes the same value.
    ''' </summary>
    Public cfa2516075c1482a1c1e4e4ee3a114540 As String

    Private c408bea81626f69746bb1854e74d4970b As String
    Public Property c52d30deae5641a1c123f553dd064d49c As String
        Get
            Return c408bea81626f69746bb1854e74d4970b
        End Get
        Set(value As String)
            c408bea81626f69746bb1854e74d4970b = value
        End Set
    End Property

    Private c1c1b501d52f6a827030339bcd01d3c9e As String
    Public Property c9b0790a618ef1a94d96f7c4e8468d1c5 As String
        Get
            Return c1c1b501d52f6a827030339bcd01d3c9e
        End Get
        Set(value As String)
            c1c1b501d52f6a827030339bcd01d3c9e = value
        End Set
    End Property

    ''' <summary>
    ''' Public and also wrapped by cbcc977e2b6c4afff84b71681dcbf9b23, so the field and the property
    ''' always hold the same number.
    ''' </summary>
    Public c033c67edf05c69ad27687c9b40a1955c As Integer
    Public Property cbcc977e2b6c4afff84b71681dcbf9b23 As Integer
        Get
            Return c033c67edf05c69ad27687c9b40a1955c
        End Get
        Set(value As Integer)
            c033c67edf05c69ad27687c9b40a1955c = value
        End Set
    End Property

    Private cb5e0ec9eb33ccff3bc62ef453878ef9d As String
    Public Property c3c7f4402ff9694d0966bf3dc6cc932e7 As String
        Get
            Return cb5e0ec9eb33ccff3bc62ef453878ef9d
        End Get
        Set(value As String)
            cb5e0ec9eb33ccff3bc62ef453878ef9d = value
        End Set
    End Property

    Public Property c676ef3919d14ec7248a05e738f6d0c51 As String
        Get
            Return cfa2516075c1482a1c1e4e4ee3a114540
        End Get
        Set(value As String)
            cfa2516075c1482a1c1e4e4ee3a114540 = value
        End Set
    End Property

    Private cfbe621a69f825e100cae36b76ca4dfee As String
    Public Property cf64fb91b3354d8b14e6a0b95b50a4ee9 As String
        Get
            Return cfbe621a69f825e100cae36b76ca4dfee
        End Get
        Set(value As String)
            cfbe621a69f825e100cae36b76ca4dfee = value
        End Set
    End Property

    Private cdbf169acef4b756bd022bbfc8df46584 As String
    Public Property ca218a3eaf50698e813fe94c0311401bb As String
        Get
            Return cdbf169acef4b756bd022bbfc8df46584
        End Get
        Set(value As String)
            cdbf169acef4b756bd022bbfc8df46584 = value
        End Set
    End Property

    Private ce8c9db8209537d2682c56927b9b96e2c As String
    Public Property c11729ca6256826f5fa7f38f45215a163 As String
        Get
            Return ce8c9db8209537d2682c56927b9b96e2c
        End Get
        Set(value As String)
            ce8c9db8209537d2682c56927b9b96e2c = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the description as a prefix chosen from the platform id and version numbers, then
    ''' "major, separator, minor, separator, build, service-pack part, suffix". The finished text is
    ''' both returned and kept in mcOsVersionText.
    ''' </summary>
    Private Function BuildOsVersionText() As String
        Dim versionInfo As OsVersionRecord
        Dim servicePackText As String
        Dim versionText As String = ""

        versionInfo = ReadOsVersion()
        ' The And/Or operators here are not short-circuit, but every operand is a plain field
        ' read. Example: platform 2, minor 1, major 5 takes the fixed prefix; platform 2, minor 1,
        ' major 6 takes the other prefix plus versionInfo.ToString.
        If versionInfo.OsPlatformId = 2 _
            And (versionInfo.OsMinorVersion = 1 _
            Or versionInfo.OsMinorVersion = 2 _
            Or versionInfo.OsMinorVersion = 0 _
            Or versionInfo.OsMinorVersion = 5) Then

            Select Case versionInfo.OsMajorVersion

                Case 5
                    versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4680143)
                    mcOsVersionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4680143)

                Case Else

                    versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589847) & versionInfo.ToString
                    mcOsVersionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589847) & versionInfo.ToString

            End Select
        Else
            ' Reached for any platform other than 2, or for platform 2 with a minor version
            ' outside 0, 1, 2 and 5. A platform matching neither case leaves the prefix empty.
            Select Case versionInfo.OsPlatformId

                Case 1
                    ' Platform 1 gets a prefix only when its minor version is 10 or higher; below
                    ' that, the prefix stays empty.
                    If Not (versionInfo.OsMinorVersion < 10) Then
                        versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589870)
                        mcOsVersionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589870)
                    End If
                    Exit Select

                Case 2
                    versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589891)
                    mcOsVersionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589891)
                    Exit Select
            End Select
        End If
        ' InStr returns 0 when the marker is absent, which counts as False and gives an empty
        ' service-pack part. If the marker starts at position 4, Left keeps the first 3
        ' characters. The search ignores case because of vbTextCompare.
        If InStr(versionInfo.OsServicePackText, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589932), vbTextCompare) Then
            servicePackText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589935) & Left(versionInfo.OsServicePackText, InStr(versionInfo.OsServicePackText, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589932), vbTextCompare) - 1)
        Else
            servicePackText = ""
        End If
        versionText = versionText & versionInfo.OsMajorVersion & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(70626) & versionInfo.OsMinorVersion & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589940) & versionInfo.OsBuildNumber & servicePackText & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(808409)

        mcOsVersionText = mcOsVersionText & versionInfo.OsMajorVersion & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(70626) & versionInfo.OsMinorVersion & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589940) & versionInfo.OsBuildNumber & servicePackText & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(808409)

        BuildOsVersionText = versionText
    End Function

    ''' <summary>
    ''' The record's size field is filled in before it goes to QueryOsVersion; the filled record is
    ''' then handed back to BuildOsVersionText.
    ''' </summary>
    Private Function ReadOsVersion() As OsVersionRecord
        Dim callResult As Long
        Dim versionInfo As New OsVersionRecord

        versionInfo.OsVersionInfoSize = 148
        callResult = QueryOsVersion(versionInfo)
        Return versionInfo
    End Function

    ''' <summary>
    ''' Walks the process list returned by EnumerateServerProcesses to find the entry whose process
    ''' id matches GetOwnProcessId. It returns that entry's session id as text, or the looked-up
    ''' default when there is no match or the call returns 0.
    ''' </summary>
    Public Function GetTerminalSessionId() As String
        Dim result As String = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
        Dim enumResult As Long, freePointer As Long, index As Long, position As Long
        Dim processInfo As ProcessSessionEntry
        Dim processId As Long
        Dim buffer As IntPtr, processCount As Long

        processId = GetOwnProcessId()
        enumResult = EnumerateServerProcesses(0, 0, 1, buffer, processCount)
        If enumResult <> 0 Then
            ' Entries lie back to back in the buffer, so the read address advances by
            ' Len(processInfo) each time. With 16-byte entries, the third entry is read at buffer
            ' + 32.
            position = buffer.ToInt32()

            ' A processCount of 0 skips the loop, but the buffer is still freed below.
            For index = 1 To processCount
                processInfo = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(New IntPtr(position), GetType(ProcessSessionEntry)), ProcessSessionEntry)

                If processId = processInfo.EntryProcessId Then
                    result = processInfo.EntrySessionId
                    Exit For
                End If
                position = position + Len(processInfo)
            Next
            ' Runs after both a normal loop end and Exit For, so the buffer is released whether or
            ' not a match was found.
            freePointer = buffer.ToInt64()
            FreeServerProcessBuffer(freePointer)
        End If
        Return result
    End Function

    ''' <summary>
    ''' An empty name does nothing. Dir returns "" for a missing file, so Kill runs only when the
    ''' file exists; errors raised by Kill are not caught here.
    ''' </summary>
    Public Sub DeleteAppSubfolderFile(fileName As String)
        If fileName <> "" Then
            If Dir(Application.StartupPath & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589957) & fileName) <> "" Then
                Kill(Application.StartupPath & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589957) & fileName) 'Nama file digabungkan dengan path folder
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as one character is neither a digit nor a letter. Example: "a-b" stops
    ''' at index 1 with True, "ab1" gives False, and an empty string gives False.
    ''' </summary>
    Public Function ContainsNonAlphanumeric(ByVal text As String) As Boolean
        Dim result As Boolean

        For index As Integer = 0 To text.Length - 1
            ' Char.IsLetter accepts any Unicode letter, so accented letters such as "é" do not
            ' count as non-alphanumeric.
            If Char.IsDigit(text(index)) = True Or Char.IsLetter(text(index)) = True Then
                result = False
            Else
                result = True
                Exit For
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Returns the first row index from 0 to RowCount - 1 whose cell in columnName equals value, or
    ''' Int32.MinValue when no row matches.
    ''' </summary>
    Public Function FindRowIndexByValue(view As GridView, columnName As String, value As Object) As Integer
        Dim result As Integer = Int32.MinValue

        For index As Integer = 0 To view.RowCount - 1
            ' Object.Equals is type-sensitive: a cell holding Integer 5 does not equal a Long 5
            ' passed in, and a DBNull cell matches only a DBNull value.
            If (view.GetDataRow(index)(columnName)).Equals(value) Then
                Return index
            End If
        Next
        Return result
    End Function

    Private cbd4683762e31280a21264ad4aa303383 As String
    Public Property c74a6e314f462689cc6d76270c5e7ecb1 As String
        Get
            Return cbd4683762e31280a21264ad4aa303383
        End Get
        Set(value As String)
            cbd4683762e31280a21264ad4aa303383 = value
        End Set
    End Property

    ''' <summary>
    ''' Non-null values come back trimmed through CStr. For DBNull, the kind argument (compared
    ''' case-insensitively) picks one of three defaults.
    ''' </summary>
    Public Function NullToDefaultText(value As Object, Optional kind As String = " ") As String
        If IsDBNull(value) = True Then
            If kind = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68899) Then
                Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1672800)
            ElseIf kind = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134) Then
                ' The integer 0 is converted implicitly to the String "0" to match the declared
                ' return type.
                Return 0
            Else
                Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
            End If
        Else
            Return CStr(value).Trim
        End If
    End Function

End Module
End Namespace
