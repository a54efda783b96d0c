' Displays a verification record's stored documents: changing a page on either of two tab controls
' finds dtDocument rows by their PaymentPurpose code and shows the file bytes as an image in
' PctImage. Changes on the second control also load a matching dtMaster row into PdfViewer1. The
' two tables and the navigation fields are state shared by all the handlers, so both tables must
' be filled before a page changes or cmdPrevious is clicked. cmdPrevious steps through the
' dtDocument rows in turn, and cmdDocSave writes GKTPFile to a file the user picks. Option Compare
' Text makes every string = comparison here case-insensitive, for tab names and codes alike.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TextEditController
Imports DevExpress.XtraTab
Imports System.IO
Imports System.Drawing.Image
Imports System.Web
Partial Public Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Bytes written unchanged to disk by cmdDocSave_Click.
    ''' </summary>
    Private GKTPFile As Byte()
    ''' <summary>
    ''' Rows with PaymentPurpose, DocName, FileDescription and FileData columns; FileData is cast
    ''' straight to a byte array and decoded as an image, so a DBNull there throws.
    ''' </summary>
    Private dtDocument As DataTable
    ''' <summary>
    ''' Has the same columns as dtDocument, but FileData is loaded as a PDF and may be DBNull, in
    ''' which case only the description is shown.
    ''' </summary>
    Private dtMaster As DataTable
    ''' <summary>
    ''' Index into dtDocument of the row last shown by cmdPrevious_Click; it starts at 0.
    ''' </summary>
    Private xPosition As Integer
    ''' <summary>
    ''' False until cmdPrevious_Click first shows a row; it decides whether a click moves forward
    ''' one row or back.
    ''' </summary>
    Dim isNext As Boolean
    ''' <summary>
    ''' Set after XtraTabControlDoc_Click first runs the picture page's load, so that load runs only
    ''' once.
    ''' </summary>
    Dim isPdfViewerLoaded As Boolean
    ''' <summary>
    ''' Checked before lisPdfVie is called; none of the handlers here set it.
    ''' </summary>
    Dim isPdfViewerNextLoaded As Boolean

    ''' <summary>
    ''' Shows an image document for the two pages of the first tab control. Each loop scans every
    ''' row, and when several rows share the code the last one wins, because each match overwrites
    ''' the text and the picture.
    ''' </summary>
    Private Sub XtraTabControl1_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged
        Try
            ' This first instance is only a placeholder; each match builds its own stream over
            ' that row's bytes.
            Dim stream As New MemoryStream
            Dim bytes As Byte()
            Dim img As Image

            If XtraTabControl1.SelectedTabPage.Name = "TPPasFoto" Then
                For i = 0 To Me.dtDocument.Rows.Count - 1
                    If Me.dtDocument.Rows(i)("PaymentPurpose").ToString = "PFOT01" Then
                        ctxtDocDescription.Text = Me.dtDocument.Rows(i)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(i)("FileDescription").ToString.Trim
                        bytes = DirectCast(Me.dtDocument.Rows(i)("FileData"), Byte())
                        stream = New MemoryStream(bytes)
                        ' The old picture is held, replaced, then disposed, so the control never
                        ' shows a disposed image. The new stream stays open because GDI+ needs it
                        ' for the image's lifetime.
                        img = PctImage.Image
                        PctImage.Image = Image.FromStream(stream)
                        If img IsNot Nothing Then img.Dispose()
                    End If
                Next
            ElseIf XtraTabControl1.SelectedTabPage.Name = "TPPerjanjianKredit" Then
                For i = 0 To Me.dtDocument.Rows.Count - 1
                    If Me.dtDocument.Rows(i)("PaymentPurpose").ToString = "CONTT1" Then
                        ctxtDocDescription.Text = Me.dtDocument.Rows(i)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(i)("FileDescription").ToString.Trim
                        bytes = DirectCast(Me.dtDocument.Rows(i)("FileData"), Byte())
                        stream = New MemoryStream(bytes)
                        img = PctImage.Image
                        PctImage.Image = Image.FromStream(stream)
                        If img IsNot Nothing Then img.Dispose()
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure, such as a missing column or bytes that are not an image, is passed to
            ' ErrorHandler with this form.
            ErrorHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' For each page of the second tab control, this shows the matching image from dtDocument and
    ''' then the matching PDF from dtMaster. A found image switches XtraTabControlDoc to the picture
    ''' page. A found PDF with data then switches it to the PDF page, so the PDF takes precedence
    ''' when both exist.
    ''' </summary>
    Private Sub XtraTabControl2_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles XtraTabControl2.SelectedPageChanged
        Try
            Dim stream As New MemoryStream
            Dim bytes As Byte()
            Dim img As Image
            If XtraTabControl2.SelectedTabPage.Name = "TPMudeb" Then
                For i = 0 To Me.dtDocument.Rows.Count - 1
                    If Me.dtDocument.Rows(i)("PaymentPurpose").ToString = "M_ZIN00" Then
                        ctxtDocDescription.Text = Me.dtDocument.Rows(i)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(i)("FileDescription").ToString.Trim
                        bytes = DirectCast(Me.dtDocument.Rows(i)("FileData"), Byte())
                        stream = New MemoryStream(bytes)
                        img = PctImage.Image
                        PctImage.Image = Image.FromStream(stream)
                        If img IsNot Nothing Then img.Dispose()
                        XtraTabControlDoc.SelectedTabPage = XtraTabPagedoc
                    End If
                Next
                For i = 0 To Me.dtMaster.Rows.Count - 1
                    If Me.dtMaster.Rows(i)("PaymentPurpose").ToString = "M_ZIN00" Then
                        ctxtpdfdesc.Text = Me.dtMaster.Rows(i)("DocName").ToString.Trim + " - " + Me.dtMaster.Rows(i)("FileDescription").ToString.Trim
                        ' A row without file data still updates ctxtpdfdesc but leaves the viewer
                        ' and the selected page as they were.
                        If Not IsDBNull(Me.dtMaster.Rows(i)("FileData")) Then
                            bytes = DirectCast(Me.dtMaster.Rows(i)("FileData"), Byte())
                            stream = New MemoryStream(bytes)
                            PdfViewer1.LoadDocument(stream)
                            XtraTabControlDoc.SelectedTabPage = XtraTabPagepdf
                        End If
                    End If
                Next
            ElseIf XtraTabControl2.SelectedTabPage.Name = "TPDeclAgunan" Then
                ' This page uses the PFOT01 code, the same rows as the TPPasFoto page of the first
                ' control.
                For i = 0 To Me.dtDocument.Rows.Count - 1
                    If Me.dtDocument.Rows(i)("PaymentPurpose").ToString = "PFOT01" Then
                        ctxtDocDescription.Text = Me.dtDocument.Rows(i)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(i)("FileDescription").ToString.Trim
                        bytes = DirectCast(Me.dtDocument.Rows(i)("FileData"), Byte())
                        stream = New MemoryStream(bytes)
                        img = PctImage.Image
                        PctImage.Image = Image.FromStream(stream)
                        If img IsNot Nothing Then img.Dispose()
                        XtraTabControlDoc.SelectedTabPage = XtraTabPagedoc
                    End If
                Next
                For i = 0 To Me.dtMaster.Rows.Count - 1
                    If Me.dtMaster.Rows(i)("PaymentPurpose").ToString = "PFOT01" Then
                        ctxtpdfdesc.Text = Me.dtMaster.Rows(i)("DocName").ToString.Trim + " - " + Me.dtMaster.Rows(i)("FileDescription").ToString.Trim
                        If Not IsDBNull(Me.dtMaster.Rows(i)("FileData")) Then
                            bytes = DirectCast(Me.dtMaster.Rows(i)("FileData"), Byte())
                            stream = New MemoryStream(bytes)
                            PdfViewer1.LoadDocument(stream)
                            XtraTabControlDoc.SelectedTabPage = XtraTabPagepdf
                        End If
                    End If
                Next
            ElseIf XtraTabControl2.SelectedTabPage.Name = "TPDeklarasiPribadi" Then
                For i = 0 To Me.dtDocument.Rows.Count - 1
                    If Me.dtDocument.Rows(i)("PaymentPurpose").ToString = "DECPBD" Then
                        ctxtDocDescription.Text = Me.dtDocument.Rows(i)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(i)("FileDescription").ToString.Trim
                        bytes = DirectCast(Me.dtDocument.Rows(i)("FileData"), Byte())
                        stream = New MemoryStream(bytes)
                        img = PctImage.Image
                        PctImage.Image = Image.FromStream(stream)
                        If img IsNot Nothing Then img.Dispose()
                        XtraTabControlDoc.SelectedTabPage = XtraTabPagedoc
                    End If
                Next
                For i = 0 To Me.dtMaster.Rows.Count - 1
                    If Me.dtMaster.Rows(i)("PaymentPurpose").ToString = "DECPBD" Then
                        ctxtpdfdesc.Text = Me.dtMaster.Rows(i)("DocName").ToString.Trim + " - " + Me.dtMaster.Rows(i)("FileDescription").ToString.Trim
                        If Not IsDBNull(Me.dtMaster.Rows(i)("FileData")) Then
                            bytes = DirectCast(Me.dtMaster.Rows(i)("FileData"), Byte())
                            stream = New MemoryStream(bytes)
                            PdfViewer1.LoadDocument(stream)
                            XtraTabControlDoc.SelectedTabPage = XtraTabPagepdf
                        End If
                    End If
                Next
            ElseIf XtraTabControl2.SelectedTabPage.Name = "TPPengikatan" Then
                ' This page accepts two codes in both tables. Rows are visited in table order, so
                ' the later row is what stays shown. For example, a P_SPEN00 row at index 0 and an
                ' SROPCT row at index 2 leave the SROPCT file displayed.
                For i = 0 To Me.dtDocument.Rows.Count - 1
                    If Me.dtDocument.Rows(i)("PaymentPurpose").ToString = "P_SPEN00" Then
                        ctxtDocDescription.Text = Me.dtDocument.Rows(i)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(i)("FileDescription").ToString.Trim
                        bytes = DirectCast(Me.dtDocument.Rows(i)("FileData"), Byte())
                        stream = New MemoryStream(bytes)
                        img = PctImage.Image
                        PctImage.Image = Image.FromStream(stream)
                        If img IsNot Nothing Then img.Dispose()
                        XtraTabControlDoc.SelectedTabPage = XtraTabPagedoc
                    ElseIf Me.dtDocument.Rows(i)("PaymentPurpose").ToString = "SROPCT" Then
                        ctxtDocDescription.Text = Me.dtDocument.Rows(i)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(i)("FileDescription").ToString.Trim
                        bytes = DirectCast(Me.dtDocument.Rows(i)("FileData"), Byte())
                        stream = New MemoryStream(bytes)
                        img = PctImage.Image
                        PctImage.Image = Image.FromStream(stream)
                        If img IsNot Nothing Then img.Dispose()
                        XtraTabControlDoc.SelectedTabPage = XtraTabPagedoc
                    End If
                Next

                For i = 0 To Me.dtMaster.Rows.Count - 1
                    If Me.dtMaster.Rows(i)("PaymentPurpose").ToString = "P_SPEN00" Then
                        ctxtpdfdesc.Text = Me.dtMaster.Rows(i)("DocName").ToString.Trim + " - " + Me.dtMaster.Rows(i)("FileDescription").ToString.Trim
                        If Not IsDBNull(Me.dtMaster.Rows(i)("FileData")) Then
                            bytes = DirectCast(Me.dtMaster.Rows(i)("FileData"), Byte())
                            stream = New MemoryStream(bytes)
                            PdfViewer1.LoadDocument(stream)
                            XtraTabControlDoc.SelectedTabPage = XtraTabPagepdf
                        End If
                    ElseIf Me.dtMaster.Rows(i)("PaymentPurpose").ToString = "SROPCT" Then
                        ctxtpdfdesc.Text = Me.dtMaster.Rows(i)("DocName").ToString.Trim + " - " + Me.dtMaster.Rows(i)("FileDescription").ToString.Trim
                        If Not IsDBNull(Me.dtMaster.Rows(i)("FileData")) Then
                            bytes = DirectCast(Me.dtMaster.Rows(i)("FileData"), Byte())
                            stream = New MemoryStream(bytes)
                            PdfViewer1.LoadDocument(stream)
                            XtraTabControlDoc.SelectedTabPage = XtraTabPagepdf
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try


    End Sub


