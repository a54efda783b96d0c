' Stand-in for WIA's CommonDialog and ImageFile (not the real library): ShowAcquireImage asks for the picture a device
' would give in a file window and holds it; ImageFile.SaveFile writes it in the format asked for (BMP by default).
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace WIA

    Public Enum WiaDeviceType
        UnspecifiedDeviceType = 0
    End Enum

    Public Enum WiaImageIntent
        UnspecifiedIntent = 0
    End Enum

    Public Enum WiaImageBias
        MaximizeQuality = 131072
    End Enum

    Public Class FormatID
        Public Const wiaFormatTIFF As String = "{B96B3CB1-0728-11D3-9D7B-0000F81EF32E}"
    End Class

    Public Class CommonDialog

        ''' <summary>The picked picture, or Nothing when none is picked and CancelError is False.</summary>
        Public Function ShowAcquireImage(DeviceType As WiaDeviceType, Intent As WiaImageIntent, Bias As WiaImageBias, FormatID As String,
                                         AlwaysSelectDevice As Boolean, UseCommonUI As Boolean, CancelError As Boolean) As ImageFile
            Using d As New OpenFileDialog With {.Title = "Acquire image", .Filter = "Pictures|*.tif;*.tiff;*.bmp;*.jpg;*.jpeg;*.png;*.gif|All files|*.*"}
                If d.ShowDialog() = DialogResult.OK Then Return New ImageFile(IO.File.ReadAllBytes(d.FileName), FormatID)
            End Using
            If CancelError Then Throw New OperationCanceledException("The user cancelled the image acquisition")
            Return Nothing
        End Function

    End Class

    Public Class ImageFile
        Private ReadOnly mData As Byte()
        Private ReadOnly mFormat As String

        Friend Sub New(data As Byte(), format As String)
            mData = data
            mFormat = format
        End Sub

        Public Sub SaveFile(Filename As String)
            If IO.File.Exists(Filename) Then Throw New IO.IOException("The file exists: " & Filename)
            Using s As New IO.MemoryStream(mData), img = Image.FromStream(s), target As New IO.FileStream(Filename, IO.FileMode.CreateNew)
                img.Save(target, If(mFormat = WIA.FormatID.wiaFormatTIFF, ImageFormat.Tiff, ImageFormat.Bmp))
            End Using
        End Sub
    End Class

End Namespace
