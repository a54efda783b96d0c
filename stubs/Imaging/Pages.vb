' Stand-in helper of the imaging controls (not the real controls): reads the pages of a picture file (the frames of a
' TIFF, else one page) and writes pictures as a file of the type its name or the caller gives.
Imports System.Drawing.Imaging

Friend Module Pages

    ''' <summary>The pages of a picture file, read into memory so that the file stays free.</summary>
    Function Read(file As String) As List(Of Bitmap)
        Dim all As New List(Of Bitmap)
        If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return all
        Using s As New MemoryStream(IO.File.ReadAllBytes(file)), img = Image.FromStream(s)
            Dim n = 1
            Try
                n = img.GetFrameCount(FrameDimension.Page)
            Catch ex As Exception
            End Try
            For i = 0 To n - 1
                If n > 1 Then img.SelectActiveFrame(FrameDimension.Page, i)
                all.Add(New Bitmap(img))
            Next
        End Using
        Return all
    End Function

    ''' <summary>Writes the pages as one file: several pages only go into a TIFF, other types take the first.</summary>
    Sub Write(pages As List(Of Bitmap), file As String, Optional format As ImageFormat = Nothing)
        If format Is Nothing Then format = FormatOf(file)
        ' Through a FileStream, which takes the file's name as the program gives it.
        Using s As New FileStream(file, FileMode.Create)
            If pages.Count = 1 OrElse Not format.Equals(ImageFormat.Tiff) Then
                pages(0).Save(s, format)
                Return
            End If
            Dim tiff = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Tiff.Guid)
            Dim p As New EncoderParameters(1)
            p.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.MultiFrame))
            pages(0).Save(s, tiff, p)
            p.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.FrameDimensionPage))
            For i = 1 To pages.Count - 1
                pages(0).SaveAdd(pages(i), p)
            Next
            p.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.Flush))
            pages(0).SaveAdd(p)
        End Using
    End Sub

    Function FormatOf(file As String) As ImageFormat
        Select Case Path.GetExtension(file).ToLowerInvariant()
            Case ".bmp" : Return ImageFormat.Bmp
            Case ".jpg", ".jpeg" : Return ImageFormat.Jpeg
            Case ".png" : Return ImageFormat.Png
            Case ".gif" : Return ImageFormat.Gif
            Case Else : Return ImageFormat.Tiff
        End Select
    End Function

End Module
