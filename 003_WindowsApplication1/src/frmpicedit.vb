' Lets the user resize or crop an image file and hands the result back to clsimport. Load shows
' mcsourcefile, which the caller must set before the form opens. Apply always scales the original
' source file, not the image on screen. It writes the result to a sibling file with "_temp" before
' the extension, stores that path in mcnewfile and enables Save. A left-button drag on picEdit
' draws a dashed rectangle. Releasing the button crops the shown image to that rectangle and
' overwrites the same temp file. Save passes that temp path back; Reset reloads the image.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Public Class frmpicedit
    Public mcsourcefile As String = String.Empty
    Dim mcimgfile As String = String.Empty
    Dim mcnewfile As String = String.Empty
    Dim mblnresize As Boolean
    Dim oldpoint As Rectangle
    ''' <summary>
    ''' oldXCur and oldYCur hold where the drag started, in picEdit mouse coordinates; newXCur and
    ''' newYCur hold the drag's width and height and are zeroed on each left press.
    ''' </summary>
    Dim oldXCur, oldYCur, newXCur, newYCur As Integer
    Dim startX, startY As Integer
    Private im2Show As Bitmap

    Public cropPen As Pen
    Public cropPenSize As Integer = 1
    Public cropDashStyle As System.Drawing.Drawing2D.DashStyle = DashStyle.Solid
    Public cropPenColor As Color = Color.Black
    Dim strfileExtn As String
    Dim strFolderPath As String


    ''' <summary>
    ''' Stretches the whole source into a new bitmap of exactly the given size, without keeping the
    ''' aspect ratio; for example, 800x600 at 400x400 is squeezed sideways. The caller owns the
    ''' returned bitmap.
    ''' </summary>
    Function ResizeImage(ByVal bmSource As Bitmap, ByVal TargetWidth As Integer, ByVal TargetHeight As Integer) As Bitmap

        Dim bmTarget As New Bitmap(TargetWidth, TargetHeight)

        Dim TargetX As Integer = 0
        Dim TargetY As Integer = 0
        Dim TargetWidth1 As Integer = bmTarget.Width
        Dim TargetHeight1 As Integer = bmTarget.Height

        Using grTarget As Graphics = Graphics.FromImage(bmTarget)
            With grTarget
                .CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
                .InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                .PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
                .SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                .CompositingMode = System.Drawing.Drawing2D.CompositingMode.SourceOver

                .DrawImage(bmSource, TargetX, TargetY, TargetWidth1, TargetHeight1)

            End With
        End Using
        Return bmTarget

    End Function
    ''' <summary>
    ''' Returns the first installed decoder whose FormatID matches the format's Guid, or Nothing
    ''' when none matches.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo
        Dim codecs() As System.Drawing.Imaging.ImageCodecInfo = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
        Dim codec As System.Drawing.Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Dim w, h As Integer
        If Not Integer.TryParse(txtWidth.Text, w) OrElse Not Integer.TryParse(txtHight.Text, h) OrElse w < 1 OrElse h < 1 Then
            MessageBox.Show("Please enter a whole number greater than zero for the width and height.")
            Exit Sub
        End If
        btnSave.Enabled = True
        ' For example, C:\pics\a.jpg gives C:\pics\a_temp.jpg.
        mcnewfile = Path.Combine(Path.GetDirectoryName(mcsourcefile), Path.GetFileNameWithoutExtension(mcsourcefile) & "_temp" & Path.GetExtension(mcsourcefile))

        Using smallImage As New Bitmap(mcsourcefile)
            ' The sizes were checked above as whole numbers greater than zero.
            picEdit.Image = ResizeImage(smallImage, w, h)
        End Using

        strfileExtn = Path.GetExtension(mcnewfile)

        ' Under Option Compare Text this comparison ignores case. Any other extension, such as
        ' .png, gets TIFF data written under its own extension.
        If strfileExtn = ".jpg" Or strfileExtn = ".JPG" Then
            picEdit.Image.Save(mcnewfile, System.Drawing.Imaging.ImageFormat.Jpeg)

        Else
            picEdit.Image.Save(mcnewfile, System.Drawing.Imaging.ImageFormat.Tiff)
        End If
        ' FileLen gives bytes, and dividing by 1000 and rounding turns 153600 bytes into 154 KB.
        lblSize.Text = Math.Round(FileLen(mcnewfile) / 1000) & " KB"
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The temp path reaches clsimport through its button text, together with the edited flag.
        clsimport.btnLoadDoc.Text = mcnewfile
        clsimport.mbpicedited = True
        Me.Close()
    End Sub

    Private Sub frmpicedit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblSize.Text = ""
        btnSave.Enabled = False
        picEdit.Image = Image.FromFile(mcsourcefile)
        txtWidth.Text = picEdit.Image.Size.Width
        txtHight.Text = picEdit.Image.Size.Height

        lblSize.Text = Math.Round(FileLen(mcsourcefile) / 1000) & " KB"


        Dim dpi As Integer =
                        (CType(picEdit.Image.HorizontalResolution, Integer))
    End Sub

    Private Sub picEdit_MouseDown(sender As Object, e As MouseEventArgs) Handles picEdit.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                oldXCur = e.X
                oldYCur = e.Y
                newXCur = 0
                newYCur = 0
                ' Each press builds a fresh pen from the public colour and size settings and frees
                ' the previous one.
                If cropPen IsNot Nothing Then cropPen.Dispose()
                cropPen = New Pen(cropPenColor, cropPenSize)
                cropPen.DashStyle = DashStyle.DashDotDot
                Me.Cursor = System.Windows.Forms.Cursors.Cross

            End If

            ' Clears any rectangle left from an earlier drag, since drawing through CreateGraphics
            ' is not kept by the control.
            picEdit.Refresh()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub picEdit_MouseMove(sender As Object, e As MouseEventArgs) Handles picEdit.MouseMove
        Try
            If picEdit.Image Is Nothing Then
            Else
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' Erases the previous rectangle so only the current one shows. For example, a
                    ' press at (10,20) and a move to (110,70) draw a 100x50 rectangle.
                    picEdit.Refresh()
                    newXCur = (e.X - oldXCur)
                    newYCur = (e.Y - oldYCur)
                    Using gr As Graphics = picEdit.CreateGraphics
                        gr.DrawRectangle(cropPen, oldXCur, oldYCur, newXCur, newYCur)
                    End Using
                End If
            End If

        Catch ex As Exception
            If Err.Number = 5 Then
                Exit Sub
            End If
        End Try


    End Sub

    Private Sub picEdit_MouseUp(sender As Object, e As MouseEventArgs) Handles picEdit.MouseUp
        Try
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Try


                ' Only the width is checked: a drag to the left or a plain click ends here without
                ' cropping. An upward drag gives a negative height, and the bitmap below throws,
                ' which the catch shows.
                If newXCur < 1 Then

                    Exit Sub
                End If
                ' Mouse coordinates are used unchanged as pixel coordinates in the image.
                Dim crop As New Rectangle(oldXCur, oldYCur, newXCur, newYCur)

                ' The crop is taken from a copy of whatever picEdit shows now, so repeated crops
                ' narrow the previous result.
                Using b As New Bitmap(picEdit.Image, picEdit.Image.Size.Width, picEdit.Image.Size.Height)
                    im2Show = New Bitmap(newXCur, newYCur)
                    Using g As Graphics = Graphics.FromImage(im2Show)

                        g.InterpolationMode = InterpolationMode.HighQualityBicubic
                        g.PixelOffsetMode = PixelOffsetMode.HighQuality
                        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                        g.DrawImage(b, 0, 0, crop, GraphicsUnit.Pixel)
                    End Using
                End Using
                ' Cropping needs mcnewfile, which only Resize sets. Before that, the save fails
                ' and the catch shows why. The crop is always written as JPEG.
                im2Show.Save(mcnewfile, System.Drawing.Imaging.ImageFormat.Jpeg)

                ' The image is copied and the loaded one disposed, so the file is released and the
                ' next crop can overwrite mcnewfile.
                Using loaded As Image = Image.FromFile(mcnewfile)
                    picEdit.Image = New Bitmap(loaded)
                End Using
                txtWidth.Text = picEdit.Image.Size.Width
                txtHight.Text = picEdit.Image.Size.Height
                lblSize.Text = Math.Round(FileLen(mcnewfile) / 1000) & " KB"
            Catch ex As Exception
                ' Errors from cropping are shown here; the outer catch swallows anything else
                ' without notice.
                MessageBox.Show(ex.Message)
            End Try
        Catch ex As Exception
        End Try



    End Sub

    Private Sub BtnReset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        lblSize.Text = ""
        btnSave.Enabled = False
        ' Only a path ending in "_temp.jpg" changes, going back to the plain ".jpg" name; any
        ' other path reloads mcsourcefile as it is.
        mcimgfile = mcsourcefile.Replace("_temp.jpg", ".jpg")
        picEdit.Image = Image.FromFile(mcimgfile)
        txtWidth.Text = picEdit.Image.Size.Width
        txtHight.Text = picEdit.Image.Size.Height

        lblSize.Text = Math.Round(FileLen(mcimgfile) / 1000) & " KB"


        Dim dpi As Integer =
                        (CType(picEdit.Image.HorizontalResolution, Integer))
    End Sub
End Class
