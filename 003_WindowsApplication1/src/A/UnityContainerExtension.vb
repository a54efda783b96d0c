Option Strict On
Option Explicit On
Imports WindowsApplication1
Imports System
Imports System.IO
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Text
Imports System.Reflection

Namespace Global.A

''' <summary>
''' Unpacks a stream laid out as a 4-byte header, then, if flagged, an 8-byte DES IV and an 8-byte
''' key followed by ciphertext. The payload may also be deflate-compressed.
''' </summary>
Friend Class UnityContainerExtension

#Region "Variables"

    ''' <summary>
    ''' Both cache buffers are shared by every call and reused, so concurrent calls must not
    ''' overlap.
    ''' </summary>
    Private Shared ReadOnly syncRoot As Object
    Private Shared ReadOnly m_FileCacheBuffer As MemoryStream = Nothing
    Private Shared ReadOnly m_CompressionCacheBuffer As MemoryStream = Nothing
    Private Shared ReadOnly m_ExpectedDecryptedLength As Integer = System.Int32.MaxValue
    Private Shared ReadOnly m_ExpectedInflatedLength As Integer = System.Int32.MinValue
    Private Shared ReadOnly dwKey As Byte

#End Region

#Region "Constructors"

    Shared Sub New()
        m_FileCacheBuffer = New MemoryStream(0)
        m_CompressionCacheBuffer = New MemoryStream(0)
        syncRoot = New Object()
    End Sub

    Public Sub New()
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' "Name, Version=..." yields "Name".
    ''' </summary>
    Private Shared Function GetAssemblyName(ByVal assembly As Assembly) As String
        Dim fullName As String = assembly.FullName

        Dim i As Integer = fullName.IndexOf(","c)
        If i >= 0 Then
            fullName = fullName.Substring(0, i)
        End If
        Return fullName
    End Function

    ''' <summary>
    ''' Returns Nothing when the full name has no token or the token is null.
    ''' </summary>
    Private Shared Function GetAssemblyKey(ByVal assembly As Assembly) As Byte()
        Try
            Dim fullName As String = assembly.FullName

            Dim i As Integer = fullName.IndexOf("PublicKeyToken=")
            If i < 0 Then
                i = fullName.IndexOf("publickeytoken=")
            End If

            If i < 0 Then
                Return Nothing
            End If

            ' Skips the 15 characters of "PublicKeyToken=".
            i += 15

            If fullName.Chars(i) = "n"c OrElse fullName.Chars(i) = "N"c Then
                Return Nothing
            End If

            Dim strToken As String = fullName.Substring(i, 16)

            Dim lToken As Long = Long.Parse(strToken, global.System.Globalization.NumberStyles.HexNumber)
            Dim key As Byte() = BitConverter.GetBytes(lToken)

            ' Reversed so the bytes follow the hex text order: "0123456789abcdef" gives 01 23 45
            ' 67 89 AB CD EF.
            Array.Reverse(key)

            Return key
        Catch
        End Try
        Return Nothing
    End Function

    Friend Shared Function GetFileDecryptInflate(ByVal fsIn As Stream) As Byte()
        ' Held for the whole call because the shared buffers are overwritten.
        SyncLock syncRoot
            Return GetFileDecryptInflate(&H61, fsIn)
        End SyncLock
    End Function

    Friend Shared Function SafeGetFileDecryptInflate(ByVal dwKey As Long, ByVal fsIn As Stream) As Byte()
        Try
            Return GetFileDecryptInflate(fsIn)
        Catch securityExc As System.Security.HostProtectionException
            Return GetFileDecryptInflate(&H61, fsIn)
        End Try
    End Function

    Friend Shared Function GetFileDecryptInflate(ByVal dwKey As Long, ByVal fsIn As Stream) As Byte()
        Dim fileData As Stream = fsIn
        Dim streamCopy As MemoryStream = Nothing

        Dim fh As New UInt16()

        ' An empty stream makes ReadByte return -1, which this conversion rejects with an
        ' OverflowException. Flags are stored inverted: bit 2 marks DES and bit 8 marks deflate.
        fh = CType(fsIn.ReadByte(), UInt16)
        fh = Not fh

        ' The other three header bytes carry nothing used here.
        For i As Integer = 1 To 3
            fsIn.ReadByte()
        Next

        If (fh And 2) <> 0 Then

            Dim des As DESCryptoServiceProvider = New DESCryptoServiceProvider()
            Dim iv As Byte() = New Byte(7) {}
            fsIn.Read(iv, 0, 8)
            des.IV = iv

            Dim key As Byte() = New Byte(7) {}
            fsIn.Read(key, 0, 8)

            Dim bIsZero As Boolean = True

            For Each b As Byte In key
                If b <> 0 Then
                    bIsZero = False
                    Exit For
                End If
            Next

            ' An all-zero key field means the key is taken from the assembly's public key token.
            If bIsZero Then
                key = GetAssemblyKey(Assembly.GetExecutingAssembly())
            End If

            des.Key = key

            If m_FileCacheBuffer Is Nothing Then
                If m_ExpectedDecryptedLength = System.Int32.MaxValue Then
                    m_FileCacheBuffer.Capacity = CType(fsIn.Length, Integer)
                Else
                    m_FileCacheBuffer.Capacity = m_ExpectedDecryptedLength
                End If
            End If

            ' Clears the previous call's output.
            m_FileCacheBuffer.Position = 0
            m_FileCacheBuffer.SetLength(0)

            Dim desDecrypt As ICryptoTransform = des.CreateDecryptor()
            Dim desDecryptIBlockLength As Integer = desDecrypt.InputBlockSize, desDecryptOBlockLength As Integer = desDecrypt.OutputBlockSize
            Dim desDecryptOBuffer As Byte() = New Byte(desDecrypt.OutputBlockSize - 1) {}
            Dim desDecryptIBuffer As Byte() = New Byte(desDecrypt.InputBlockSize - 1) {}

            Dim iBytesWritten As Integer, iDecryptByteCount As Integer = 0
            iDecryptByteCount = CType(fsIn.Position, Integer)

            ' Full blocks are decrypted while more than one block remains. The rest, up to 8
            ' bytes, goes to TransformFinalBlock, which removes padding. Example: for a 44-byte
            ' stream with 20 header bytes, blocks start at 20 and 28, and the final block is bytes
            ' 36–43.
            While iDecryptByteCount + desDecryptIBlockLength < fsIn.Length
                fsIn.Read(desDecryptIBuffer, 0, desDecryptIBlockLength)
                iBytesWritten = desDecrypt.TransformBlock(desDecryptIBuffer, 0, desDecryptIBlockLength, desDecryptOBuffer, 0)
                m_FileCacheBuffer.Write(desDecryptOBuffer, 0, iBytesWritten)
                iDecryptByteCount += desDecryptIBlockLength
            End While

            fsIn.Read(desDecryptIBuffer, 0, CType(fsIn.Length - iDecryptByteCount, Integer))
            Dim desDecryptOFBuffer As Byte() = desDecrypt.TransformFinalBlock(desDecryptIBuffer, 0, CType(fsIn.Length - iDecryptByteCount, Integer))
            m_FileCacheBuffer.Write(desDecryptOFBuffer, 0, desDecryptOFBuffer.Length)

            fileData = m_FileCacheBuffer
            fileData.Position = 0

            streamCopy = m_FileCacheBuffer
        End If

        If (fh And 8) <> 0 Then

            If m_CompressionCacheBuffer Is Nothing Then
                If m_ExpectedInflatedLength = System.Int32.MinValue Then
                    m_CompressionCacheBuffer.Capacity = CType(fileData.Length, Integer) * 2
                Else
                    m_CompressionCacheBuffer.Capacity = m_ExpectedInflatedLength
                End If
            End If
            m_CompressionCacheBuffer.Position = 0
            m_CompressionCacheBuffer.SetLength(0)

            ' Reads the decrypted buffer when bit 2 was set, otherwise the input after its 4-byte
            ' header.
            Dim inf As DeflateStream = New DeflateStream(fileData, CompressionMode.Decompress)
            ' Inflate the file.
            Dim chunkSize As Integer = 1000
            Dim readSize As Integer = 0
            Dim infBuffer As Byte() = New Byte(chunkSize - 1) {}
            ' Loop until all of the data is extracted.
            Do
                readSize = inf.Read(infBuffer, 0, chunkSize)
                If readSize > 0 Then
                    m_CompressionCacheBuffer.Write(infBuffer, 0, readSize)
                End If
            Loop While readSize >= chunkSize
            streamCopy = m_CompressionCacheBuffer
        End If

        If streamCopy IsNot Nothing Then
            ' ToArray copies, so the result stays valid after the shared buffer is reused.
            Return streamCopy.ToArray()
        End If

        ' With neither flag set, the bytes after the header are returned as they are, for example
        ' 96 bytes from a 100-byte stream.
        Dim fileBytes As Byte() = New Byte(CInt(fsIn.Length - fsIn.Position - 1)) {}
        Dim count As Integer = fsIn.Read(fileBytes, 0, fileBytes.Length)
        Return fileBytes
    End Function

#End Region

End Class
End Namespace
