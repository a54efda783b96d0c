' A form for resizing and cropping one image file, whose path the caller puts in mcsourcefile
' before the form loads. Apply scales the original to the typed width and height, writes the
' result next to it with a "_resize" suffix in mcdestfile, and shows it. A left-button drag on the
' picture marks a rectangle; releasing the button crops the shown image to it, overwrites
' mcdestfile as JPEG and reloads it. The crop needs mcdestfile, which only Apply sets. Save passes
' mcdestfile back to frmUploadDocuments and closes the form.
Option Compare Text

Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Bitmap

Public Class frmpicedit
    ''' <summary>
    ''' Load reads this path straight away, so it must be assigned before the form is shown.
    ''' </summary>
    Public mcsourcefile As String = String.Empty
    Dim mcReset As String = String.Empty
    ''' <summary>
    ''' Apply sets this path, crop overwrites the same file, and Save passes it to the upload form.
    ''' </summary>
    Dim mcdestfile As String = String.Empty
#Region "#From Method Crop"
    Dim _selecting As Boolean
    Private _selection As Rectangle
    ''' <summary>
    ''' The press point of a drag, in PictureBox coordinates; cropWidth and cropHeight are measured
    ''' from it.
    ''' </summary>
    Dim cropX As Integer
    Dim cropY As Integer
    Dim cropWidth As Integer
    Dim cropHeight As Integer
    Dim oCropX As Integer
    Dim oCropY As Integer
    ''' <summary>
    ''' Kept as a field and disposed before each new crop, so only one crop bitmap is alive at a
    ''' time.
    ''' </summary>
    Dim cropBitmap As Bitmap
    Public cropPen As Pen
    Public cropPenSize As Integer = 1
    Public cropDashStyle As DashStyle = DashStyle.Solid
    Public cropPenColor As Color = Color.Black

#End Region
    Dim extension As String
    Dim path As String
