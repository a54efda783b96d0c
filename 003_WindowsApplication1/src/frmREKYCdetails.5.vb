' Loads a client's stored documents from one data call and shows them on the form: a PDF in
' PdfViewer1, a photo in PctImage and a video in AxWindowsMediaPlayer1. Both methods build the
' same request with getprofiledata, fetch a DataTable through Common.gettabledata, then split its
' rows by UTILITY_CHOICE_CODE: 13 for documents, 8 for photos and 11 for video. geticon differs
' from getimage only in the document branch, where a row whose UPLOAD_FILE_NAME is not
' gcpdffilename is written to a temp file and passed with its PWORD_PDF value to PswprotectedPDF.
' The fields keep the rows and bytes last loaded between calls, and Option Compare Text makes the
' file-name match case-insensitive.
Option Compare Text

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer
Imports System.IO
Imports LdSchil
Imports DevExpress.Pdf
Imports iTextSharp.text.pdf
Imports TORVEDOR
Imports WMPLib

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passed to getprofiledata as the choice code for the profile request.
    ''' </summary>
    Dim mnchoicecode As Integer
    ''' <summary>
    ''' Passed to getprofiledata, and its trimmed value starts the temp video file name.
    ''' </summary>
    Dim mspriority As String
    ''' <summary>
    ''' Bytes of the PDF most recently loaded into PdfViewer1.
    ''' </summary>
    Dim marrphoto As Byte()
    ''' <summary>
    ''' Rows with UTILITY_CHOICE_CODE 8; it is only reassigned when the new result has such rows, so
    ''' a later call without any still draws the earlier photo.
    ''' </summary>
    Dim mdsphotos As DataTable
    ''' <summary>
    ''' Rows with UTILITY_CHOICE_CODE 13 from the most recent call.
    ''' </summary>
    Dim mdsclientdoc As DataTable

