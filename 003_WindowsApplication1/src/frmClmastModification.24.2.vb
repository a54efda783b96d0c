' Handlers for a client-modification form that load a scanned document, keep a grid of client file
' paths, and show or hide detail tab pages. Loading a document shows the chosen image in a picture
' editor and puts its path at the top of the client file grid. It then copies the file into a
' per-upload folder under the local output folder. The checkbox handlers first ask checkdata with
' a fixed index whether to refuse the check, and otherwise rebuild a user control on a tab page.
' The five "other details" checkboxes all share the single lousrOtherDetails instance.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.IO

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the whole load in order: pick and preview an image, rebuild the file grid, then copy
    ''' the file. If the dialog is cancelled, the grid and copy steps still run, using whatever text
    ''' btnLoadDoc already holds.
    ''' </summary>
    Private Sub btnLoadDoc_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnLoadDoc.ButtonClick
        ' Both viewers are detached so that only the newly loaded image is added back at the end
        ' of the OK branch.
        loPcLoadDoc.Controls.Remove(loPdfViewerLoadDoc)
        loPcLoadDoc.Controls.Remove(lopicedit)
        mbpicedited = False
        OpenFileDialog1.FileName = " "
        ' The filter offers only JPG, JPEG and TIF, but a name can still be typed into the dialog,
        ' which is why a PDF check follows.
        OpenFileDialog1.Filter = "(*.JPG;*.JPEG;*.TIF;)|*.JPG;*.JPEG;*.TIF;"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim lcExtention As String = IO.Path.GetExtension(OpenFileDialog1.FileName)
            ' UCase makes the check ignore case, so ".pdf" and ".Pdf" are rejected as well; the
            ' rejection exits before the grid or any file is touched.
            If UCase(lcExtention) = ".PDF" Then
                XtraMessageBox.Show("Pdf file not Allowed", Me.Text)
                Exit Sub
            End If
            ' The button text keeps the full path and later drives the grid comparison and the
            ' copy source, while mcfilename keeps only the name with extension.
            btnLoadDoc.Text = OpenFileDialog1.FileName
            mcfilename = OpenFileDialog1.SafeFileName
            lopicedit.Dock = DockStyle.Fill
            ' The old image is held so it can be disposed after the swap; Image.FromFile keeps its
            ' file locked until the image is disposed.
            Dim loOldImage As System.Drawing.Image = lopicedit.Image
            lopicedit.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
            If loOldImage IsNot Nothing Then loOldImage.Dispose()
            loPcLoadDoc.Controls.Add(lopicedit)
        End If


        Dim lc_sql, lcErrMsg As String
        lc_sql = ""
        lcErrMsg = ""
        Dim lctable_MAX As New CCMService.Entity.Archive
        Dim lccode(2047) As Byte
        Try
            ' sender is read late-bound as the button; blank text means no document, so the grid
            ' is unbound and reset by setLDGrids, and the method returns before any copy.
            If sender.text.ToString.Trim = "" Then
                grConClientList.DataSource = Nothing
                setLDGrids("CLIENTDETAILS")
                Return
            Else
                setLDGrids("CLIENTDETAILS")
                ' The grid is rebuilt only when the new path differs from the top row's CFILEPATH;
                ' Option Compare Text makes this comparison case-insensitive.
                If btnLoadDoc.Text.Trim <> grVwClientList.GetRowCellValue(0, "CFILEPATH").ToString.Trim Then
                    lc_sql = ""
                    ' The query against DUAL only yields a DataTable with string columns CFILEPATH
                    ' and CFILENAME; Clear drops its single placeholder row.
                    lc_sql &= " SELECT ' ' AS ""CFILEPATH"",  ' ' AS ""CFILENAME"" FROM DUAL "
                    Dim dt As DataTable = ModDataCall.LD_DataTable(lc_sql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
                    dt.Clear()
                    Dim row As DataRow
                    row = dt.NewRow()
                    row(0) = btnLoadDoc.Text
                    row(1) = mcfilename
                    dt.Rows.InsertAt(row, 0)
                    With Me.grVwClientList
                        ' The old rows are read from the view before its DataSource is replaced
                        ' below, because rebinding would lose them. Blank paths are skipped. For
                        ' old rows [A, blank, B]: A is inserted at 1, the blank is skipped, and B
                        ' is inserted at 3 into a two-row table, which appends it, giving [new, A,
                        ' B].
                        For i As Integer = 0 To .RowCount - 1
                            If grVwClientList.GetRowCellValue(i, "CFILEPATH").ToString.Trim = "" Then
                                Continue For
                            Else
                                row = dt.NewRow()
                                row(0) = .GetRowCellValue(i, "CFILEPATH").ToString.Trim
                                row(1) = .GetRowCellValue(i, "CFILENAME").ToString.Trim
                                dt.Rows.InsertAt(row, i + 1)
                            End If
                        Next
                    End With
                    ' The DataSource is cleared before the new view is bound so the grid rebinds
                    ' to the rebuilt table.
                    grConClientList.DataSource = Nothing
                    grConClientList.DataSource = dt.DefaultView
                    dt = Nothing
                End If

            End If
            Dim lcfilepath As String
            lcfilepath = btnLoadDoc.Text
            ' Target is output folder, then DOCUMENT, then uploadfilename, then the file name; for
            ' example Out, X and a.jpg give Out\DOCUMENT\X\a.jpg.
            Me.lcfilename = gcLocalOutPutFolder & "\DOCUMENT\" & uploadfilename & "\" & mcfilename
            Me.pcSourceFile = btnLoadDoc.Text
            Me.pcTargetFile = lcfilename
            ' An empty mcfilename means no file has been chosen yet, so there is nothing to copy.
            If mcfilename = "" Then Exit Sub
            ' On an existing target, Yes deletes it with Kill before copying, and No leaves the
            ' existing file and stops.
            If File.Exists(pcTargetFile) Then
                If XtraMessageBox.Show("File already exist, Overwrite ? ", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Kill(pcTargetFile)
                Else
                    Exit Sub
                End If
            End If
            ' The overwrite flag is True, so an existing file at mcTargetFile is replaced instead
            ' of raising an IOException.
            File.Copy(mcSourceFile, mcTargetFile, True)
        Catch ex As Exception
            ' Any failure in the grid rebuild, the delete or the copy ends here and is passed to
            ' CatchOperations together with this form.
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the PDF viewer dialog on a double-click, branching on the sender's Name so other
    ''' controls can share the handler.
    ''' </summary>
    Private Sub pcDocument_DoubleClick(sender As Object, e As EventArgs) Handles pcDocument.DoubleClick
        Try
            Dim ms As New System.IO.MemoryStream
            Select Case sender.name
                Case "pcDocument"
                    If loPdfViewerLoadDoc.PageCount > 0 Then
                    Else

                    End If
            End Select

            ' The stream starts empty, so the viewer dialog opens only if bytes were written to ms
            ' above.
            If ms.Length > 0 Then
                FrmViewPDF.PdfViewer1.LoadDocument(ms)
                FrmViewPDF.ShowDialog(Me)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checking the box asks checkdata(8) first; a True result unchecks the box, which re-raises
    ''' this event and runs the Else branch that hides the page.
    ''' </summary>
    Private Sub chkSegmentdetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSegmentdetails.CheckStateChanged
        If chkSegmentdetails.Checked = True Then
            If checkdata(8) = True Then
                chkSegmentdetails.Checked = False
            Else
                tbpagesegmentdetails.PageVisible = True
                ' A fresh usrSegmentDetails is created on every check, so no state survives from
                ' an earlier check of the box.
                lousrsegmentdetails = New usrSegmentDetails()
                lousrsegmentdetails.Dock = DockStyle.Fill
                ' The old controls are disposed before Clear because Controls.Clear only removes
                ' controls from the page and does not dispose them.
                DisposePageControls(tbpagesegmentdetails)
                tbpagesegmentdetails.Controls.Clear()
                tbpagesegmentdetails.Controls.Add(lousrsegmentdetails)
                ' showsegmentdetails runs only after the new control is on the page, so it fills
                ' the instance that is actually shown.
                showsegmentdetails()
            End If
        Else
            tbpagesegmentdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Gathers every non-blank ImagepathForm and ImagepathDoc value, form path before document path
    ''' within each row. It opens frmVSign on the first path found, passing the whole table and the
    ''' tab caption.
    ''' </summary>
    Private Sub tabCtrlUploadDoc_DoubleClick(sender As Object, e As EventArgs) Handles tabCtrlUploadDoc.DoubleClick
        Try
            Dim lcStr As String = ""
            dtImagePath = dtImagePath
            Dim lcTabText As String = ""
            ' The caption comes from tabCtrl_DOCForm, not from the tab control that was
            ' double-clicked.
            lcTabText = tabCtrl_DOCForm.SelectedTabPage.Text.ToString
            Dim r As Integer = 0
            r = tabCtrlUploadDoc.SelectedTabPageIndex
            Dim no_of_images As Integer = 0
            Dim image_path_array As New ArrayList

            For i As Integer = 0 To dtImagePath.Rows.Count - 1
                If dtImagePath.Rows(i).Item("ImagepathForm").ToString.Trim <> "" Then
                    lcStr = dtImagePath.Rows(i).Item("ImagepathForm").ToString.Trim
                    If lcStr <> "" Then
                        image_path_array.Add(lcStr)
                        no_of_images = no_of_images + 1
                    End If
                End If
                If dtImagePath.Rows(i).Item("ImagepathDoc").ToString.Trim <> "" Then
                    lcStr = dtImagePath.Rows(i).Item("ImagepathDoc").ToString.Trim
                    If lcStr <> "" Then
                        image_path_array.Add(lcStr)
                        no_of_images = no_of_images + 1
                    End If
                End If
            Next
            ' When every path is blank, nothing is opened and the double-click has no effect.
            If no_of_images <> 0 Then
                lcStr = image_path_array(0).ToString
                With frmVSign
                    .loadimage(lcStr, dtImagePath, lcTabText)
                    .Text = "View Document"
                    .ShowDialog(Me)
                End With
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the other "other details" handlers, gated by checkdata(27). Because each
    ''' check rebuilds lousrOtherDetails, every group's Enabled state is set again from all the
    ''' checkboxes, not only this one.
    ''' </summary>
    Private Sub chkMarginTrading_CheckStateChanged(sender As Object, e As EventArgs) Handles chkMarginTrading.CheckStateChanged
        If chkMarginTrading.Checked = True Then
            If checkdata(27) = True Then
                chkMarginTrading.Checked = False
            Else
                ' The page is shown before the control is rebuilt, so it is visible even if
                ' showOtherdetails fails.
                tbpageOtherdetails.PageVisible = True
                lousrOtherDetails = New usrOtherDetails()
                lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                showOtherdetails()
                lousrOtherDetails.grpMarginTrading.Enabled = True
                If chkMarginTrading.Checked = True Then lousrOtherDetails.grpMarginTrading.Enabled = True
                ' These lines re-enable the groups whose checkboxes are already checked, so
                ' checking one box does not hide sections enabled by earlier checks.
                If chkSebiretain.Checked = True Then lousrOtherDetails.grpsebiretain.Enabled = True
                If chkpromotional.Checked = True Then lousrOtherDetails.grpPromotionSms.Enabled = True
                If chkAnnualIncome.Checked = True Then lousrOtherDetails.grpIncomeDetails.Enabled = True
                If chkauthorequest.Checked = True Then lousrOtherDetails.grprunningauthodetails.Enabled = True
                If chkclstatus.Checked = True Then lousrOtherDetails.grpclientstatus.Enabled = True
                If chkOnlineDiet.Checked = True Then lousrOtherDetails.grpOnlineDiet.Enabled = True
                If chkMobileTrading.Checked = True Then lousrOtherDetails.grpMobileTrading.Enabled = True
                If chkSchemecode.Checked = True Then lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Unchecking reuses the lousrOtherDetails instance from the most recent check path.
            ' Only this group is disabled, and the others keep their state.
            lousrOtherDetails.grpMarginTrading.Enabled = False
            ' The page is hidden only when all ten listed groups are disabled; grpODITDiet is
            ' among them, although none of these handlers enables it.
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If


        End If
    End Sub

    ''' <summary>
    ''' Follows the margin-trading handler's pattern, gated by checkdata(28), and enables
    ''' grpsebiretain.
    ''' </summary>
    Private Sub chkSebiretain_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSebiretain.CheckStateChanged
        If chkSebiretain.Checked = True Then
            If checkdata(28) = True Then
                chkSebiretain.Checked = False
            Else
                tbpageOtherdetails.PageVisible = True
                lousrOtherDetails = New usrOtherDetails()
                lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                showOtherdetails()
                lousrOtherDetails.grpsebiretain.Enabled = True
                If chkMarginTrading.Checked = True Then lousrOtherDetails.grpMarginTrading.Enabled = True
                If chkSebiretain.Checked = True Then lousrOtherDetails.grpsebiretain.Enabled = True
                If chkpromotional.Checked = True Then lousrOtherDetails.grpPromotionSms.Enabled = True
                If chkAnnualIncome.Checked = True Then lousrOtherDetails.grpIncomeDetails.Enabled = True
                If chkauthorequest.Checked = True Then lousrOtherDetails.grprunningauthodetails.Enabled = True
                If chkclstatus.Checked = True Then lousrOtherDetails.grpclientstatus.Enabled = True
                If chkOnlineDiet.Checked = True Then lousrOtherDetails.grpOnlineDiet.Enabled = True
                If chkMobileTrading.Checked = True Then lousrOtherDetails.grpMobileTrading.Enabled = True
                If chkSchemecode.Checked = True Then lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Unchecking disables only grpsebiretain and then applies the same all-groups-disabled
            ' test to decide page visibility.
            lousrOtherDetails.grpsebiretain.Enabled = False
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern, gated by checkdata(29), and enables grpPromotionSms.
    ''' </summary>
    Private Sub chkpromotional_CheckStateChanged(sender As Object, e As EventArgs) Handles chkpromotional.CheckStateChanged
        If chkpromotional.Checked = True Then
            If checkdata(29) = True Then
                chkpromotional.Checked = False
            Else
                tbpageOtherdetails.PageVisible = True
                lousrOtherDetails = New usrOtherDetails()
                lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                showOtherdetails()
                lousrOtherDetails.grpPromotionSms.Enabled = True
                If chkMarginTrading.Checked = True Then lousrOtherDetails.grpMarginTrading.Enabled = True
                If chkSebiretain.Checked = True Then lousrOtherDetails.grpsebiretain.Enabled = True
                If chkpromotional.Checked = True Then lousrOtherDetails.grpPromotionSms.Enabled = True
                If chkAnnualIncome.Checked = True Then lousrOtherDetails.grpIncomeDetails.Enabled = True
                If chkauthorequest.Checked = True Then lousrOtherDetails.grprunningauthodetails.Enabled = True
                If chkclstatus.Checked = True Then lousrOtherDetails.grpclientstatus.Enabled = True
                If chkOnlineDiet.Checked = True Then lousrOtherDetails.grpOnlineDiet.Enabled = True
                If chkMobileTrading.Checked = True Then lousrOtherDetails.grpMobileTrading.Enabled = True
                If chkSchemecode.Checked = True Then lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Unchecking disables only grpPromotionSms; the page stays visible while any other
            ' listed group is enabled.
            lousrOtherDetails.grpPromotionSms.Enabled = False
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern, gated by checkdata(22), and enables grpIncomeDetails.
    ''' </summary>
    Private Sub chkAnnualIncome_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAnnualIncome.CheckStateChanged
        If chkAnnualIncome.Checked = True Then
            If checkdata(22) = True Then
                chkAnnualIncome.Checked = False
            Else
                tbpageOtherdetails.PageVisible = True
                lousrOtherDetails = New usrOtherDetails()
                lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                showOtherdetails()
                lousrOtherDetails.grpIncomeDetails.Enabled = True
                If chkMarginTrading.Checked = True Then lousrOtherDetails.grpMarginTrading.Enabled = True
                If chkSebiretain.Checked = True Then lousrOtherDetails.grpsebiretain.Enabled = True
                If chkpromotional.Checked = True Then lousrOtherDetails.grpPromotionSms.Enabled = True
                If chkAnnualIncome.Checked = True Then lousrOtherDetails.grpIncomeDetails.Enabled = True
                If chkauthorequest.Checked = True Then lousrOtherDetails.grprunningauthodetails.Enabled = True
                If chkclstatus.Checked = True Then lousrOtherDetails.grpclientstatus.Enabled = True
                If chkOnlineDiet.Checked = True Then lousrOtherDetails.grpOnlineDiet.Enabled = True
                If chkMobileTrading.Checked = True Then lousrOtherDetails.grpMobileTrading.Enabled = True
                If chkSchemecode.Checked = True Then lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Unchecking disables only grpIncomeDetails before the shared visibility test.
            lousrOtherDetails.grpIncomeDetails.Enabled = False
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern, gated by checkdata(21), and enables grprunningauthodetails.
    ''' </summary>
    Private Sub chkauthorequest_CheckStateChanged(sender As Object, e As EventArgs) Handles chkauthorequest.CheckStateChanged
        If chkauthorequest.Checked = True Then
            If checkdata(21) = True Then
                chkauthorequest.Checked = False
            Else

                tbpageOtherdetails.PageVisible = True
                lousrOtherDetails = New usrOtherDetails()
                lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(tbpageOtherdetails)
                tbpageOtherdetails.Controls.Clear()
                tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                showOtherdetails()
                lousrOtherDetails.grprunningauthodetails.Enabled = True
                If chkMarginTrading.Checked = True Then lousrOtherDetails.grpMarginTrading.Enabled = True
                If chkSebiretain.Checked = True Then lousrOtherDetails.grpsebiretain.Enabled = True
                If chkpromotional.Checked = True Then lousrOtherDetails.grpPromotionSms.Enabled = True
                If chkAnnualIncome.Checked = True Then lousrOtherDetails.grpIncomeDetails.Enabled = True
                If chkauthorequest.Checked = True Then lousrOtherDetails.grprunningauthodetails.Enabled = True
                If chkclstatus.Checked = True Then lousrOtherDetails.grpclientstatus.Enabled = True
                If chkOnlineDiet.Checked = True Then lousrOtherDetails.grpOnlineDiet.Enabled = True
                If chkMobileTrading.Checked = True Then lousrOtherDetails.grpMobileTrading.Enabled = True
                If chkSchemecode.Checked = True Then lousrOtherDetails.grpSchemecode.Enabled = True

            End If
        Else
            ' Unchecking disables only grprunningauthodetails before the shared visibility test.
            lousrOtherDetails.grprunningauthodetails.Enabled = False
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Disposes every child control of a page. The loop runs from the last index down because
    ''' disposing a child removes it from its parent's Controls collection. A forward loop would
    ''' shift the indices and skip every other control.
    ''' </summary>
    Private Sub DisposePageControls(loPage As Control)
        For i As Integer = loPage.Controls.Count - 1 To 0 Step -1
            loPage.Controls(i).Dispose()
        Next
    End Sub

End Class
