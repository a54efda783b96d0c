' Stand-in for AxScanLibCtl.AxImgScan, the scanner ActiveX control, and its ScanLibCtl constants (not the real control):
' there is no scanner here, so the device is a picture file that StartScan asks for in a file window; the picture is
' written to the file named by Image, in FileType, as a new file (a TIFF picked for a TIFF as it is) or as pages added to it.
Imports System.ComponentModel
Imports System.Drawing.Imaging

Namespace ScanLibCtl

    Public Enum ScanToConstants
        FileOnly = 2
    End Enum

    Public Enum PageOptionConstants
        CreateNewFile = 0
        AppendPages = 2
    End Enum

    Public Enum FileTypeConstants
        TIFF = 1
        BMP_Bitmap = 3
    End Enum

End Namespace

Namespace AxScanLibCtl

    Public Class AxImgScan
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Property Image As String = ""
        Public Property ScanTo As ScanLibCtl.ScanToConstants
        Public Property PageOption As ScanLibCtl.PageOptionConstants
        Public Property FileType As ScanLibCtl.FileTypeConstants = ScanLibCtl.FileTypeConstants.TIFF
        Public Property MultiPage As Boolean
        Public Property StopScanBox As Boolean
        Public Property ShowSetupBeforeScan As Boolean
        Public Property PageCount As Integer
        Public Event ScanStarted As EventHandler
        Public Event ScanDone As EventHandler

        Public Sub New()
            Visible = False
        End Sub

        ''' <summary>Scans the picture picked in the file window; 0 when a page was written, 1 when none was picked.</summary>
        Public Function StartScan() As Integer
            Dim picked As String
            Using d As New OpenFileDialog With {.Title = "Scan", .Filter = "Pictures|*.tif;*.tiff;*.bmp;*.jpg;*.jpeg;*.png;*.gif|All files|*.*"}
                If d.ShowDialog() <> DialogResult.OK Then Return 1
                picked = d.FileName
            End Using
            RaiseEvent ScanStarted(Me, EventArgs.Empty)
            ' A TIFF page to a new TIFF comes as the device gave it, in its own compression.
            If FileType = ScanLibCtl.FileTypeConstants.TIFF AndAlso PageOption <> ScanLibCtl.PageOptionConstants.AppendPages AndAlso Pages.FormatOf(picked).Equals(ImageFormat.Tiff) Then
                IO.File.Copy(picked, Image, True)
                RaiseEvent ScanDone(Me, EventArgs.Empty)
                Return 0
            End If
            Dim all = If(PageOption = ScanLibCtl.PageOptionConstants.AppendPages, Pages.Read(Image), New List(Of Bitmap))
            all.AddRange(Pages.Read(picked))
            Pages.Write(all, Image, If(FileType = ScanLibCtl.FileTypeConstants.BMP_Bitmap, ImageFormat.Bmp, ImageFormat.Tiff))
            RaiseEvent ScanDone(Me, EventArgs.Empty)
            Return 0
        End Function

        Public Function StopScan() As Integer
            Return 0
        End Function

        Public Function CloseScanner() As Integer
            Return 0
        End Function

        Public Function ResetScanner() As Integer
            Return 0
        End Function

        Public Function ShowSelectScanner() As Integer
            Return 0
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
