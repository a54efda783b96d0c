' Steps backward through a table of attached files, loading each row's PDF bytes into the viewer
' and its trimmed description into a text box. The file table, current row index and last loaded
' bytes are kept in fields of the form. The save and tab click handlers have empty bodies.
Imports CCMService.Entity
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.ServiceModel
Imports CCMService.Common

Partial Public Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    Private bytesarray As Byte()
    Private dtFiles As DataTable
    Private mindex As Integer
    Private SaveCheck As Boolean

    Private Sub cmdpreviouspdf_Click(sender As Object, e As EventArgs) Handles cmdpreviouspdf.Click
        ' An empty table leaves the index, viewer and description unchanged.
        If dtFiles.Rows.Count > 0 Then
            ' Going back from the first row wraps to the last, so with 3 rows index 0 becomes 2.
            If mindex = 0 Then
                mindex = dtFiles.Rows.Count - 1
            Else
                mindex = mindex - 1
            End If

            If mindex < dtFiles.Rows.Count Then
                SaveCheck = True
                Dim ms As New MemoryStream
                ' A null file cell clears the viewer, while the description
                ' below still switches to this row.
                If Not IsDBNull(dtFiles.Rows(mindex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1902340))) Then
                    ' The bytes stay in a field as well as being wrapped in a stream for the
                    ' viewer.
                    bytesarray = dtFiles.Rows(mindex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1902340))
                    ms = New MemoryStream(bytesarray)
                    PdfViewer1.LoadDocument(ms)
                Else
                    PdfViewer1.CloseDocument()
                End If

                ctxtpdfdesc.Text = dtFiles.Rows(mindex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2752028)).ToString.Trim
            End If

            ' SaveCheck is set but never cleared in this handler, so this step forward runs only
            ' while it has not yet been set True.
            If Not SaveCheck Then
                mindex = mindex + 1
            End If
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
    End Sub

    Private Sub XtraTabControl1_Click(sender As Object, e As EventArgs) Handles XtraTabControl1.Click

    End Sub
End Class
