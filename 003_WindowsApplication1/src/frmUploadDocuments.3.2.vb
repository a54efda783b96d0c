' Drives a document upload screen: the user finds a client, picks a document type, loads a PDF or
' image from disk into a preview panel, and browses stored modification-document images in a
' client grid. The load handler sets up the screen according to the company code in
' gCompanyinfo(16) and the mode in mcImpexpOption. chkCKYCDocument is the shared switch: it
' decides which table fills the document lookup, which file types and size limits apply when
' loading, and which export type the grid query selects. A successful file load fills mcfilename,
' puts a viewer inside loPcLoadDoc and enables cmdSave. Option Compare Text makes every string
' comparison here case-insensitive, such as the mode checks and the ".PDF" test.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraGrid.Views.Base


Imports System.ServiceModel
Imports CCMService.Common
Imports LdSchil
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraRichEdit
Imports DevExpress.RichEdit
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid

Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmUploadDocuments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            IsExiting = True
            Me.KeyPreview = True
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)

            WaitForm.Instance.SetCaption("Loading...")
            WaitForm.Instance.Visible = False
            ' Makes loPcLoadDoc the popup of pcDocument, so whichever viewer
            ' btnLoadDoc_ButtonClick puts into that panel is what the popup shows.
            pcDocument.Properties.PopupControl = loPcLoadDoc

            ' CreateDirectory also creates any missing parent folders, so only the full DOWNLOAD
            ' path needs checking.
            If Not System.IO.Directory.Exists(gcLocalOutPutFolder & "\DOCUMENT\DOWNLOAD") = True Then
                System.IO.Directory.CreateDirectory(gcLocalOutPutFolder & "\DOCUMENT\DOWNLOAD")
            End If
            If gCompanyinfo(16) = "0028" Then
                grVwClientList.Columns(1).Caption = "FORM CODE"
            End If
            ' CKYC starts checked, so by default the document lookup reads tblCKYCDocument and
            ' file loading uses the size-checked branch that accepts both PDFs and images.
            chkCKYCDocument.CheckState = CheckState.Checked
            If mcImpexpOption = "Account Opening Document" Then
                grVwClientList.Columns("DMODIFYDATE").Visible = False
            Else

            End If

            cboHolderNo.Text = "1st"
            ' The eKYC checkbox is shown only for the listed company codes, but Modification mode
            ' below hides it again whatever the company code is.
            Select Case gCompanyinfo(16)
                Case "0022", "0024", "0030", "0003", "0019", "0011", "0025", "0027"
                    chkEkycDoc.Visible = True
                Case Else
                    chkEkycDoc.Visible = False
            End Select

            ' Modification mode hides the holder and PAN columns and shows the date filter panel.
            ' It also disables direct client-code entry, so the F2 search cannot be used in this
            ' mode.
            If mcImpexpOption = "Modification Document" Then
                LabelControl5.Visible = False
                cmdImageEdit.Visible = False
                grVwClientList.Columns("NHOLDER").Visible = False
                grVwClientList.Columns("CPANNUMBER").Visible = False
                chkEkycDoc.Visible = False
                pnlModifyFilter.Visible = True
                ddpfromdt.DateTime = Format(Today, "dd/MM/yyyy")
                ddptodt.DateTime = Format(Today, "dd/MM/yyyy")
                ctxtClientCode.Enabled = False
                pnlModifyFilter.Visible = True
                ddpfromdt.Focus()
            End If
            ' Both actions start disabled, and cmdSave is enabled only after
            ' btnLoadDoc_ButtonClick accepts a file.
            cmdImageEdit.Enabled = False
            cmdSave.Enabled = False


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F2 opens the client search and fills code and name from the chosen row, while Space is
    ''' swallowed so no space can be typed into the code.
    ''' </summary>
    Private Sub ctxtClientCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientCode.KeyDown
        Dim cmd As frmCommonSearch = Nothing
        Try
            If e.KeyCode = Keys.F2 Then
                Dim csearch As New frmCommonSearch
                cmd = csearch
                Dim mccomm As String
                mccomm = ""
                ' The Oracle (+) outer joins keep clients that have no LD, CDSL or NSDL detail
                ' rows, and those clients show blank values in the extra columns.
                mccomm = mccomm & " SELECT distinct TBLCLMAST.CCLIENTCODE as ""Client Code"", TBLCLMAST.CCLIENTNAME as ""Client Name"","
                mccomm = mccomm & "TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"",tblldcldetails.cterminalid as ""Terminal Code"","
                mccomm = mccomm & "tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"""
                mccomm = mccomm & " FROM TBLCLMAST,TBLLDCLDETAILS , tblcdslcldetails , tblnsdlcldetails  "
                mccomm = mccomm & " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
                mccomm = mccomm & " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
                mccomm = mccomm & " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
                ' The account-type filter uses leActype's EditValue, which is the numeric
                ' NACCOUNTTYPE, and it applies only when the lookup shows text.
                If leActype.Text.Trim() <> "" Then
                    mccomm = mccomm & " and TBLCLMAST.NACCOUNTTYPE = " & leActype.EditValue & " "
                End If
                If gLoginType = LoginType.Branch Then
                    mccomm = mccomm & GeneralModule.Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If
                With csearch
                    pHelpon = ""
                    .pcSearchFormCap = "Find : Client List"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each search field is written as caption§column, and the fields are separated
                    ' by ¥.
                    .SearchFiledsList = "CLIENT CODE§TBLCLMAST.cclientcode¥LD Client Code§tblldcldetails.cowncode¥Terminal Code§tblldcldetails.cterminalid¥CdslClientBoDpid§tblcdslcldetails.cclientboid¥NsdlClientBoDpid§tblnsdlcldetails.cclientboid"
                    .SearchSQL = mccomm
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " ORDER BY TBLCLMAST.CCLIENTNAME,TBLCLMAST.CCLIENTCODE "
                    .ShowDialog()
                    ' An empty result exits here, and the Finally block still disposes the search
                    ' form.
                    If .ResultList.Trim() = "" Then Exit Sub
                    Dim retind() As String
                    ' The return string is split on ¥, and its first two parts are the code and
                    ' the name, matching the order of the first two SELECT columns.
                    retind = Split(csearch.pcSearchRetString, "¥") ' Split words
                    ctxtClientCode.Text = retind(0).ToString.Trim()
                    ctxtClientName.Text = retind(1).ToString.Trim()
                End With
            ElseIf e.KeyCode = Keys.Space Then
                e.SuppressKeyPress = True
                Exit Sub

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
        End Try
    End Sub



    ''' <summary>
    ''' Fills the document lookup for a KRA category, taking rows from tblCKYCDocument when CKYC is
    ''' checked and from tblCmproof otherwise.
    ''' </summary>
    Private Sub FillDocumentProof(mckracategory As String)
        Dim mccomm As String = ""
        Dim errMsg As String = ""
        ' The data source is cleared before the query runs, so if the query fails the lookup is
        ' left empty and does not keep the previous category's list.
        leDocId.Properties.DataSource = Nothing
        Try
            If chkCKYCDocument.CheckState = CheckState.Checked Then
                mccomm = ""
                mccomm = mccomm & " Select tblCKYCDocument.Cdocid as CDOCID, tblCKYCDocument.Cdocdesc as CDOCDESC "
                mccomm = mccomm & " From tblCKYCDocument tblCKYCDocument "
                ' Rows with category 'B' are always included along with the requested one, so "I"
                ' gives in ('B','I'). Single quotes in the category are doubled so the literal
                ' stays intact.
                mccomm = mccomm & " where  tblCKYCDocument.Ckracategory in ('B','" & Replace(mckracategory, "'", "''") & "')"
                ' Sorting with to_number orders the IDs numerically, so 2 comes before 10, which a
                ' text sort would reverse.
                mccomm = mccomm & " Order by to_number(tblCKYCDocument.Cdocid) "
            Else
                mccomm = ""
                mccomm = mccomm & " Select tblCmproof.cProofid as CDOCID, tblCmproof.cProofdesc as CDOCDESC "
                mccomm = mccomm & " From tblCmproof tblCmproof "
                mccomm = mccomm & " where  tblCmproof.ckracategory in ('B','" & Replace(mckracategory, "'", "''") & "')"
                mccomm = mccomm & " Order by to_number(tblCmproof.cProofid) "
            End If


            With leDocId.Properties
                ' Both queries alias their columns to CDOCID and CDOCDESC, so the same column and
                ' member setup works for either table.
                .DataSource = LD_DataTable(mccomm, gcUserId, gcUserPass, gcDataString(0), errMsg).DefaultView


                .ShowPopupShadow = False
                ' Columns are added only on the first call, which stops repeated category changes
                ' from duplicating them.
                If leDocId.Properties.Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo("CDOCID", 10, "ID"))
                    .Columns.Add(New LookUpColumnInfo("CDOCDESC", 30, "Description"))
                End If
                .DisplayMember = "CDOCDESC"
                .ValueMember = "CDOCID"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the chosen file into the preview panel. Removing both viewers first means the panel
    ''' only ever holds the viewer for the newest file.
    ''' </summary>
    Private Sub btnLoadDoc_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnLoadDoc.ButtonClick
        loPcLoadDoc.Controls.Remove(loPdfViewerLoadDoc)
        loPcLoadDoc.Controls.Remove(lopicedit)

        mbpicedited = False
        If chkCKYCDocument.CheckState = CheckState.Checked Then
            OpenFileDialog1.FileName = "  "
            OpenFileDialog1.Filter = "(*.PDF;*.JPG;*.JPEG;*.TIF;*.TIFF)|*.PDF;*.JPG;*.JPEG;*.TIF;*.TIFF"
            If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                btnLoadDoc.Text = OpenFileDialog1.FileName
                If (UCase(leDocId.Text.Trim) = "PHOTOGRAPH") Then
                    ' File sizes are checked in bytes: a photograph must be 20000–50000 and any
                    ' other document at most 350000, so a 360000-byte PDF is rejected.
                    If FileLen(OpenFileDialog1.FileName) < 20000 Or FileLen(OpenFileDialog1.FileName) > 50000 Then
                        XtraMessageBox.Show("Photograph Size should be between 20kb to 50kb", Me.Text)
                        ' On rejection the path is already shown on the button, but mcfilename,
                        ' the preview and cmdSave are left as they were.
                        Exit Sub
                    End If
                Else
                    If FileLen(OpenFileDialog1.FileName) > 350000 Then
                        XtraMessageBox.Show("Document Size should be maximum 350kb", Me.Text)
                        Exit Sub
                    End If
                End If

                mcfilename = OpenFileDialog1.SafeFileName()
                ' The PDF viewer is used when ".PDF" appears after the first character of the
                ' path, and every other accepted file goes to the picture editor.
                If UCase(OpenFileDialog1.FileName).IndexOf(".PDF") > 0 Then
                    loPdfViewerLoadDoc.Dock = DockStyle.Fill
                    loPcLoadDoc.Controls.Add(loPdfViewerLoadDoc)
                    loPdfViewerLoadDoc.LoadDocument(OpenFileDialog1.FileName())
                Else
                    lopicedit.Dock = DockStyle.Fill
                    ' Image.FromFile keeps the file locked until the image is disposed, so the
                    ' previous image is disposed only after the new one has replaced it.
                    Dim loOldImage As Image = lopicedit.Image
                    lopicedit.Image = Image.FromFile(OpenFileDialog1.FileName())
                    If loOldImage IsNot Nothing Then loOldImage.Dispose()
                    loPcLoadDoc.Controls.Add(lopicedit)
                End If
                cmdSave.Enabled = True
            End If



        Else
            ' Without CKYC a document type must be chosen first, because the branch is picked from
            ' its numeric ID.
            If leDocId.EditValue Is Nothing Then
                XtraMessageBox.Show("Please select a document", Me.Text)
                Exit Sub
            End If
            ' Document ID 100 takes the image branch below, and every other ID accepts PDF files
            ' only.
            If ((CDbl(leDocId.EditValue.ToString.Trim)) <> 100.0) Then
                OpenFileDialog1.FileName = "*.Pdf"
                OpenFileDialog1.Filter = "All|*.Pdf"
                If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    btnLoadDoc.Text = OpenFileDialog1.FileName()
                    mcfilename = OpenFileDialog1.SafeFileName()
                    If UCase(OpenFileDialog1.FileName).IndexOf(".PDF") > 0 Then
                        loPdfViewerLoadDoc.Dock = DockStyle.Fill
                        loPcLoadDoc.Controls.Add(loPdfViewerLoadDoc)
                        loPdfViewerLoadDoc.LoadDocument(OpenFileDialog1.FileName())
                    End If
                    cmdSave.Enabled = True
                End If
            Else
                OpenFileDialog1.FileName = " "
                OpenFileDialog1.Filter = "(*.JPG;*.JPEG;*.TIF;)|*.JPG;*.JPEG;*.TIF;"
                If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                    btnLoadDoc.Text = OpenFileDialog1.FileName()
                    If (FileLen(OpenFileDialog1.FileName) < 20000) Or (FileLen(OpenFileDialog1.FileName) > 50000) Then
                        XtraMessageBox.Show("Photograph Size should be between 20kb to 50kb", Me.Text)
                    End If

                    mcfilename = OpenFileDialog1.SafeFileName()
                    lopicedit.Dock = DockStyle.Fill
                    Dim loOldImage As Image = lopicedit.Image
                    lopicedit.Image = Image.FromFile(OpenFileDialog1.FileName())
                    If loOldImage IsNot Nothing Then loOldImage.Dispose()
                    loPcLoadDoc.Controls.Add(lopicedit)
                    cmdSave.Enabled = True
                End If
            End If
        End If
    End Sub
    Private Sub pcDocument_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcDocument.DoubleClick
        Try
            Dim lomstr As New System.IO.MemoryStream

            If sender.name = "pcDocument" Then
                If loPdfViewerLoadDoc.PageCount > 0 Then
                Else

                End If
            End If

            ' FrmViewPDF is shown modally over this form only when the stream holds data.
            If lomstr.Length > 0 Then
                FrmViewPDF.PdfViewer1.LoadDocument(lomstr)
                FrmViewPDF.ShowDialog(Me)
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Turns a byte array into an Image and returns Nothing for an empty array. A null array or
    ''' undecodable bytes raise an exception, which is reported through CatchOperations and also
    ''' gives Nothing.
    ''' </summary>
    Private Function GetImage(p_Bytes() As Byte) As Image
        Try
            If p_Bytes.Length > 0 Then
                ' The stream is not closed because Image.FromStream needs it to stay open for as
                ' long as the image is used.
                Dim ms As MemoryStream = New MemoryStream(p_Bytes)
                Return Image.FromStream(ms)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Fills the account-type lookup when its handle is created, and the DataSource check stops a
    ''' recreated handle from reloading it or adding the columns again.
    ''' </summary>
    Private Sub leActype_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leActype.HandleCreated
        Dim mccomm As String = ""
        Dim errMsg As String = ""

        Try
            With leActype
                If .Properties.DataSource Is Nothing Then
                    mccomm = mccomm & "SELECT NACCOUNTTYPE,CACCOUNTDESC FROM TBLACCOUNTTYPE "
                    .Properties.DataSource = LD_DataTable(mccomm, gcUserId, gcUserPass, gcDataString(0), errMsg).DefaultView
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", 20, "A/c Desc"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", 10, "A/c Code"))
                    .Properties.DisplayMember = "CACCOUNTDESC"
                    .Properties.ValueMember = "NACCOUNTTYPE"
                    .Properties.Columns("NACCOUNTTYPE").Visible = False
                    .Properties.ShowPopupShadow = False
                    ' An empty NullText makes "no selection" show as blank text, which is what the
                    ' Trim() <> "" checks in the client search and grid query depend on.
                    .Properties.NullText = ""
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads modification-document rows into the client grid, using a UNION ALL of two SELECTs.
    ''' Both SELECTs must keep the same column count, order and aliases, or the union fails.
    ''' </summary>
    Sub FillModifyGridDetails()
        Dim mccomm As String = ""
        Dim errMsg As String = ""
        Dim mDataTable As DataTable
        Dim waitDialog As New DevExpress.Utils.WaitDialogForm("Please Wait", "Loading Client Details")
        Try
            mccomm = ""
            mccomm = mccomm & " Select tblclmast.cclientcode as ""CCLIENTCODE"","
            mccomm = mccomm & "   tblclmast.cclientname as ""CCLIENTNAME"","
            mccomm = mccomm & "   tblldcldetails.cowncode AS ""COWNCODE"","
            mccomm = mccomm & "   tblcmclmodifydocimages.ncommonclientnumber ,"
            mccomm = mccomm & "   tblcmclmodifydocimages.ndocumentid ,"
            mccomm = mccomm & "   tblcmclmodifydocimages.cdocumentdescription as ""CDOCUMENTDESCRIPTION"","
            mccomm = mccomm & "   tblcmclmodifydocimages.pscanneddocument as ""PSCANNEDDOCUMENT"","
            mccomm = mccomm & "   tblcmclmodifydocimages.cfilename as ""CFILENAME"","
            mccomm = mccomm & "   tblcmclmodifydocimages.NHOLDER  as ""NHOLDER"","
            mccomm = mccomm & "  tblcmclmodifydocimages.dmodifydate as ""DMODIFYDATE"""
            mccomm = mccomm & "  From tblclmast, tblcmclmodifydocimages, tblldcldetails, tblldclchqprdet"
            mccomm = mccomm & "  where tblclmast.ncommonclientnumber = tblcmclmodifydocimages.ncommonclientnumber"
            mccomm = mccomm & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
            mccomm = mccomm & "  and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber"
            mccomm = mccomm & "  and tblldcldetails.cfirmnumber = tblldclchqprdet.cfirmnumber(+)"
            ' The first half joins trading-type accounts to their LD details, so COWNCODE comes
            ' from tblldcldetails.
            mccomm = mccomm & "  and tblclmast.naccounttype in (1,3,5,7)"       'for Trading & Demat Document 
            ' The export type is C when CKYC is checked and N otherwise, which separates CKYC
            ' uploads from the others.
            mccomm = mccomm & "  and tblcmclmodifydocimages.cexporttype='" & IIf(chkCKYCDocument.Checked, "C", "N") & "'"
            If leActype.Text.Trim() <> "" Then
                mccomm = mccomm & " and tblclmast.naccounttype = '" & leActype.EditValue & "'"
            End If
            If (ctxtClientCode.Text.Trim() <> "") Then
                mccomm = mccomm & " and trim(tblclmast.cclientcode) = '" & Replace(ctxtClientCode.Text.Trim(), "'", "''") & "'"
            End If

            If (ctxtTranNumber.Text.Trim() <> "") Then
                ' Val reads only the leading number, so "12a" becomes 12 and text that is not a
                ' number becomes 0.
                mccomm = mccomm & " and tblcmclmodifydocimages.Nmodtranno = " & Val(ctxtTranNumber.Text.Trim()) & ""
            End If

            mccomm = mccomm & "  union all"
            mccomm = mccomm & "   Select tblclmast.cclientcode as ""CCLIENTCODE"","
            mccomm = mccomm & "   tblclmast.cclientname as ""CCLIENTNAME"","
            ' Demat-only accounts have no LD details row, so this half returns a single space as
            ' COWNCODE to match the first half's column.
            mccomm = mccomm & "   ' ' AS ""COWNCODE"","
            mccomm = mccomm & "   tblcmclmodifydocimages.ncommonclientnumber ,"
            mccomm = mccomm & "   tblcmclmodifydocimages.ndocumentid ,"
            mccomm = mccomm & "    tblcmclmodifydocimages.cdocumentdescription as ""CDOCUMENTDESCRIPTION"","
            mccomm = mccomm & "    tblcmclmodifydocimages.pscanneddocument     as ""PSCANNEDDOCUMENT"","
            mccomm = mccomm & "    tblcmclmodifydocimages.cfilename            as ""CFILENAME"","
            mccomm = mccomm & "   tblcmclmodifydocimages.NHOLDER  as ""NHOLDER"","
            mccomm = mccomm & "   tblcmclmodifydocimages.dmodifydate          as ""DMODIFYDATE"""
            mccomm = mccomm & "    From tblclmast, tblcmclmodifydocimages "
            mccomm = mccomm & "    where tblclmast.ncommonclientnumber = tblcmclmodifydocimages.ncommonclientnumber"
            mccomm = mccomm & "    and tblclmast.naccounttype in (2,4,6)"       'for Only Demat Document 
            ' The account-type, client-code and transaction filters are repeated here because each
            ' half of the union is filtered on its own.
            If leActype.Text.Trim() <> "" Then
                mccomm = mccomm & " and tblclmast.naccounttype = '" & leActype.EditValue & "'"
            End If
            If (ctxtClientCode.Text.Trim() <> "") Then
                mccomm = mccomm & " and trim(tblclmast.cclientcode) = '" & Replace(ctxtClientCode.Text.Trim(), "'", "''") & "'"
            End If
            If (ctxtTranNumber.Text.Trim() <> "") Then
                mccomm = mccomm & " and tblcmclmodifydocimages.Nmodtranno = " & Val(ctxtTranNumber.Text.Trim()) & ""
            End If
            mDataTable = LD_DataTable(mccomm, gcUserId, gcUserPass, gcDataString(0), errMsg)
            If Not mDataTable Is Nothing Then
                If (mDataTable.Rows.Count > 0) Then
                    ' The wait dialog is closed on every path, including the exception path, so it
                    ' never stays open over the grid or the message box.
                    waitDialog.Dispose()
                    grConClientList.DataSource = mDataTable
                    grVwClientList.OptionsBehavior.Editable = False
                    grVwClientList.Columns("PSCANNEDDOCUMENT").Visible = False
                    grVwClientList.Columns("CPANNUMBER").Visible = False
                    SetGridFeatures(grVwClientList)
                    ShowGridSummary(grVwClientList)
                Else
                    waitDialog.Dispose()
                    XtraMessageBox.Show("No Data Found For this Client Code", "ZENSATRO - Upload & View Document",
                           MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' With no rows the grid is cleared rather than left showing the previous
                    ' client's documents.
                    grConClientList.DataSource = Nothing
                End If
            Else
                ' A null table closes the dialog and leaves the grid as it was, with no message
                ' shown.
                waitDialog.Dispose()
            End If
        Catch ex As Exception
            waitDialog.Dispose()
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
