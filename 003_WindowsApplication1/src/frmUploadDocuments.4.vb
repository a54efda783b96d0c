' Loads document-upload records for this form by calling objclsUtility.getuploaddocument with a
' numeric mode and filter arguments, then turning the returned XML into a DataTable with
' xml_data_to_table. Mode 3 fills the activity lookup, and modes 4, 5 and 6 fill the shared grid
' grConClientList. The refresh button picks one of the three grid loaders from Activity and the
' eKYC checkbox. Each loader disposes its wait dialog on every path before it binds data or shows
' a message. Option Compare Text makes string checks such as Activity = "ONLINE" and TempVar(16) =
' "True" ignore case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Oracle.ManagedDataAccess.Client
Imports System.IO
Imports System.ServiceModel.Channels
Imports Renci.SshNet
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports WindowsApplication1.clsConstants

Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses the refresh path: only a value equal to "ONLINE" (any case) uses the online loaders,
    ''' and every other value, including Nothing, uses FillModifyGridDetails.
    ''' </summary>
    Dim Activity As String
    ''' <summary>
    ''' Every data call in this class goes through this instance, so it must hold an object before
    ''' the lookup handle is created or any loader runs; otherwise the call throws and the error is
    ''' reported.
    ''' </summary>
    Dim objclsUtility As TORVEDOR.clsUtility

    Private Sub pcDocument_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcDocument.DoubleClick
        Try
            Dim PhotoStream As New MemoryStream()
            If PhotoStream.Length > 0 Then
                frmPdfViewer.PdfViewer1.LoadDocument(PhotoStream)
                ' The viewer opens modally with this form as owner, so this form waits until it is
                ' closed.
                Dim dlgResult As DialogResult = frmPdfViewer.ShowDialog(Me)
            End If
        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Sub
    Private Function ConvertToImage(ByVal bytArr As Byte()) As Image
        Try
            ' A Nothing array throws at .Length, and the catch reports the error and returns
            ' Nothing, the same result as an empty array.
            If bytArr.Length > 0 Then
                Dim memStream As Stream = New MemoryStream(bytArr)
                ' The stream is left open because an image built by Image.FromStream needs its
                ' stream for as long as the image is used.
                Return Image.FromStream(memStream)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ErrorMessage(ex, Me)
            Return Nothing
        End Try
    End Function
    Private Sub leActype_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leActype.HandleCreated
        Dim strResponse As String = ""
        Dim TransactionAuth As String = ""

        Try
            'Checking condition client add edit bind combo box

            With leActype
                ' The DataSource check fills the lookup only once, so a recreated handle does not
                ' add the two columns a second time.
                If .Properties.DataSource Is Nothing Then
                    ' Mode 3 with blank filters returns the activity list, whose rows must supply
                    ' ActivityDesc and ActivityCode.
                    strResponse = objclsUtility.getuploaddocument(Userid, 3, "", "", "", "", "", "", "", "", "", ERP_Client)
                    .Properties.DataSource = xml_data_to_table(strResponse, xmlRootAtt, xmlChildAtt, xmlChildNodeAtt(0), TransactionAuth, ERP_Client).DefaultView

                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.SearchMode = SearchMode.AutoComplete

                    .Properties.Columns.Add(New LookUpColumnInfo("ActivityDesc", 20, "Select Activity"))
                    .Properties.Columns.Add(New LookUpColumnInfo("ActivityCode", 10, "Activity Code"))
                    .Properties.DisplayMember = "ActivityDesc"
                    .Properties.ValueMember = "ActivityCode"
                    ' ActivityCode stays hidden but is the ValueMember, so leActype.EditValue
                    ' holds the code that the loaders pass as their filter.
                    .Properties.Columns("ActivityCode").Visible = False

                    .Properties.ShowPopupShadow = False
                    .Properties.NullText = ""
                End If
            End With

        Catch ex As Exception
            ' Errors here are reported without an owner form.
            ErrorMessage(ex, Nothing)
        End Try
    End Sub

    Sub FillModifyGridDetails()
        Dim objRes As WaitDialogForm = New WaitDialogForm("Please Wait...", "Data Loading...")
        Try
            Dim xmlWantData As DataTable
            Dim xmlData As String
            Dim TransactionAuth As String = ""
            ' Mode 4 filters by activity code, by document kind ("CKYC" when the checkbox is
            ' ticked, else "DOC"), by client code and by trimmed transaction number.
            xmlData = objclsUtility.getuploaddocument(Userid, 4, "", leActype.EditValue, "", IIf(chkCKYCDocument.Checked = True, "CKYC", "DOC"), "", ctxtClientCode.Text.Trim, ctxtTranNumber.Text.Trim, "", "", ERP_Client)
            xmlWantData = xml_data_to_table(xmlData, xmlRootAtt, xmlChildAtt, xmlChildNodeAtt(0), TransactionAuth, ERP_Client)
            If Not xmlWantData Is Nothing Then
                Select Case xmlWantData.Rows.Count
                    Case Is > 0
                        ' The wait dialog is disposed before binding, so it does not stay over the
                        ' grid.
                        objRes.Dispose()
                        grConClientList.DataSource = xmlWantData
                        grVwClientList.OptionsBehavior.Editable = False
                        grVwClientList.Columns(COL_SNO).Visible = False
                        ' If the result has no FilePath column, this statement fails and the catch
                        ' reports the error after the rows are already bound.
                        grVwClientList.Columns("FilePath").Visible = False
                        GridViewSetting(grVwClientList)
                        GridFormatting(grVwClientList)

                    Case Else
                        objRes.Dispose()
                        XtraMessageBox.Show("No Records Found", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Clearing the source keeps earlier results from staying on screen after
                        ' an empty search.
                        grConClientList.DataSource = Nothing
                End Select
            Else
                ' A Nothing table only closes the dialog, so the grid keeps its previous rows and
                ' no message is shown.
                objRes.Dispose()
            End If
        Catch ex As Exception
            objRes.Dispose()
            ErrorMessage(ex, Me)
        End Try
    End Sub

    Sub FillGridDetails()
        Dim objRes As WaitDialogForm = New WaitDialogForm("Please Wait...", "Data Loading...")
        Try
            Dim xmlWantData As DataTable
            Dim xmlData As String
            Dim TransactionAuth As String = ""
            ' Mode 5 sends Trace, the selected activity, 1, the document kind, a status value from
            ' ConstGDStatus and the client code, with no transaction number.
            xmlData = objclsUtility.getuploaddocument(Userid, 5, Trace, leActype.EditValue, 1, IIf(chkCKYCDocument.Checked = True, "CKYC", "DOC"), ConstGDStatus("GDStatus", "12"), ctxtClientCode.Text.Trim, "", "", "", ERP_Client)

            xmlWantData = xml_data_to_table(xmlData, xmlRootAtt, xmlChildAtt, xmlChildNodeAtt(0), TransactionAuth, ERP_Client)

            If Not xmlWantData Is Nothing Then
                If xmlWantData.Rows.Count > 0 Then

                    objRes.Dispose()
                    grConClientList.DataSource = xmlWantData
                    grVwClientList.OptionsBehavior.Editable = False
                    grVwClientList.Columns(COL_SNO).Visible = False
                    grVwClientList.Columns(COL_LOCATION).Visible = False
                    grVwClientList.Columns(COL_FILENAME).Visible = False

                    ' Because comparison ignores case, "true" and "TRUE" also make the FilePath
                    ' column visible.
                    If TempVar(16) = "True" Then
                        grVwClientList.Columns("FilePath").Visible = True
                    Else
                        grVwClientList.Columns("FilePath").Visible = False
                    End If

                    GridViewSetting(grVwClientList)
                    GridFormatting(grVwClientList)
                Else
                    objRes.Dispose()
                    Dim objResult As DialogResult = XtraMessageBox.Show("No Records Found", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    grConClientList.DataSource = Nothing
                End If
            Else
                objRes.Dispose()
            End If
        Catch ex As Exception
            objRes.Dispose()
            ErrorMessage(ex, Me)
        End Try
    End Sub
    Sub FillEkycDetails()
        Dim objRes As WaitDialogForm = New WaitDialogForm("Please Wait...", "Data Loading...")
        Try
            Dim xmlWantData As DataTable
            Dim xmlData As String
            Dim TransactionAuth As String = ""
            ' Mode 6 filters by client code only and ignores the activity and document-kind
            ' controls.
            xmlData = objclsUtility.getuploaddocument(Userid, 6, "", "", "", "", "", ctxtClientCode.Text.Trim, "", "", "", ERP_Client)
            xmlWantData = xml_data_to_table(xmlData, xmlRootAtt, xmlChildAtt, xmlChildNodeAtt(0), TransactionAuth, ERP_Client)
            grConClientList.DataSource = Nothing
            ' Removing the old columns lets the grid build its columns from this table's fields
            ' instead of keeping the layout of the document loaders.
            grVwClientList.Columns.Clear()
            If Not xmlWantData Is Nothing Then
                Select Case xmlWantData.Rows.Count
                    Case Is > 0
                        objRes.Dispose()
                        grConClientList.DataSource = xmlWantData
                        grVwClientList.OptionsBehavior.Editable = False
                        grVwClientList.Columns(COL_SNO).Visible = False
                        GridViewSetting(grVwClientList)

                        GridFormatting(grVwClientList)
                    Case Else
                        objRes.Dispose()
                        Dim objResult As DialogResult = XtraMessageBox.Show("No Records Found", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        grConClientList.DataSource = Nothing
                End Select
            Else
                objRes.Dispose()
            End If
        Catch ex As Exception
            objRes.Dispose()
            ErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Refresh disables itself after every load, whether the result was full, empty or failed,
    ''' because each loader catches and reports its own errors.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        If Activity = "ONLINE" Then
            If chkEkycDoc.Checked = True Then
                FillEkycDetails()
                cmdRefresh.Enabled = False
            Else
                FillGridDetails()
                cmdRefresh.Enabled = False
            End If
        Else
            FillModifyGridDetails()
            cmdRefresh.Enabled = False
        End If
    End Sub
End Class