#Region " Pages Events"
    ''' <summary>
    ''' Lets the user pick a path and writes GKTPFile there. The path is stored in the form caption
    ''' and read back from it, so the caption shows the path afterward.
    ''' </summary>
    Private Sub cmdDocSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDocSave.Click
        Using saveFile As New SaveFileDialog
            saveFile.Title = "Save File"
            saveFile.Filter = "All Files (*.*)|*.*"
            If saveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Text = saveFile.FileName
                ' Finally restores the cursor whether the write succeeds or fails, and a failed
                ' write is reported in a message box instead of being thrown.
                Me.Cursor = Cursors.WaitCursor

                Try
                    Dim path As String = Me.Text
                    File.WriteAllBytes(path, GKTPFile)
                Catch ex As Exception
                    Dim result As DialogResult = MessageBox.Show(ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                End Try

            End If
        End Using
    End Sub

#End Region

    Private Sub frmEKYCVerification_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' On the picture page, XtraTabControlDoc_SelectedPageChanged runs only on the first click,
    ''' because the flag is set after it. On the PDF page, lisPdfVie runs whenever
    ''' isPdfViewerNextLoaded is False.
    ''' </summary>
    Private Sub XtraTabControlDoc_Click(sender As Object, e As EventArgs) Handles XtraTabControlDoc.Click
        If XtraTabControlDoc.SelectedTabPage.Name = "XtraTabPagedoc" Then
            If Not isPdfViewerLoaded Then
                XtraTabControlDoc_SelectedPageChanged()
                isPdfViewerLoaded = True
            End If
        ElseIf XtraTabControlDoc.SelectedTabPage.Name = "XtraTabPagepdf" Then
            If Not isPdfViewerNextLoaded Then
                lisPdfVie()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cycles through dtDocument rows and does nothing when there is one row or none. The first
    ''' click moves forward from xPosition; later clicks move back and wrap from 0 to the last row.
    ''' With 3 rows starting at 0, clicks show row 1, then 0, then 2, then 1.
    ''' </summary>
    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        Dim stream As MemoryStream
        Dim bytes As Byte()
        Dim img As Image

        If Me.dtDocument.Rows.Count > 1 Then
            If isNext = False Then
                xPosition += 1
            Else
                If xPosition = 0 Then
                    xPosition = Me.dtDocument.Rows.Count - 1
                Else
                    xPosition = xPosition - 1
                End If

            End If

            ' Skips display when the first-click increment reaches Rows.Count. For example,
            ' xPosition 2 in a 3-row table becomes 3, and isNext then stays False.
            If xPosition < dtDocument.Rows.Count Then
                isNext = True
                stream = New MemoryStream
                ctxtDocDescription.Text = Me.dtDocument.Rows(xPosition)("DocName").ToString.Trim + " - " + Me.dtDocument.Rows(xPosition)("FileDescription").ToString.Trim
                bytes = DirectCast(Me.dtDocument.Rows(xPosition)("FileData"), Byte())
                stream = New MemoryStream(bytes)
                img = PctImage.Image
                ' Uses the same replace-then-dispose order as the tab handlers. This handler has
                ' no Try, so a DBNull or undecodable FileData raises an exception out of the
                ' click.
                PctImage.Image = Image.FromStream(stream)
                If img IsNot Nothing Then img.Dispose()
            End If
        End If
    End Sub

End Class