#Region "Photo"

    ''' <summary>
    ''' Fills the PDF, photo and video controls, sending PDFs other than gcpdffilename through a
    ''' temp file to PswprotectedPDF.
    ''' </summary>
    Private Sub geticon()
        Try
            Dim msrequest As String = String.Empty
            Dim mdt As New DataTable
            Dim mscallerror As String = String.Empty
            Dim mstream As New IO.MemoryStream()
            msrequest = ""
            mdt = Nothing
            msrequest = m_clsRekycdetails.getprofiledata(3, mncommonclientnumber, mspriority, mnchoicecode, pnuserid)
            mdt = Common.gettabledata(msrequest, pscnnstring, pscnnuser, pscnnpass(0), mscallerror, pnuserid)
            ' Work goes on only when the first two characters of mscallerror equal
            ' Constants.errorinservice; otherwise the rest of the text is shown and nothing is
            ' loaded. A string shorter than two characters makes Substring throw, which the Catch
            ' handles.
            If mscallerror.Substring(0, 2) <> Constants.errorinservice Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mscallerror.Substring(2), Me.Text)
                Exit Sub
            End If
            Dim filterphoto() As DataRow
            filterphoto = mdt.Select("UTILITY_CHOICE_CODE=13")
            If filterphoto.Count > 0 Then
                mdsclientdoc = mdt.Select("UTILITY_CHOICE_CODE=13").CopyToDataTable
                For i As Integer = 0 To mdsclientdoc.Rows.Count - 1

                    ' With Option Strict off, the trimmed text is compared to 99 as a number, so "
                    ' 99" matches, and non-numeric text throws and ends the method in the Catch.
                    If mdsclientdoc.Rows(i)("DOCUMENT_CHOICE_CODE").ToString().Trim() = 99 Then
                        ' Under Option Compare Text this match ignores case, so "Form.PDF" equals
                        ' "form.pdf".
                        If mdsclientdoc.Rows(i)("UPLOAD_FILE_NAME").ToString.Trim = gcpdffilename Then
                            If Not IsDBNull(mdsclientdoc.Rows(i)("DOC_CONTENT")) Then
                                marrphoto = CType(mdsclientdoc.Rows(i)("DOC_CONTENT"), Byte())
                                mstream = New IO.MemoryStream(marrphoto)
                                ' Each matching row replaces the viewer's document, so when
                                ' several rows match, the last one stays shown.
                                PdfViewer1.LoadDocument(mstream)
                            End If
                            ctxtpdfdesc.Text = mdsclientdoc.Rows(i)("DOCUMENT_DESCRIPTION").ToString.Trim
                        Else
                            If Not IO.Directory.Exists(Application.StartupPath & "\Temp") Then
                                Dim strdir As IO.DirectoryInfo = IO.Directory.CreateDirectory(Application.StartupPath & "\Temp")
                                IO.Directory.Delete(Application.StartupPath & "\Temp")
                            End If
                            ' CreateDirectory makes any missing parent as well and does nothing if
                            ' the folder exists, so Temp\Temp is always present before the file is
                            ' written.
                            IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\Temp")

                            Dim strfile As String = String.Empty
                            ' For description "Agreement" and a tick count of 1234, the file
                            ' becomes StartupPath\Temp\Temp\Agreement.1234; the tick count keeps
                            ' repeated loads from reusing a name.
                            strfile = "\Temp\" & mdsclientdoc.Rows(i)("DOCUMENT_DESCRIPTION").ToString.Trim & "." & Now.Ticks
                            ' OpenOrCreate makes the file even when DOC_CONTENT is null or empty,
                            ' leaving it zero bytes long.
                            Using structure1 As New FileStream(Application.StartupPath & "\Temp" & strfile, FileMode.OpenOrCreate, FileAccess.Write)

                            If Not IsDBNull(mdsclientdoc.Rows(i)("DOC_CONTENT")) Then
                                Dim ArrImage As Byte() = CType(mdsclientdoc.Rows(i)("DOC_CONTENT"), Byte())

                                If ArrImage.Length > 0 Then

                                    structure1.Write(ArrImage, 0, ArrImage.Length)
                                    ' Closing here flushes the bytes to disk before the path is
                                    ' handed to PswprotectedPDF.
                                    structure1.Close()

                                End If
                            End If
                            End Using

                            Dim strPdfPath As String = ""
                            Dim strPdfReadPath As String = ""
                            strPdfPath = Application.StartupPath & "\Temp" + strfile
                            strPdfReadPath = Application.StartupPath & "\temp" & mdsclientdoc.Rows(i)("DOCUMENT_DESCRIPTION").ToString.Trim & "." & Now.Ticks
                            Dim strpath As String = strPdfPath
                            Dim strfileName As String = mdsclientdoc.Rows(i)("PWORD_PDF").ToString.Trim
                            Dim errormessage As String = ""
                            ' Receives the written file's path, the row's PWORD_PDF value and an
                            ' error string.
                            Dim strVal As String = PswprotectedPDF(strpath, strfileName, errormessage)

                        End If


                    End If


                Next

            End If
            If mdt.Rows.Count > 0 Then
                Dim filterphotos() As DataRow
                filterphotos = mdt.Select("UTILITY_CHOICE_CODE=8")
                If filterphotos.Count > 0 Then
                    mdsphotos = mdt.Select("UTILITY_CHOICE_CODE=8").CopyToDataTable
                End If
                ' The IsNot Nothing test covers the first call, when mdsphotos is still unassigned
                ' and no code-8 rows came back.
                If mdsphotos IsNot Nothing AndAlso mdsphotos.Rows.Count > 0 Then

                    If Not IsDBNull(mdsphotos.Rows(0)("DOC_CONTENT")) Then
                        Dim arrimge As Byte() = CType(mdsphotos.Rows(0)("DOC_CONTENT"), Byte())
                        mstream = New System.IO.MemoryStream(arrimge)
                        ' Only the first photo row is used; the memory stream is left open because
                        ' Image.FromStream needs its stream for as long as the image is used.
                        PctImage.Image = System.Drawing.Image.FromStream(mstream)
                    Else
                        PctImage.Image = Nothing
                    End If
                End If
            Else
                ' Only an empty result clears PictureEditProfile; PctImage keeps whatever it
                ' showed.
                PictureEditProfile.Image = Nothing
            End If

            Dim filterrowvideo() As DataRow
            filterrowvideo = mdt.Select("UTILITY_CHOICE_CODE=11")
            If filterrowvideo.Count > 0 Then

                Dim dtvideo As DataTable = mdt.Select("UTILITY_CHOICE_CODE=11").CopyToDataTable

                If Not Directory.Exists(Application.StartupPath & "\temp\temp") Then
                    Directory.CreateDirectory(Application.StartupPath & "\temp\temp")
                End If

                Dim strvideo As String = String.Empty
                ' With mspriority " P1 " and ticks 1234 the video goes to
                ' StartupPath\temp\temp\P11234, with no separator; Windows paths ignore case, so
                ' this is the same folder as Temp\Temp.
                strvideo = "\temp\" & mspriority.Trim() & Now.Ticks
                Using structure3 As New FileStream(Application.StartupPath & "\temp" & strvideo, FileMode.OpenOrCreate, FileAccess.Write)

                If Not IsDBNull(dtvideo.Rows(0)("DOC_CONTENT")) Then

                    Dim ArrImage As Byte() = CType(dtvideo.Rows(0)("DOC_CONTENT"), Byte())
                    If ArrImage.Length > 0 Then
                        structure3.Write(ArrImage, 0, ArrImage.Length)
                        ' The stream is closed before the player gets the URL, so the file is
                        ' complete and not held open.
                        structure3.Close()
                        AxWindowsMediaPlayer1.URL = Application.StartupPath & "\temp" & strvideo

                    End If
                Else
                    ' A null video clears the player; a non-null but empty one leaves its URL
                    ' unchanged.
                    AxWindowsMediaPlayer1.URL = Nothing
                End If
                End Using
            End If


        Catch ex As Exception

            ' Every exception, including bad casts and file errors, is routed to errormessage with
            ' this form.
            errormessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same data call and photo and video handling as geticon, but every document row with code 99
    ''' goes straight into PdfViewer1 with no file-name check, temp file or password step.
    ''' </summary>
    Private Sub getimage()
        Try
            Dim msrequest As String = String.Empty
            Dim mdt As New DataTable
            Dim mscallerror As String = String.Empty
            Dim mstream As New IO.MemoryStream()
            msrequest = ""
            mdt = Nothing
            msrequest = m_clsRekycdetails.getprofiledata(3, mncommonclientnumber, mspriority, mnchoicecode, pnuserid)
            mdt = Common.gettabledata(msrequest, pscnnstring, pscnnuser, pscnnpass(0), mscallerror, pnuserid)
            If mscallerror.Substring(0, 2) <> Constants.errorinservice Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mscallerror.Substring(2), Me.Text)
                Exit Sub
            End If
            Dim filterphoto() As DataRow
            filterphoto = mdt.Select("UTILITY_CHOICE_CODE=13")
            If filterphoto.Count > 0 Then
                mdsclientdoc = mdt.Select("UTILITY_CHOICE_CODE=13").CopyToDataTable
                For i As Integer = 0 To mdsclientdoc.Rows.Count - 1

                    ' Same numeric comparison as in geticon; non-numeric text throws into the
                    ' Catch.
                    If mdsclientdoc.Rows(i)("DOCUMENT_CHOICE_CODE").ToString().Trim() = 99 Then
                        If Not IsDBNull(mdsclientdoc.Rows(i)("DOC_CONTENT")) Then
                            marrphoto = CType(mdsclientdoc.Rows(i)("DOC_CONTENT"), Byte())
                            mstream = New IO.MemoryStream(marrphoto)
                            ' As in geticon, the last matching row is the one left in the viewer.
                            PdfViewer1.LoadDocument(mstream)
                        End If
                        ctxtpdfdesc.Text = mdsclientdoc.Rows(i)("DOCUMENT_DESCRIPTION").ToString.Trim
                    End If

                Next

            End If
            If mdt.Rows.Count > 0 Then
                Dim filterphotos() As DataRow
                filterphotos = mdt.Select("UTILITY_CHOICE_CODE=8")
                If filterphotos.Count > 0 Then
                    mdsphotos = mdt.Select("UTILITY_CHOICE_CODE=8").CopyToDataTable
                End If
                If mdsphotos IsNot Nothing AndAlso mdsphotos.Rows.Count > 0 Then

                    If Not IsDBNull(mdsphotos.Rows(0)("DOC_CONTENT")) Then
                        Dim arrimge As Byte() = CType(mdsphotos.Rows(0)("DOC_CONTENT"), Byte())
                        mstream = New System.IO.MemoryStream(arrimge)
                        PctImage.Image = System.Drawing.Image.FromStream(mstream)
                    Else
                        PctImage.Image = Nothing
                    End If
                End If
            Else
                PictureEditProfile.Image = Nothing
            End If


            Dim filterrowvideo() As DataRow
            filterrowvideo = mdt.Select("UTILITY_CHOICE_CODE=11")
            ' Only the first code-11 row is played; further rows are ignored.
            If filterrowvideo.Count > 0 Then

                Dim dtvideo As DataTable = mdt.Select("UTILITY_CHOICE_CODE=11").CopyToDataTable
                If Not Directory.Exists(Application.StartupPath & "\temp\temp") Then
                    Dim strdir As IO.DirectoryInfo = Directory.CreateDirectory(Application.StartupPath & "\temp\temp")
                End If

                Dim strvideo As String = String.Empty
                ' Same naming as in geticon: trimmed mspriority followed directly by the tick
                ' count.
                strvideo = "\temp\" & mspriority.Trim() & Now.Ticks
                Using structure3 As New FileStream(Application.StartupPath & "\temp" & strvideo, FileMode.OpenOrCreate, FileAccess.Write)
                If Not IsDBNull(dtvideo.Rows(0)("DOC_CONTENT")) Then

                    Dim ArrImage As Byte() = CType(dtvideo.Rows(0)("DOC_CONTENT"), Byte())
                    If ArrImage.Length > 0 Then
                        structure3.Write(ArrImage, 0, ArrImage.Length)
                        structure3.Close()
                        AxWindowsMediaPlayer1.URL = Application.StartupPath & "\temp" & strvideo
                    End If
                Else
                    AxWindowsMediaPlayer1.URL = Nothing
                End If
                End Using
            End If
        Catch ex As Exception

            ' Any failure in loading or writing ends the method here, so controls set before the
            ' failure keep their new content.
            errormessage(ex, Me)
        End Try
    End Sub

#End Region
End Class
