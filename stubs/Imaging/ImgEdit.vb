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

        ''' <summary>The compression of the file as the control numbers it (0 unknown, 1 none, 2 CCITT Group 3 1D, 3 Modified
        ''' Huffman, 4 PackBits, 5 CCITT Group 4, 6 JPEG, 8 Group 3 2D, 9 LZW), from its TIFF Compression tag (259).</summary>
        Public ReadOnly Property CompressionType As Integer
            Get
                Select Case Tag(259, 0)
                    Case 1 : Return 1
                    Case 2 : Return 3
                    Case 3 : Return If((Tag(292, 0) And 1) = 1, 8, 2)
                    Case 4 : Return 5
                    Case 5 : Return 9
                    Case 6, 7 : Return 6
                    Case 32773 : Return 4
                    Case Else : Return 0
                End Select
            End Get
        End Property

        ''' <summary>The options of a CCITT-compressed file (0 for others): EOL 1 (Group 3), Packed Lines 2, Compressed LTR 8
        ''' (FillOrder tag 266 is 1), Expand LTR 16 (TIFF's pixel order), Negate 32 (black is zero, tag 262 is 1).</summary>
        Public ReadOnly Property CompressionInfo As Integer
            Get
                Dim c = Tag(259, 0)
                If c < 2 OrElse c > 4 Then Return 0
                Return If(c = 3, 1, 0) Or 2 Or If(Tag(266, 1) = 1, 8, 0) Or 16 Or If(Tag(262, 0) = 1, 32, 0)
            End Get
        End Property

        ''' <summary>A short TIFF tag of the file's first page, or the default.</summary>
        Private Function Tag(id As Integer, [default] As Integer) As Integer
            If mPages.Count = 0 Then Return [default]
            Using s As New MemoryStream(IO.File.ReadAllBytes(mFile)), img = Drawing.Image.FromStream(s)
                If Not img.PropertyIdList.Contains(id) Then Return [default]
                Return BitConverter.ToUInt16(img.GetPropertyItem(id).Value, 0)
            End Using
        End Function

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
