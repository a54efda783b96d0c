' Handles deleting a client's uploaded document from the grid, enabling holder selection for CKYC
' documents and reloading a document image after it is edited in another form. A Delete key press
' on the grid asks for confirmation, reads the focused row, looks up a record with a SQL query,
' passes a positional parameter list to a stored procedure, shows the message it returns and
' reloads the grid. The mcExtension field chooses both the way the query and parameters are built
' and which grid refresh runs afterwards. The image-edit button is enabled during document-id
' validation and works on the file path held in btnLoadDoc.Text. Option Compare Text makes every =
' and <> string comparison in this file case-insensitive, including the check on the procedure's
' result code.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports TORVEDOR
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base


Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The popup container shows either the PDF viewer or the picture control; the image-edit
    ''' handler removes both before adding the picture back.
    ''' </summary>
    Private pccDocumentView As DevExpress.XtraEditors.PopupContainerControl
    Private pdfDocument As DevExpress.XtraPdfViewer.PdfViewer
    Private picDocument As DevExpress.XtraEditors.PictureEdit

    ''' <summary>
    ''' mcExtension chooses the delete path and the refresh method, and enables image editing;
    ''' mcFilename is passed to the procedure only on the branch where mcExtension is not empty.
    ''' </summary>
    Dim mcFilename, mcExtension As String

    Private objUtility As TORVEDOR.clsUtility

    ''' <summary>
    ''' Both branches follow the same steps: confirm, read the row, look up a record, call the
    ''' procedure, then refresh. They differ in how the SQL is built, what the parameters hold and
    ''' which grid reload runs.
    ''' </summary>
    Private Sub grVwClientList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwClientList.KeyDown
        Try
            If mcExtension = "" Then
                Dim objValidate As New clsValidate
                If e.KeyCode = Keys.Delete Then
                    Dim result As String = XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNoCancel)
                    ' The message box result is compared with 6, the value of DialogResult.Yes, so
                    ' only Yes goes on; No and Cancel leave the grid unchanged.
                    If result = 6 Then
                        Dim rowHandle As Integer = grVwClientList.FocusedRowHandle
                        ' A negative handle means no data row is focused, so the procedure is
                        ' skipped, but the grid still reloads below.
                        If Not rowHandle < 0 Then
                            ' CallByName reads a property from the cell's value by late binding,
                            ' so the cell must hold an object that has that property.
                            Dim clientCode As String = CStr(CallByName(grVwClientList.GetRowCellValue(rowHandle, ""), "", CallType.Get))
                            Dim docId As String = grVwClientList.GetRowCellValue(rowHandle, "").ToString().Trim()
                            ' Val reads only the leading number, so a cell holding " 3 " gives "3"
                            ' and a non-numeric cell gives "0".
                            Dim holderNo As String = CStr(Val(grVwClientList.GetRowCellValue(rowHandle, "").ToString().Trim()))
                            ' Single quotes in the client code are doubled so the text can sit
                            ' inside a quoted SQL literal.
                            Dim sql As String = "" & ctxtClientCode.Text.Replace("'", "''") & ""
                            If gcDbType = "" Then
                                ' A random value is kept in the shared gcRandomKey and appended
                                ' before the SQL is encrypted; the statement is logged both before
                                ' and after encryption.
                                gcRandomKey = CStr(Rnd())
                                sql = sql & "" & gcRandomKey
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & sql)
                                sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, "")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & sql)
                            End If
                            Dim record As String = objValidate.GetRecord(sql, CInt(gcDbType))
                            If record <> "" Then
                                ' ExecuteProcedure takes these entries by position, so adding,
                                ' removing or reordering entries changes what the procedure
                                ' receives.
                                Dim params As New ArrayList
                                Dim retVal As String
                                With params
                                    .Add("")
                                    .Add("")
                                    .Add("" & record)
                                    .Add("" & Trim(clientCode))
                                    ' gcSysParam(16) picks the fifth entry here and also the last
                                    ' entry below, where the POA PAN number is sent only in one
                                    ' case.
                                    If gcSysParam(16) = "" Then
                                        .Add("")
                                    Else
                                        .Add("")
                                    End If
                                    .Add("" & docId)
                                    .Add("")
                                    .Add("")
                                    .Add("")
                                    .Add("" & IIf(chkCKYCDocument.Checked, "", ""))
                                    .Add("" & holderNo)
                                    If gcSysParam(16) = "" Then
                                        .Add("" & lePoaPanNumber.Text.Trim())
                                    Else
                                        .Add("")
                                    End If
                                End With
                                retVal = CStr(ExecuteProcedure("", params, gcDbServer, gcDbUser, gcDbConnection(0), 1))
                                ' The first two characters of the result are a status code and the
                                ' rest is the message. On a mismatch the sub exits before the grid
                                ' reloads. A result shorter than two characters throws and goes to
                                ' the Catch block.
                                If retVal.Substring(0, 2) <> "" Then
                                    XtraMessageBox.Show(retVal.Substring(2), "" & Text, MessageBoxButtons.OK)
                                    Exit Sub
                                End If
                                XtraMessageBox.Show(retVal.Substring(2), "" & Text, MessageBoxButtons.OK)
                            Else
                                XtraMessageBox.Show("", Text)
                            End If
                        End If
                        ' The grid is reloaded after every confirmed delete, even when no row was
                        ' focused or no record was found.
                        FillGridDetails()
                    End If
                End If
            Else
                Dim objValidate As New clsValidate
                If e.KeyCode = Keys.Delete Then
                    Dim result As String = XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNoCancel)
                    If result = 6 Then
                        Dim rowHandle As Integer = grVwClientList.FocusedRowHandle
                        If Not rowHandle < 0 Then
                            Dim clientCode As String = CStr(CallByName(grVwClientList.GetRowCellValue(rowHandle, ""), "", CallType.Get))
                            Dim docId As String = grVwClientList.GetRowCellValue(rowHandle, "").ToString().Trim()
                            Dim holderNo As String = CStr(Val(grVwClientList.GetRowCellValue(rowHandle, "").ToString().Trim()))
                            Dim tranNo As String = CStr(Val(ctxtTranNumber.Text))
                            ' The query comes from objUtility.getuploaddocument using the trimmed
                            ' client code and gcDbType. Unlike the other branch, it is not
                            ' encrypted or logged here.
                            Dim sql As String = objUtility.getuploaddocument(gcCompanyCode, 13, "", "", "", "", "", ctxtClientCode.Text.Trim(), "", "", "", gcDbType)
                            Dim record As String = objValidate.GetRecord(sql, CInt(gcDbType))
                            If record <> "" Then
                                Dim params As New ArrayList
                                Dim retVal As String
                                With params
                                    .Add("")
                                    .Add("")
                                    .Add("" & record)
                                    .Add("" & Trim(ctxtClientCode.Text))
                                    If gcSysParam(16) = "" Then
                                        .Add("")
                                    Else
                                        .Add("")
                                    End If
                                    .Add("" & docId)
                                    .Add("" & mcFilename)
                                    .Add("" & gcUserCode)
                                    .Add("")
                                    ' The user code and the transaction number text are sent on
                                    ' this path, giving one more entry than the other branch.
                                    .Add("" & CStr(0))
                                    .Add("" & IIf(chkCKYCDocument.Checked, "", ""))
                                    .Add("" & holderNo)
                                    .Add("" & ctxtTranNumber.Text)
                                End With
                                retVal = CStr(ExecuteProcedure("", params, gcDbServer, gcDbUser, gcDbConnection(0), 1))
                                If retVal.Substring(0, 2) <> "" Then
                                    XtraMessageBox.Show(retVal.Substring(2), "" & Text, MessageBoxButtons.OK)
                                    Exit Sub
                                End If
                                XtraMessageBox.Show(retVal.Substring(2), "" & Text, MessageBoxButtons.OK)
                            Else
                                XtraMessageBox.Show("", Text)
                            End If
                        End If
                        ' This path reloads through FillModifyGridDetails rather than
                        ' FillGridDetails.
                        FillModifyGridDetails()
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub chkCKYCDocument_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCKYCDocument.CheckStateChanged
        ' The holder number can be chosen only while the box is checked; the indeterminate state
        ' disables it, like unchecked.
        If chkCKYCDocument.CheckState = CheckState.Checked Then
            cboHolderNo.Enabled = True
        Else
            cboHolderNo.Enabled = False
        End If
    End Sub

    Private Sub cmdImageEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImageEdit.Click
        ' My.Forms returns the default instance, so setting frm to Nothing only drops the local
        ' reference.
        Dim frm As frmpicedit = My.Forms.frmpicedit
        frm.mcsourcefile = btnLoadDoc.Text
        Dim dlgResult As DialogResult = frm.ShowDialog(Me)
        frm = Nothing
        ' The picture is reloaded only when the mbpicedited flag is set after the dialog closes.
        If mbpicedited Then
            pccDocumentView.Controls.Remove(pdfDocument)
            pccDocumentView.Controls.Remove(picDocument)
            ' The old image is disposed only after the new one is assigned, so the control never
            ' shows a disposed image. Image.FromFile keeps the file locked until that image is
            ' disposed.
            Dim oldImage As System.Drawing.Image = picDocument.Image
            picDocument.Image = System.Drawing.Image.FromFile(btnLoadDoc.Text)
            If oldImage IsNot Nothing Then oldImage.Dispose()
            pccDocumentView.Controls.Add(picDocument)
        End If
    End Sub

    Private Sub leDocId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leDocId.Validating
        ' And and Or do not short-circuit, so every comparison runs. This only enables the button
        ' and never disables it, and validation is never cancelled.
        If mcExtension <> "" And (leDocId.Text.ToString().Trim() = "" Or leDocId.Text.ToString().Trim() = "" Or leDocId.Text.ToString().Trim() = "") Then cmdImageEdit.Enabled = True
    End Sub

End Class
