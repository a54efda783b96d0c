Option Compare Text
Imports WindowsApplication1
Imports DevExpress.XtraGrid.Views.Grid
Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0

    Public c8ed972d66261d3cd024c021b0ee54ee3 As String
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

    Private Function c998593b53a0ab0247553829d3bb3cdf8() As String
        Dim versionInfo As c41459fda8b6325224d9de6b2bab54ab0
        Dim servicePackText As String
        Dim versionText As String = ""

        versionInfo = c869e76f3655cc4b968611ea93e6c115a()
        ' VB's And/Or evaluate both sides, which is harmless here because each operand only reads
        ' a field.
        If versionInfo.c6b3bb7d0796f313cffedf7e806c597cb = 2 _
            And (versionInfo.c9172ccf41d98b44d6ddcd79b8c99f6b3 = 1 _
            Or versionInfo.c9172ccf41d98b44d6ddcd79b8c99f6b3 = 2 _
            Or versionInfo.c9172ccf41d98b44d6ddcd79b8c99f6b3 = 0 _
            Or versionInfo.c9172ccf41d98b44d6ddcd79b8c99f6b3 = 5) Then

            Select Case versionInfo.c4bd9e0c1254686fb4dc0eb126288f304

                Case 5
                    versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4680143)
                    c8ed972d66261d3cd024c021b0ee54ee3 = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4680143)

                Case Else

                    versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589847) & versionInfo.ToString
                    c8ed972d66261d3cd024c021b0ee54ee3 = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589847) & versionInfo.ToString

            End Select
        Else
            Select Case versionInfo.c6b3bb7d0796f313cffedf7e806c597cb

                Case 1
                    If Not (versionInfo.c9172ccf41d98b44d6ddcd79b8c99f6b3 < 10) Then
                        versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589870)
                        c8ed972d66261d3cd024c021b0ee54ee3 = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589870)
                    End If
                    Exit Select

                Case 2
                    versionText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589891)
                    c8ed972d66261d3cd024c021b0ee54ee3 = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589891)
                    Exit Select
            End Select
        End If
        ' InStr returns the 1-based position or 0, and If treats any nonzero position as True. If
        ' the marker is found at position 5, Left keeps the first 4 characters. If it is at
        ' position 1, nothing is kept.
        If InStr(versionInfo.cb248fa75df825eb00ac33f586a9313a6, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589932), vbTextCompare) Then
            servicePackText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589935) & Left(versionInfo.cb248fa75df825eb00ac33f586a9313a6, InStr(versionInfo.cb248fa75df825eb00ac33f586a9313a6, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589932), vbTextCompare) - 1)
        Else
            servicePackText = ""
        End If
        versionText = versionText & versionInfo.c4bd9e0c1254686fb4dc0eb126288f304 & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(70626) & versionInfo.c9172ccf41d98b44d6ddcd79b8c99f6b3 & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589940) & versionInfo.c670de22c8af710003b9b4398ae405d64 & servicePackText & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(808409)

        c8ed972d66261d3cd024c021b0ee54ee3 = c8ed972d66261d3cd024c021b0ee54ee3 & versionInfo.c4bd9e0c1254686fb4dc0eb126288f304 & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(70626) & versionInfo.c9172ccf41d98b44d6ddcd79b8c99f6b3 & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589940) & versionInfo.c670de22c8af710003b9b4398ae405d64 & servicePackText & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(808409)

        c998593b53a0ab0247553829d3bb3cdf8 = versionText
    End Function

    Private Function c869e76f3655cc4b968611ea93e6c115a() As c41459fda8b6325224d9de6b2bab54ab0
        Dim callResult As Long
        Dim versionInfo As New c41459fda8b6325224d9de6b2bab54ab0

        ' This field is set before the call, and the structure is returned whatever the call's
        ' result.
        versionInfo.c6154976c09d599823734fbfa576a77ac = 148
        callResult = ca8524da6b132ce3a1b04e8ca79ce4bb3(versionInfo)
        Return versionInfo
    End Function

    ''' <summary>
    ''' Returns the entry value for the current process ID, or the initial text when there is no
    ''' match or the enumeration returns 0.
    ''' </summary>
    Public Function c231e9c1013e213c06d06e456a867ca2c() As String
        Dim result As String = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
        Dim enumResult As Long, freePointer As Long, index As Long, position As Long
        Dim processInfo As cdcae8c6bf14a349b200f4aca38675c9c
        Dim processId As Long
        Dim buffer As IntPtr, processCount As Long

        processId = cd3de854356b8f5703aa4a94c9cb9bc81()
        enumResult = cc78b97b1bddd8d156c9c30b8271ac4e9(0, 0, 1, buffer, processCount)
        If enumResult <> 0 Then
            position = buffer.ToInt32()

            For index = 1 To processCount
                processInfo = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(New IntPtr(position), GetType(cdcae8c6bf14a349b200f4aca38675c9c)), cdcae8c6bf14a349b200f4aca38675c9c)

                If processId = processInfo.c1f9dc9718f6901eea66f2f552ece3767 Then
                    result = processInfo.c633c138698815eaad85e24dfe9f1f43a
                    ' The first matching entry wins.
                    Exit For
                End If
                ' Entries are read at a fixed stride. Entry k starts at the buffer address plus (k
                ' - 1) * Len(processInfo).
                position = position + Len(processInfo)
            Next
            freePointer = buffer.ToInt64()
            c95e4c9548b0f5c394fa1585de6f614fb(freePointer)
        End If
        Return result
    End Function

    ''' <summary>
    ''' An empty name, or Nothing (which VB compares equal to ""), deletes nothing.
    ''' </summary>
    Public Sub cdd169b24146206193437927869bc5d17(fileName As String)
        If fileName <> "" Then
            ' Kill raises an error when no file matches, so Dir checks for the file first.
            If Dir(Application.StartupPath & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589957) & fileName) <> "" Then
                Kill(Application.StartupPath & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6589957) & fileName) 'Nama file digabungkan dengan path folder
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as one character is neither a letter nor a digit. "ab1" gives False and
    ''' "a b" gives True. An empty string gives False, and Nothing throws at text.Length.
    ''' </summary>
    Public Function cc531f1a27fc97dd61c1c5429ca5f4643(ByVal text As String) As Boolean
        Dim result As Boolean

        For index As Integer = 0 To text.Length - 1
            ' IsLetter and IsDigit accept any Unicode letter or digit, not only ASCII.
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
    ''' Returns the first index whose cell equals value, or Int32.MinValue, which DevExpress uses as
    ''' GridControl.InvalidRowHandle.
    ''' </summary>
    Public Function c28e5ffd67dbf7f4818e2d3da86f41b3e(view As GridView, columnName As String, value As Object) As Integer
        Dim result As Integer = Int32.MinValue

        For index As Integer = 0 To view.RowCount - 1
            ' Equals also compares the boxed type, so an Integer 5 does not match a Long 5 cell. A
            ' DBNull cell matches only a DBNull value.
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
    ''' Under Option Compare Text, kind is matched case-insensitively.
    ''' </summary>
    Public Function c756a403b5f659b76566adfd013bed22d(value As Object, Optional kind As String = " ") As String
        If IsDBNull(value) = True Then
            If kind = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68899) Then
                Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1672800)
            ElseIf kind = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134) Then
                ' The return type is String, so this returns "0".
                Return 0
            Else
                Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
            End If
        Else
            ' Any value that is not DBNull is converted and trimmed. A value of Nothing fails at
            ' Trim.
            Return CStr(value).Trim
        End If
    End Function

End Module
End Namespace
