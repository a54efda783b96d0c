' Stand-in for AxImgeditLibCtl.AxImgEdit, the image edit ActiveX control (not the real control): it shows page Page of
' the picture file named by Image when Display is called, at Zoom per cent (FitTo fits it to the control), turns the
' shown page, and SaveAs writes the file's pages with the shown one as it is now.
Imports System.ComponentModel

Namespace AxImgeditLibCtl

    Public Class AxImgEdit
        Inherits PictureBox
        Implements ISupportInitialize

        Private mPages As New List(Of Bitmap)
        Private mFile As String = ""

        Public Property OcxState As AxHost.State
        Public Property Page As Integer = 1
        Public Property Zoom As Single = 100

        ''' <summary>The picture file; its pages are read when it is set.</summary>
        Public Shadows Property Image As String
            Get
                Return mFile
            End Get
            Set(value As String)
                mFile = If(value, "")
                mPages = Pages.Read(mFile)
            End Set
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                Return mPages.Count
            End Get
        End Property

        ''' <summary>The TIFF compression of the file (tag 259; 0 for other files).</summary>
        Public ReadOnly Property CompressionType As Integer
            Get
                If mPages.Count = 0 OrElse Not mPages(0).PropertyIdList.Contains(259) Then Return 0
                Return BitConverter.ToUInt16(mPages(0).GetPropertyItem(259).Value, 0)
            End Get
        End Property

        Public ReadOnly Property CompressionInfo As Integer

        Public Event DblClick As EventHandler

        Public Sub Display()
            If Page < 1 OrElse Page > mPages.Count Then
                MyBase.Image = Nothing
                Return
            End If
            Dim shown = mPages(Page - 1)
            SizeMode = PictureBoxSizeMode.Normal
            MyBase.Image = New Bitmap(shown, Math.Max(1, CInt(shown.Width * Zoom / 100)), Math.Max(1, CInt(shown.Height * Zoom / 100)))
        End Sub

        Public Sub ClearDisplay()
            MyBase.Image = Nothing
        End Sub

        Public Sub FitTo(fitOption As Integer)
            If Page < 1 OrElse Page > mPages.Count Then Return
            Dim shown = mPages(Page - 1)
            Zoom = CSng(Math.Min(Width / shown.Width, Height / shown.Height) * 100)
        End Sub

        Public Sub RotateLeft()
            Turn(RotateFlipType.Rotate270FlipNone)
        End Sub

        Public Sub RotateRight()
            Turn(RotateFlipType.Rotate90FlipNone)
        End Sub

        Private Sub Turn(how As RotateFlipType)
            If Page < 1 OrElse Page > mPages.Count Then Return
            mPages(Page - 1).RotateFlip(how)
            Display()
        End Sub

        Public Sub SaveAs(file As String)
            If mPages.Count = 0 Then Throw New InvalidOperationException("No image to save")
            Pages.Write(mPages, file)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
