' Startup and settings code shared across the application. InitializeApplication calls
' ReadConfigFile, which reads the config file, decrypts it through DecryptLines and fills
' ConfigValues. LoadProviderSettings then passes ServerName, DatabaseName, ConfigValues(0) and
' ConnectionMode to DataAccess, so it must run after the config has loaded. ApplyStartupArguments
' can set the server, database and type from command arguments, and ShowErrorMessage turns a code
' at the end of an error text into a message box. Option Compare Text makes the = comparisons,
' InStr and Select Case below case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports System.IO
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports System.Collections.ObjectModel

Namespace Global.A
Partial Module AppGlobals

    ''' <summary>
    ''' Loads the first row of a provider query into the ProviderColumn fields. Then, only if a
    ''' local file is missing, it fetches a byte column and writes it to that file. Every exception
    ''' is caught and logged with a line number taken from the stack trace, and nothing is rethrown.
    ''' </summary>
    Public Sub LoadProviderSettings()
        Try
            Dim sql As String = ""
            Dim errorText As String = ""
            Dim table As New DataTable
            sql &= EncodedStrings.Decode(6587250)
            sql &= EncodedStrings.Decode(6587355)
            sql &= EncodedStrings.Decode(6587440)

            ' In this connection mode a random nonce from Rnd() (a value in [0,1)) is appended, so
            ' repeated queries have different text. The query is logged before and after
            ' EncryptSql.
            If ConnectionMode = EncodedStrings.Decode(38015) Then
                QueryNonce = Rnd()
                sql = sql & EncodedStrings.Decode(38018) & QueryNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, EncodedStrings.Decode(38023) & sql)
                sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, EncodedStrings.Decode(38056))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, EncodedStrings.Decode(38089) & sql)
            End If
            ' ConfigValues(0) is read here, so ReadConfigFile must already have filled the array.
            table = DataAccess.GetDataTable(sql, ServerName, DatabaseName, ConfigValues(0), errorText, ConnectionMode)
            ' Only row 0 is read, and the result needs at least ten columns (indexes 0 to 9). With
            ' no rows the ProviderColumn fields keep their earlier values.
            If table.Rows.Count > 0 Then
                ProviderColumn0 = table.Rows(0).Item(0).ToString
                ProviderColumn1 = table.Rows(0).Item(1).ToString
                ProviderColumn2 = table.Rows(0).Item(2).ToString
                ProviderColumn3 = table.Rows(0).Item(3).ToString
                ProviderColumn5 = table.Rows(0).Item(5).ToString
                ProviderColumn6 = table.Rows(0).Item(6).ToString
                ProviderColumn4 = table.Rows(0).Item(4).ToString
                ProviderColumn7 = table.Rows(0).Item(7).ToString
                ProviderColumn8 = table.Rows(0).Item(8).ToString
                ProviderColumn9 = table.Rows(0).Item(9).ToString
            End If
            table = Nothing
            ' CreateDirectory does nothing when the folder already exists, so this block depends
            ' only on whether the file exists.
            If Not System.IO.File.Exists(EncodedStrings.Decode(1233499)) Then
                Dim dirInfo As DirectoryInfo
                dirInfo = System.IO.Directory.CreateDirectory(EncodedStrings.Decode(6587479))
                sql = ""
                sql &= EncodedStrings.Decode(6587494)
                If ConnectionMode = EncodedStrings.Decode(38015) Then
                    QueryNonce = Rnd()
                    sql = sql & EncodedStrings.Decode(38018) & QueryNonce
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, EncodedStrings.Decode(38023) & sql)
                    sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, EncodedStrings.Decode(38056))
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, EncodedStrings.Decode(38089) & sql)
                End If
                table = DataAccess.GetDataTable(sql, ServerName, DatabaseName, ConfigValues(0), errorText, ConnectionMode)
                If Not table Is Nothing Then
                    If table.Rows.Count > 0 Then
                        ' A DBNull column writes no file, so this block runs again on the next
                        ' call.
                        If Not IsDBNull(table.Rows(0).Item(EncodedStrings.Decode(6587563))) Then
                            Dim templateBytes As Byte() = table.Rows(0).Item(EncodedStrings.Decode(6587563))
                            Dim fs As New FileStream(EncodedStrings.Decode(1233499), FileMode.OpenOrCreate, FileAccess.Write)
                            fs.Write(templateBytes, 0, templateBytes.Length)
                            fs.Close()
                        End If
                    End If
                Else
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6587582))
                End If
            End If

        Catch ex As Exception
            ' When the pattern matches past index 0, the text six characters after the match is
            ' converted to the line number. Otherwise lineNumber stays 0.
            Dim lineNumber As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, EncodedStrings.Decode(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, EncodedStrings.Decode(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lineNumber = CInt(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, EncodedStrings.Decode(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim logged As Boolean = ErrorLogger.LogError(lineNumber, ex.Message, EncodedStrings.Decode(6587679), EncodedStrings.Decode(6587708), ServerName, Nothing)
        End Try
    End Sub

    Public Sub CheckHandleFlag()
        Dim handleValue As Long = GetHandleValue()
        Dim flagResult As Boolean = QueryHandleFlag(handleValue, 31, HandleFlagValue)
    End Sub

    ''' <summary>
    ''' Decrypts in place each line that is not blank after trimming. Blank or whitespace-only lines
    ''' keep their raw text.
    ''' </summary>
    Private Sub DecryptLines(ByRef lines As String())
        Dim i As Integer
        For i = 0 To lines.Length - 1
            If Not String.IsNullOrEmpty(lines(i).Trim) Then
                lines(i) = WindowsApplication1.CryptingEngine.Decrypt(lines(i), EncodedStrings.Decode(6587749))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False when the file is missing, after a message box. When an exception reaches
    ''' HandleException, the function falls off its end and returns the default, False. Only the
    ''' first three lines (i = 0 to 2) fill values, so values needs at least three slots. A file
    ''' with fewer lines leaves the remaining slots untouched.
    ''' </summary>
    Private Function ReadConfigFile(ByVal configPath As String, ByRef values As String()) As Boolean
        Try
            Dim fileName As String = configPath
            If Not System.IO.File.Exists(fileName) Then
                Dim result1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6587784), EncodedStrings.Decode(4680839))
                Return False
            End If
            Dim lines As Object
            Using reader As New StreamReader(fileName)
                ' Splitting on CR alone leaves the LF of a CRLF ending at the start of the next
                ' line. A line holding only that LF counts as blank in DecryptLines.
                lines = reader.ReadToEnd().Split(ControlChars.Cr)
            End Using
            DecryptLines(lines)
            For i = 0 To lines.Length - 1
                If i > 2 Then
                    Exit For
                End If
                ' A line holding the marker keeps only the text between the first and second '=',
                ' untrimmed. For "a=b=c", values(i) becomes "b". Other lines are stored trimmed.
                If lines(i).Contains(EncodedStrings.Decode(1942480)) Then
                    Dim parts As String() = lines(i).ToString.Split("="c)
                    values(i) = parts(1)
                Else
                    values(i) = lines(i).ToString.Trim
                End If
            Next
            Return True
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' A non-empty collection must hold at least four items. Index 2 must be numeric text within
    ''' Int16 range, or Convert.ToInt16 throws, and nothing here catches it. Nothing or an empty
    ''' collection leaves all four globals unchanged.
    ''' </summary>
    Public Sub ApplyStartupArguments(Optional ByVal arguments As ReadOnlyCollection(Of String) = Nothing)
        If Not arguments Is Nothing Then
            If arguments.Count > 0 Then
                ServerName = arguments(0).ToString.Trim
                DatabaseName = arguments(1).ToString.Trim
                DatabaseType = Convert.ToInt16(arguments(2))
                StartupArgument = arguments(3).ToString.Trim
            End If
        End If
    End Sub

    <STAThread>
    Public Sub InitializeApplication()
        Dim configFile As String = ""
        Dim startupFolder As String
        EnvironmentValue = Environ(EncodedStrings.Decode(4681147))
        startupFolder = System.Windows.Forms.Application.StartupPath
        ApplicationPath = System.Windows.Forms.Application.StartupPath
        Try
            StartupCompleted = False
            ' A failed CheckEnvironment only shows a message, and startup goes on.
            If Not CheckEnvironment() Then Dim result As MsgBoxResult = MsgBox(EncodedStrings.Decode(6587883))
            configFile = startupFolder & EncodedStrings.Decode(6587942)
            ' End stops the process at once. This covers both a missing file and an exception
            ' inside ReadConfigFile, since both return False.
            If Not ReadConfigFile(configFile, ConfigValues) Then End
            ' Index 1 sets ConfigMode and index 2 sets SharedSettings.ConfigOption. Each is
            ' assigned only when ReadConfigFile has set it.
            If ConfigValues(1) IsNot Nothing Then ConfigMode = ConfigValues(1)
            If ConfigValues(2) IsNot Nothing Then SharedSettings.ConfigOption = ConfigValues(2)
            ' In this mode one more file in the application folder is required, and the process
            ' ends without it.
            If ConfigMode = EncodedStrings.Decode(85573) Then
                Dim filename As String = ApplicationPath & EncodedStrings.Decode(5614354)
                If Not System.IO.File.Exists(filename) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6587969))
                    End
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Looks for the first marker and, if it is absent, the second. The code is all text after the
    ''' marker's first character. For a 10-character text with the marker at position 4, Mid(text,
    ''' 5, 6) returns characters 5 to 10. Each known code shows its message and returns the same
    ''' decoded string. A non-empty unknown code returns "".
    ''' </summary>
    Public Function ShowErrorMessage(ByVal errorText As String) As String
        Dim idx As Integer = 0
        Dim errorCode As String = ""
        LastErrorCode = ""
        idx = InStr(1, errorText, EncodedStrings.Decode(63909))
        ' The second marker is tried only when the first is absent. A text containing both uses
        ' the first marker's position.
        If idx = 0 Then idx = InStr(1, errorText, EncodedStrings.Decode(742841))
        If idx > 0 Then
            errorCode = Mid(errorText, idx + 1, Len(errorText) - idx)
            LastErrorCode = errorCode
        End If
        ' A marker at the very end also gives an empty code, so it takes the Else branch.
        If errorCode <> "" Then
            Select Case errorCode
                Case EncodedStrings.Decode(6588048)
                    DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6588067), EncodedStrings.Decode(6588184))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6588294)
                    DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6588313), EncodedStrings.Decode(6588184))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6588434)
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6588453), EncodedStrings.Decode(6588184))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6588641)
                    ' This code shows the same message as the first case.
                    Dim result1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6588067), EncodedStrings.Decode(6588184))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6588660)
                    DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6588679), EncodedStrings.Decode(6588825))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6588922)
                    Dim result3 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6588941), EncodedStrings.Decode(6588825))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6589062)
                    Dim result5 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6589081), EncodedStrings.Decode(6588825))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6589271)
                    Dim result7 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6589290), EncodedStrings.Decode(6588825))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6589377)
                    Dim result8 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6589396), EncodedStrings.Decode(6588825))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6589509)
                    DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6589528), EncodedStrings.Decode(6588825))
                    Return EncodedStrings.Decode(6588279)
                Case EncodedStrings.Decode(6589712)
                    Dim result12 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(EncodedStrings.Decode(6589731), EncodedStrings.Decode(6588825))
                    Return EncodedStrings.Decode(6588279)
            End Select
        Else
            ' LastErrorCode is empty on this branch, so the box shows only its title.
            Dim result13 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LastErrorCode, EncodedStrings.Decode(131420))
            Return EncodedStrings.Decode(6588279)
        End If
        ' Reached only for a non-empty code that no Case matches.
        Return ""
    End Function

    ''' <summary>
    ''' Has no return type, so the result is an Object. A lookup handle of zero or less returns a
    ''' fixed decoded string. Otherwise the result is the text of a 64-bit number built from two
    ''' parts, followed by a space and cs, which stays "".
    ''' </summary>
    Function GetCombinedValue(ByVal inputText As String)
        Dim i As Int64, d As Int64, ch As Int64, [cint] As Int64
        Dim cs As String = ""
        Dim lng As Int64 = LookupLength
        Dim Modulo As Int64 = 1
        Dim Result As Decimal

        i = OpenLookup(inputText, lng, Modulo, 0L, 3, 128, 0)

        If i <= 0 Then
            GetCombinedValue = EncodedStrings.Decode(6589828)
            Exit Function
        End If
        ' ch, passed here, is treated as the high 32 bits and the return value as the low part.
        [cint] = GetLookupLowPart(i, ch)
        ' 2 ^ 32 is a Double, so the sum is worked out as a Double before it becomes Decimal. It
        ' is exact while below 2^53. For example, ch = 1 and cint = 5 gives 4294967301.
        Result = ch * (2 ^ 32) + [cint]
        ' The handle is closed only on the success path, after both parts are read.
        d = CloseLookup(i)
        GetCombinedValue = CStr(Result) & Space(1) & cs
    End Function

    ''' <summary>
    ''' The key is ignored, so every key reads and writes the one IndexedFlagValue field.
    ''' </summary>
    Public Property IndexedFlag(ByVal key As String) As Boolean
        Get
            Return IndexedFlagValue
        End Get
        Set(ByVal value As Boolean)
            IndexedFlagValue = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the Option properties after it only get and set their module fields, with
    ''' no checks or side effects.
    ''' </summary>
    Public Property OptionFlag1() As Boolean
        Get
            Return OptionFlag1Value
        End Get
        Set(ByVal value As Boolean)
            OptionFlag1Value = value
        End Set
    End Property

    Public Property OptionFlag2() As Boolean
        Get
            Return OptionFlag2Value
        End Get
        Set(ByVal value As Boolean)
            OptionFlag2Value = value
        End Set
    End Property

    Public Property OptionFlag3() As Boolean
        Get
            Return OptionFlag3Value
        End Get
        Set(ByVal value As Boolean)
            OptionFlag3Value = value
        End Set
    End Property

    Public Property OptionText1() As String
        Get
            Return OptionText1Value
        End Get
        Set(ByVal value As String)
            OptionText1Value = value
        End Set
    End Property

    Public Property OptionText2() As String
        Get
            Return OptionText2Value
        End Get
        Set(ByVal value As String)
            OptionText2Value = value
        End Set
    End Property

    Public Property OptionText3() As String
        Get
            Return OptionText3Value
        End Get
        Set(ByVal value As String)
            OptionText3Value = value
        End Set
    End Property

    Public Property OptionNumber() As Long
        Get
            Return OptionNumberValue
        End Get
        Set(ByVal value As Long)
            OptionNumberValue = value
        End Set
    End Property

    Public Property OptionText4() As String
        Get
            Return OptionText4Value
        End Get
        Set(ByVal value As String)
            OptionText4Value = value
        End Set
    End Property

    Public Property OptionText5() As String
        Get
            Return OptionText5Value
        End Get
        Set(ByVal value As String)
            OptionText5Value = value
        End Set
    End Property

End Module
End Namespace