#Region "Functions"

    ''' <summary>
    ''' Stretches the whole source onto a new bitmap of exactly the target size, so the aspect ratio
    ''' is not kept: 800x600 into 400x400 halves the width but cuts the height only to two thirds.
    ''' The caller owns the result.
    ''' </summary>
    Function ResizeImage(ByVal bmSource As Bitmap, ByVal TargetWidth As Integer, ByVal TargetHeight As Integer) As Bitmap
        Dim bmDestination As Bitmap
        Dim xLoc As Integer = 0
        Dim yLoc As Integer = 0
        Dim Width As Integer
        Dim Height As Integer
        bmDestination = New Bitmap(TargetWidth, TargetHeight)
        Width = bmDestination.Width
        Height = bmDestination.Height

        ' Set new graphic (resized)
        Using grDestination As Graphics = Graphics.FromImage(bmDestination)
            With grDestination

                ' Set properties
                .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                .CompositingMode = Drawing2D.CompositingMode.SourceOver

                ' Write new image
                .DrawImage(bmSource, xLoc, yLoc, Width, Height)

            End With
        End Using

        Return bmDestination
    End Function

    ''' <summary>
    ''' Returns the first installed decoder whose FormatID matches the format's Guid, or Nothing if
    ''' none matches.
    ''' </summary>
    Private Function GetEncoder(ByVal format As ImageFormat) As ImageCodecInfo

        Dim codecs As ImageCodecInfo() = ImageCodecInfo.GetImageDecoders()

        Dim codec As ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function

#End Region
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' OrElse stops at the first failing test, so CInt only runs on numeric text. CInt rounds,
        ' so "0.4" becomes 0 and is rejected, while "2.5" becomes 2.
        If Not IsNumeric(txtWidth.Text) OrElse Not IsNumeric(txtHight.Text) OrElse CInt(txtWidth.Text) < 1 OrElse CInt(txtHight.Text) < 1 Then
            MessageBox.Show("Enter a number above zero for the width and the height.")
            Exit Sub
        End If
        ' Save is enabled only once a destination file exists.
        Me.btnSave.Enabled = True
        ' Every dot in the file name gets the suffix, e.g. C:\scans\a.jpg becomes
        ' C:\scans\a_resize.jpg; folder names are kept as they are.
        mcdestfile = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(mcsourcefile), System.IO.Path.GetFileName(mcsourcefile).Replace(".", "_resize."))
        ' Apply always reads the original file, so it discards any earlier crop. Disposing img is
        ' safe because ResizeImage draws into a bitmap of its own.
        Using img As Bitmap = New Bitmap(mcsourcefile)

        picEdit.Image = ResizeImage(img, CInt(txtWidth.Text), CInt(txtHight.Text))
        End Using
        extension = System.IO.Path.GetExtension(mcdestfile)
        ' Option Compare Text makes this test ignore case, so ".JPG" matches. Any other extension,
        ' such as ".png", is saved as TIFF data under that name.
        If extension = ".jpg" Or extension = ".jpeg" Then
            picEdit.Image.Save(mcdestfile, System.Drawing.Imaging.ImageFormat.Jpeg)
        Else
            picEdit.Image.Save(mcdestfile, System.Drawing.Imaging.ImageFormat.Tiff)
        End If

        ' Shows thousands of bytes rounded, e.g. 153600 bytes gives 153.6 and then "154 Kb".
        Me.lblSize.Text = Math.Round(FileLen(mcdestfile) / 1000) & " " & "Kb"
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        frmUploadDocuments.btnLoadDoc.Text = mcdestfile
        frmUploadDocuments.mbpicedited = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The text boxes start at the image's pixel size, so pressing Apply unchanged re-encodes the
    ''' image at its own size.
    ''' </summary>
    Private Sub frmpicedit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblSize.Text = ""
        btnSave.Enabled = False
        picEdit.Image = System.Drawing.Bitmap.FromFile(mcsourcefile)
        Me.txtWidth.Text = picEdit.Image.Size.Width
        Me.txtHight.Text = picEdit.Image.Size.Height
        lblSize.Text = Math.Round(FileLen(mcsourcefile) / 1000) & " " & "Kb"

        Dim checkdpi As Integer = picEdit.Image.HorizontalResolution
    End Sub

#Region "Crop Picture"

    ''' <summary>
    ''' A press with no drag leaves cropWidth at 0, so MouseUp returns without cropping. A new pen
    ''' is made on each press, and the old one is disposed.
    ''' </summary>
    Private Sub pictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picEdit.MouseDown
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then

                'assign mouse location to X and Y coordinates

                cropX = e.X
                cropY = e.Y
                cropWidth = 0
                cropHeight = 0

                'assign the width, style, and color to the pen

                If cropPen IsNot Nothing Then cropPen.Dispose()
                cropPen = New Pen(cropPenColor, cropPenSize)
                cropPen.DashStyle = DashStyle.DashDotDot

                'change the cursor to a cross

                Me.Cursor = Cursors.Cross

            End If

            'refresh the picturebox

            picEdit.Refresh()

        Catch ex As Exception


        End Try

    End Sub
    ''' <summary>
    ''' Refresh repaints the image and wipes the last rectangle, because shapes drawn through
    ''' CreateGraphics are not kept.
    ''' </summary>
    Private Sub pictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEdit.MouseMove
        Try
            If picEdit.Image Is Nothing Then
                Exit Sub
            End If

            'assign the drawing variables and draw on the picturebox

            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                picEdit.Refresh()
                cropWidth = e.X - cropX
                cropHeight = e.Y - cropY
                Using gr As Graphics = picEdit.CreateGraphics
                    gr.DrawRectangle(cropPen, cropX, cropY, cropWidth, cropHeight)
                End Using
            End If
        Catch ex As Exception
            ' Both paths end the handler, so drawing errors are dropped.
            If Err.Number = 5 Then
                Exit Sub
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Mouse coordinates are used directly as image pixels. They match only while the image is
    ''' drawn unscaled from the control's top-left corner.
    ''' </summary>
    Private Sub picEdit_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picEdit.MouseUp
        Try

            'change the cursor back to default

            Me.Cursor = Cursors.Default

            Try


                'exit if there is no width for the selection

                If cropWidth < 1 Then
                    Exit Sub
                End If

                'define the area to crop

                Dim rCropArea As New Rectangle(cropX, cropY, cropWidth, cropHeight)

                'create a temp bitmap and use it to draw the original image

                Using bitmapTemp As New Bitmap(picEdit.Image, picEdit.Image.Size.Width, picEdit.Image.Size.Height)

                'create a bitmap and crop it with the temp bimap

                If cropBitmap IsNot Nothing Then cropBitmap.Dispose()
                cropBitmap = New Bitmap(cropWidth, cropHeight)
                Using g As Graphics = Graphics.FromImage(cropBitmap)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                g.CompositingQuality = CompositingQuality.HighQuality
                ' Copies rCropArea of the source to (0,0) of cropBitmap. For example, a press at
                ' (10,20) and a release at (110,70) give a 100x50 crop.
                g.DrawImage(bitmapTemp, 0, 0, rCropArea, GraphicsUnit.Pixel)
                End Using
                End Using

                'assign the new picture to our picbox

                cropBitmap.Save(mcdestfile, Imaging.ImageFormat.Jpeg)
                Dim oldImage As System.Drawing.Image = picEdit.Image
                ' Image.FromFile keeps its file locked while the image lives. Copying it into a
                ' new Bitmap and then disposing it frees mcdestfile so the next crop or Apply can
                ' overwrite it.
                Using savedImage As System.Drawing.Image = System.Drawing.Image.FromFile(mcdestfile)
                    picEdit.Image = New Bitmap(savedImage)
                End Using
                ' The old image is disposed only after the new one is assigned, so the control
                ' never shows a disposed image.
                oldImage.Dispose()
                Me.txtWidth.Text = picEdit.Image.Size.Width
                Me.txtHight.Text = picEdit.Image.Size.Height
                lblSize.Text = Math.Round(FileLen(mcdestfile) / 1000) & " " & "Kb"

            Catch ex As Exception
                MessageBox.Show(ex.Message)

            End Try
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' String.Replace is ordinal and ignores Option Compare Text, so only the lowercase "_resize."
    ''' is removed. mcdestfile keeps its last value.
    ''' </summary>
    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        lblSize.Text = ""
        btnSave.Enabled = False
        mcReset = mcsourcefile.Replace("_resize.", ".")
        picEdit.Image = System.Drawing.Bitmap.FromFile(mcReset)
        Me.txtWidth.Text = picEdit.Image.Size.Width
        Me.txtHight.Text = picEdit.Image.Size.Height
        lblSize.Text = Math.Round(FileLen(mcReset) / 1000) & " " & "Kb"

        Dim checkdpi As Integer = picEdit.Image.HorizontalResolution
    End Sub
End Class
