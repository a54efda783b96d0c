' Shows a customer's stored PDF documents one at a time and records a rejection with a reason.
' Option Compare Text makes every string comparison here case-insensitive, so "other" or "n" also
' match the literal checks below. The rejection lookup is filled once from the reason view when
' its handle is created. Its selected description decides whether the free-text remark is editable
' and what cmdSave passes to rejectcall. cmdnext steps a cursor through dtpdf and puts the shown
' document's bytes into imageData, which cmdpdfsave later writes to disk.
Option Compare Text

Imports Renci.SshNet
Imports System.Math
Imports System.Security.Cryptography
Imports CCMService
Imports CCMService.CmnClient
Imports System.IO
Imports CCMService.Common
Imports System.ServiceModel
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Tutorials
Imports DevExpress.CodeParser
Imports DevExpress.Utils


Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Bytes of the PDF last shown by cmdnext; cmdpdfsave writes exactly these bytes to
    ''' disk.
    ''' </summary>
    Dim imageData As Byte()
    ''' <summary>
    ''' Document rows that cmdnext pages through; each row is read for file_password, file_data,
    ''' image_data and document_name.
    ''' </summary>
    Dim dtpdf As DataTable
    ''' <summary>
    ''' Index of the row the next cmdnext click shows; it wraps back to 0 after the last row.
    ''' </summary>
    Dim pdfp As Integer
    ''' <summary>
    ''' Set by cmdnext when it starts loading a row; nothing shown here clears it.
    ''' </summary>
    Dim busy As Boolean

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            WaitForm.Instance.IsSplashFormVisible = True
            Dim reason, Strremark As String
            reason = ""
            Strremark = ""
            ' For "Other" the typed remark, untrimmed, becomes the reason; otherwise the chosen
            ' description does.
            If lerejectreason.EditValue.ToString.Trim = "Other" Then
                reason = ctxtRejectiinRemark.Text
            Else
                reason = lerejectreason.EditValue.ToString.Trim()
            End If
            ' The remark falls back to the chosen description when blank, so picking "Duplicate"
            ' with an empty remark sends ("Duplicate", "Duplicate").
            If ctxtRejectiinRemark.Text.Trim() <> "" Then
                Strremark = ctxtRejectiinRemark.Text.Trim()
            Else
                Strremark = lerejectreason.EditValue.ToString.Trim()
            End If
            rejectcall(reason, Strremark)
            ' These run only after rejectcall returns; an exception skips them and goes to
            ' HandleException.
            tbpagerejectiondt.PageVisible = False
            CmdTRejecct.Enabled = True
            WaitForm.Instance.IsSplashFormVisible = False
        Catch ex As Exception

            HandleException(ex, Me)
        End Try

    End Sub

    Private Sub lerejectreason_EditValueChanged(sender As Object, e As EventArgs) Handles lerejectreason.EditValueChanged
        ' Only "Other" unlocks the remark; any other choice disables it but leaves ReadOnly as it
        ' was.
        If lerejectreason.EditValue.ToString.Trim = "Other" Then
            ctxtRejectiinRemark.Enabled = True
            ctxtRejectiinRemark.ReadOnly = False
        Else
            ctxtRejectiinRemark.Enabled = False
        End If
    End Sub

    Private Sub lerejectreason_HandleCreated(sender As Object, e As EventArgs) Handles lerejectreason.HandleCreated
        Dim strquery As String = ""
        Dim rejrea As String = ""

        Try
            ' The DataSource check makes the setup run once, so a recreated handle does not add
            ' the lookup columns a second time.
            If lerejectreason.Properties.DataSource Is Nothing Then
                strquery = "Select r.Reject_Desc, r.Reject_Desc_Id from Zensatro.V_Reject_Reason r  "

                ' When ClientToken is 1 the query gets a filter built from a random Rnd value, and
                ' it is passed with the plain query text to CommonCryptoEngine.EncryptSql before
                ' being sent.
                If ClientToken = 1 Then
                    SqlNonce = Rnd()
                    strquery = strquery & " where r.Reject_Desc !='" & SqlNonce
                    Logger.WriteLog(LogCategory.EXCEPTION, "Reperatedreason-" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "Select r.Reject_Desc, r.Reject_Desc_Id from Zensatro.V_Reject_Reason r  ")
                End If

                lerejectreason.Properties.DataSource = DataOperations.GetDataTable(strquery, FxKey, Initvector, WsUrl(0), rejrea, ClientToken).DefaultView
                lerejectreason.Properties.ShowPopupShadow = False
                lerejectreason.Properties.SearchMode = SearchMode.AutoComplete
                lerejectreason.Properties.ShowDropDown = ShowDropDown.Never
                lerejectreason.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                ' The Id column is added but hidden below, so the dropdown lists only the
                ' description.
                Dim Rdesc As Integer = lerejectreason.Properties.Columns.Add(New LookUpColumnInfo("Reject_Desc_Id", 20, "Id"))

                Dim RReasonq As Integer = lerejectreason.Properties.Columns.Add(New LookUpColumnInfo("Reject_Desc", 60, "Rejection Desc"))
                lerejectreason.Properties.DisplayMember = "Reject_Desc"

                ' Using the description rather than Reject_Desc_Id as the value is what lets the
                ' handlers compare EditValue with the literal "Other".
                lerejectreason.Properties.ValueMember = "Reject_Desc"
                lerejectreason.Properties.Columns("Reject_Desc_Id").Visible = False
                lerejectreason.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            End If

        Catch ex As Exception

            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub cmdpdfsave_Click(sender As Object, e As EventArgs) Handles cmdpdfsave.Click
        Using saveFileDialog As New SaveFileDialog()

            saveFileDialog.Title = "Select File to Save"
            saveFileDialog.Filter = "pdf Files|*.pdf*"
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' The chosen path is stored in the form caption and read back as filePath, so the
                ' title bar then shows the saved file name.
                Me.Text = saveFileDialog.FileName
                Me.Cursor = Cursors.WaitCursor
                Try

                    Dim filePath As String = Me.Text
                    ' Writes whatever bytes cmdnext last put in imageData; if nothing has been
                    ' loaded yet, WriteAllBytes throws and the message box shows the error.
                    IO.File.WriteAllBytes(filePath, imageData)

                Catch ex As Exception
                    Dim dr As DialogResult = MessageBox.Show(ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If

        End Using

    End Sub

    Private Sub cmdnext_Click(sender As Object, e As EventArgs) Handles cmdnext.Click

        Dim ms As IO.MemoryStream
        ' Paging happens only with two or more rows; with one row or none the click does nothing.
        If dtpdf.Rows.Count > 1 Then
            If pdfp < dtpdf.Rows.Count Then
                busy = True
                ms = New IO.MemoryStream

                ' A file_password of "N" means the row's file_data is loaded straight from memory;
                ' any other value is passed to PswprotectedPDF along with the PDF taken from
                ' image_data.
                If dtpdf.Rows(pdfp)("file_password").ToString.Trim() = "N" Then

                    If Not IsDBNull(dtpdf.Rows(pdfp)("file_data")) Then
                        imageData = dtpdf.Rows(pdfp)("file_data")
                        ms = New IO.MemoryStream(imageData)
                        PdfViewer1.LoadDocument(ms)
                    End If
                    ctxtpdfdesc.Text = dtpdf.Rows(pdfp)("document_name").ToString.Trim()
                Else
                    If Not System.IO.Directory.Exists(Windows.Forms.Application.StartupPath & "\temp\") Then
                        Dim di As DirectoryInfo = System.IO.Directory.CreateDirectory(Windows.Forms.Application.StartupPath & "\temp\")
                    End If

                    Dim fileNa As String = String.Empty
                    ' The ticks suffix gives each click a new file name; for example,
                    ' document_name "PAN/Card" becomes profilepic-PAN_Card-<ticks>, written under
                    ' temp with a pp- prefix.
                    fileNa = "profilepic-" & ToFileNamePart(dtpdf.Rows(pdfp)("document_name").ToString.Trim()) & "-" & DateAndTime.Now.Ticks
                    Using fs As IO.FileStream = New IO.FileStream(System.Windows.Forms.Application.StartupPath & "/temp/pp-" & fileNa, FileMode.OpenOrCreate, FileAccess.Write)
                    Dim VarMyData() As Byte


                    If Not IsDBNull(dtpdf.Rows(pdfp)("image_data")) Then
                        VarMyData = dtpdf.Rows(pdfp)("image_data")
                        ' A null or empty image_data leaves a zero-length temp file, which is
                        ' still passed on and loaded.
                        If VarMyData.Length > 0 Then

                            fs.Write(VarMyData, 0, VarMyData.Length)
                            fs.Close()
                        End If
                    End If
                    End Using
                    Dim pv As String = ""
                    Dim pob As String = ""

                    pv = Application.StartupPath & "/temp/pp-" & fileNa
                    pob = Application.StartupPath & "/temp/cp-" & ToFileNamePart(dtpdf.Rows(pdfp)("document_name").ToString.Trim()) & "-" & DateAndTime.Now.Ticks

                    Dim filetocomp As String = pv
                    Dim tocomp As String = dtpdf.Rows(pdfp)("file_password").ToString.Trim() ''extract from database
                    Dim dec As String = ""
                    ' PswprotectedPDF gets the temp path and the stored password; the bytes are
                    ' read back from that same path afterwards, so imageData holds the file as it
                    ' is after the call.
                    Dim comp As String = PswprotectedPDF(filetocomp, tocomp, dec)
                    imageData = IO.File.ReadAllBytes(pv)
                    PdfViewer1.LoadDocument(System.Windows.Forms.Application.StartupPath & "/temp/pp-" & fileNa)
                    ctxtpdfdesc.Text = dtpdf.Rows(pdfp)("document_name").ToString.Trim()
                End If

                ' Advance the cursor and wrap at the end, so with 3 rows pdfp goes 0, 1, 2, 0.
                If pdfp = dtpdf.Rows.Count - 1 Then
                    pdfp = 0

                Else
                    pdfp = pdfp + 1

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces each character listed by Path.GetInvalidFileNameChars with an underscore and keeps
    ''' the length, so "a:b?c" becomes "a_b_c".
    ''' </summary>
    Private Shared Function ToFileNamePart(value As String) As String
        Dim chars() As Char = value.ToCharArray()
        Dim invalid() As Char = IO.Path.GetInvalidFileNameChars()
        For i As Integer = 0 To chars.Length - 1
            If Array.IndexOf(invalid, chars(i)) >= 0 Then chars(i) = "_"c
        Next
        Return New String(chars)
    End Function

    ''' <summary>
    ''' Empty handlers; the viewer and the panel keep their default behaviour.
    ''' </summary>
    Private Sub PdfViewer1_Load(sender As Object, e As EventArgs) Handles PdfViewer1.Load

    End Sub

    Private Sub PanelControl1_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl1.Paint

    End Sub
End Class
