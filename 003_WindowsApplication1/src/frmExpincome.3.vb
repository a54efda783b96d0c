' Drives a form where the user picks a firm, a financial year and clients, marks which clients go
' into an income export, and then produces that export. The grid's lincludeinreports flags feed
' both the include/exclude counter and writetxtClientSelect, which writes the ticked outlet codes
' to a text file in gstrSDrive1. btnexport_Click needs that file first: it uploads the file,
' passes its name with the firm, client and year to clsDs.generateFile for sp_get_export_income,
' and then lets the user save the result elsewhere. Toolbar clicks and Ctrl shortcuts reach the
' same button handlers, and Escape resets the form after a prompt. Option Compare Text makes the
' string comparisons here ignore case.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Security
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.BonusSkins
Imports System.ServiceModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Spreadsheet
Imports DevExpress
Imports TORVEDOR

Partial Public Class frmExpincome
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Cleared to an empty string whenever btnnew_Click resets the form.
    ''' </summary>
    Private mDocuno As String
    Dim mdynotauth As Boolean
    Private gstrSQL, gpath, gFilename As String
    ''' <summary>
    ''' Import/export helper whose getexpincome call builds the client filter in LeCodeFilter.
    ''' </summary>
    Private impExp As TORVEDOR.clsImportExport
    ''' <summary>
    ''' Set to True by btnexport_Click when the user's chosen path differs from the generated file's
    ''' path.
    ''' </summary>
    Private aborted As Boolean
    ''' <summary>
    ''' Backing fields for the Object-typed FileNameExt and retrieveFile1 properties: the generated
    ''' file's path under gpath, and the path picked in Save As.
    ''' </summary>
    Private mFileNameExt As String
    Private mRetrieveFile1 As String
    Private mDataSet As System.Data.DataSet


#Region "Code for Search Client"

    ''' <summary>
    ''' btnexport_Click declares a local with the same name, so its parameter list never passes
    ''' through this property.
    ''' </summary>
    Private Property ArrayList As Object
    ''' <summary>
    ''' Counts rows of the bound DataTable whose lincludeinreports is True. It reads the table
    ''' rather than the view, so filtered-out rows still count. It returns 0 when nothing is bound
    ''' or the view shows no rows; for example, a 10-row table with 7 ticked gives 7.
    ''' </summary>
    Private Function GetCountRecordSelected() As Integer
        GetCountRecordSelected = 0
        If grconclientlst.DataSource IsNot Nothing And grvwclientlst.RowCount > 0 Then
            GetCountRecordSelected = (TryCast(grconclientlst.DataSource, DataTable).Rows.Cast(Of Object)().Select(Of DataRow)(Function(row) CType(row, DataRow)).[Where](Function(y) y("lincludeinreports") = True).Select(Of DataRow)(Function(x) x).Count())
        End If
    End Function

    ''' <summary>
    ''' Ticking "entire client" disables the single-client lookup. Unticking it enables the lookup
    ''' and reloads the client grid through RefreshGridClient.
    ''' </summary>
    Private Sub chkEditEntireClient_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireClient.CheckedChanged
        leClient.Enabled = Not chkEditEntireClient.Checked
        leClient.Refreshing()
        If chkEditEntireClient.Checked = False Then
            RefreshGridClient()
        End If


    End Sub
    ''' <summary>
    ''' The excluded figure is the table's row count minus GetCountRecordSelected; for example, 10
    ''' rows with 7 ticked reads "Include in Report = 7   Not in Report = 3".
    ''' </summary>
    Private Sub RefreshCountRecordSelected()
        Try
            ' With nothing bound, the label keeps its previous text.
            If Not IsNothing(grconclientlst.DataSource) Then
                Dim tmpTotalCount As Integer

                Dim mTotal, mTotal1 As Integer
                tmpTotalCount = TryCast(grconclientlst.DataSource, DataTable).Rows.Count
                mTotal = GetCountRecordSelected()
                mTotal1 = tmpTotalCount - mTotal
                lblselectedcount1.Text = String.Format("Include in Report = {0}   Not in Report = {1}", mTotal, mTotal1)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub Repochkld_CheckedChanged(sender As Object, e As EventArgs) Handles Repochkld.CheckedChanged
        ' Posting the editor and updating the row push the new tick into the DataTable, so the
        ' count below sees the new value rather than the old one.
        Dim res As Boolean = Me.grvwclientlst.PostEditor()
        Dim res1 As Boolean = Me.grvwclientlst.UpdateCurrentRow()
        ' The handler is detached while chkSelectAll2 is changed to mirror the rows, so
        ' chkSelectAll2_CheckedChanged does not run. It is reattached afterwards.
        RemoveHandler Me.chkSelectAll2.CheckedChanged, AddressOf chkSelectAll2_CheckedChanged
        ' Unticking any row always clears select-all.
        If Not TryCast(sender, CheckEdit).Checked Then
            chkSelectAll2.Checked = False
        ElseIf TryCast(sender, CheckEdit).Checked Then
            ' Select-all is ticked only when the included count equals the bound table's row count.
            If GetCountRecordSelected() = TryCast(grconclientlst.DataSource, DataTable).Rows.Count Then chkSelectAll2.Checked = True
        End If
        AddHandler chkSelectAll2.CheckedChanged, AddressOf chkSelectAll2_CheckedChanged

        RefreshCountRecordSelected()
    End Sub
    ''' <summary>
    ''' With "entire client" ticked, the client part stays empty. Otherwise it is GetItem's result
    ''' for the lookup text minus its last character. The filter comes from getexpincome with mode
    ''' 3, the selected year, the firm's company_name and the entire-client flag.
    ''' </summary>
    Private Function LeCodeFilter() As String
        Dim mfirm As String = leFirmname.filter_value
        Dim mBookyear As String = lefinyear.EditValue
        Dim mClient As String = leClient.filter_value
        Dim clientfilter As String = String.Empty
        Dim tmp_clientfilter As String = String.Empty
        Dim fileclientfilter As String = String.Empty
        If chkEditEntireClient.Checked = False Then
            tmp_clientfilter = GetItem(leClient.Text)
            ' An empty GetItem result makes Length - 1 negative, so Substring throws.
            tmp_clientfilter = tmp_clientfilter.Substring(0, tmp_clientfilter.Length - 1)
            fileclientfilter = String.Concat("", tmp_clientfilter, "export")
        End If

        clientfilter = impExp.getexpincome(GCONN, 3, mBookyear, leFirmname("finoutletname", "company_name"), tmp_clientfilter, chkEditEntireClient.Checked, conString)


        Return clientfilter
    End Function

#End Region

#Region " Toolbar Button Property "

    ''' <summary>
    ''' Compares e.Item.Name branch by branch and runs the first match; under Option Compare Text
    ''' the comparison ignores case.
    ''' </summary>
    Private Sub ToolbarItemClick(ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If e.Item.Name = "" Then
            mnurefresh()
        ElseIf e.Item.Name = "" Then
            mnuexport()
        ElseIf e.Item.Name = "" Then
            mnulayout()
        ElseIf e.Item.Name = "" Then
            mnuclose()
        End If
    End Sub
    ''' <summary>
    ''' These wrappers let toolbar routing reach the same handlers that the keyboard shortcuts call
    ''' directly.
    ''' </summary>
    Private Sub mnurefresh()
        btnrefresh_Click()
    End Sub
    Private Sub mnuexport()
        btnexport_Click()
    End Sub
    Private Sub mnulayout()
        btnlayout_Click()
    End Sub
    Private Sub mnuclose()
        btnclose_Click()
    End Sub
    Private Sub barmgr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ToolbarItemClick(e)
    End Sub

#End Region

#Region " Checking Key Press "

    ''' <summary>
    ''' Escape resets the form through btnnew_Click unless the answer is No; it does not close the
    ''' form. Ctrl+R refreshes, Ctrl+P exports, Ctrl+L opens the grid layout and Ctrl+X closes.
    ''' Other keys are ignored.
    ''' </summary>
    Private Sub CheckKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)


        If e.KeyCode.Equals(Keys.Escape) Then
            If ShowMessage("Are you sure to close this form ?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = Windows.Forms.DialogResult.No Then Exit Sub
            btnnew_Click()
        ElseIf e.Control = True Then
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.R
                    btnrefresh_Click()
                Case System.Windows.Forms.Keys.P
                    btnexport_Click()
                Case System.Windows.Forms.Keys.L
                    btnlayout_Click()
                Case System.Windows.Forms.Keys.X
                    btnclose_Click()
            End Select
        End If

    End Sub
#End Region

#Region " Private Sub and Function "

    ''' <summary>
    ''' Receives 0 or 1 from the select-all state, stored as text by implicit conversion.
    ''' </summary>
    Private Property mnselectall As String
    ''' <summary>
    ''' Name of the client list file that writetxtClientSelect writes; btnexport_Click uploads it
    ''' and sends it as sel_all.
    ''' </summary>
    Private Property mcfileClient As String
    ''' <summary>
    ''' Starts with "ok" on success; otherwise the text after the first two characters is shown as
    ''' the error.
    ''' </summary>
    Private mGenFileResult As String
    ''' <summary>
    ''' Stays False until the client file has been fully written, which gates the export.
    ''' </summary>
    Private mClientFileWritten As Boolean

    ''' <summary>
    ''' Values assigned to these Object-typed properties are converted to String when stored.
    ''' </summary>
    Private Property FileNameExt As Object
        Get
            Return mFileNameExt
        End Get
        Set(value As Object)
            mFileNameExt = value
        End Set
    End Property

    Private Property retrieveFile1 As Object
        Get
            Return mRetrieveFile1
        End Get
        Set(value As Object)
            mRetrieveFile1 = value
        End Set
    End Property

    Private Sub btnlayout_Click()
        Try
            clsGridLayout.ShowLayout(grvwclientlst, Me, True, Nothing, Text, False, False, False)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Any answer other than No closes the form. State is cleared, the year lookup's properties are
    ''' disposed, and the main menu entry is re-enabled. The form is then closed and disposed, and
    ''' finally the shared GCONN connection is closed.
    ''' </summary>
    Private Sub btnclose_Click()
        If ShowMessage("", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = Windows.Forms.DialogResult.No Then
        Else
            modispose = True
            mdynotauth = True
            gstrSQL = Nothing
            mDataSet = Nothing
            lefinyear.Properties.Dispose()
            frmMain.mnuexpincome.Enabled = True
            MyBase.Close()
            Dispose(modispose)
            GCONN.gcConn.Close()
        End If
    End Sub

    Private Sub btnexport_Click()
        Try
            If chkSelectAll2.Checked = False Then
                mnselectall = 0
            Else
                mnselectall = 1
            End If


            ' If writing the client file failed, the export stops here before anything is sent.
            writetxtClientSelect()
            If Not mClientFileWritten Then Return

            ' Only Yes proceeds; No and Cancel leave without exporting.
            Dim res As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to export data?", "Export" & Text(), MessageBoxButtons.YesNoCancel)
            Select Case res
                Case MsgBoxResult.Yes

                    ' A failed upload of the client file ends the export before the server-side
                    ' file is generated.
                    If UploadFile(gstrSDrive1, mcfileClient) = False Then
                        Return
                    End If
                    Dim ArrayList As New System.Collections.ArrayList
                    Dim resfirmname As String
                    ' The output name is "exportincome" followed by month, day, four-digit year
                    ' and ".txt".
                    Dim Myfile As String = "exportincome" & Format(Now, "MMddyyyy") & ".txt"
                    resfirmname = "export" & leFirmname("finoutletname", "company_name") & "export"
                    ' Parameters travel as "key:value" strings to generateFile, along with the
                    ' procedure name, host and credentials.
                    With ArrayList

                        .Add("COMPANY")
                        .Add("firmname:" & resfirmname) 'list only one firm name
                        .Add(String.Concat("client_code:", leClient.filter_value.Trim))
                        .Add("form_id:" & lefinyear.EditValue.Trim)
                        .Add("sel_all:" & mcfileClient)
                        .Add("connection_str:" & gconStr)
                        .Add("stored_procedure:" & 1)
                        .Add("actual_file:" & Myfile)
                    End With
                    mGenFileResult = clsDs.generateFile("sp_get_export_income", ArrayList, gServerHost1, gSshUid, gSshPwd(0), 1)
                    ' A result shorter than two characters makes Substring throw, and the error
                    ' reaches HandleException.
                    If mGenFileResult.Substring(0, 2) <> "ok" Then
                        Dim resError As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mGenFileResult.Substring(2), "Export" & Text(), MessageBoxButtons.OK)
                        Return
                    End If

                    ' The dialog starts in gstrSDrive1 with the generated name. Cancelling, or an
                    ' empty name, ends the export with the file left at its generated path.
                    With frmMain.Cmdlg
                        .Title = "Save As"
                        .InitialDirectory = gstrSDrive1
                        .FileName = Myfile
                        .CheckFileExists = False
                        .CheckPathExists = True
                        Dim resDlg As DialogResult = .ShowDialog
                        If resDlg <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    gFilename = frmMain.Cmdlg.SafeFileName
                    FileNameExt = gpath & Myfile
                    retrieveFile1 = frmMain.Cmdlg.FileName
                    If gFilename = "" Then Exit Sub
                    ' The paths are compared without regard to case. When the user picks another
                    ' location, the generated file is copied there and deleted once the copy succeeds. When the
                    ' paths match, it is left where it is.
                    If LCase(FileNameExt) <> LCase(retrieveFile1) Then
                        Dim resCopy As Boolean = CopyFile(FileNameExt, retrieveFile1)
                        If resCopy Then
                            Dim resDelete As Boolean = DeleteFile(FileNameExt)
                        End If
                        ' Set whenever the paths differ, even if the copy failed.
                        aborted = True
                    End If
                    Dim tmpstr As String
                    tmpstr = "File Created: " + FileNameExt + vbLf + retrieveFile1
                    Dim res1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, tmpstr, "Export" & Text())
                    Dim res2 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Process Completed", Text())
                    ArrayList.Clear()
            End Select
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Writes the outlet code of each included client to the client list file.
    ''' </summary>
    Private Sub writetxtClientSelect()
        Try
            mClientFileWritten = False
            Dim msg As String = ""
            Dim fields As String
            Dim strdirectory As String = ""
            ' The file name is "exportclient", then the csys1var value, month, day, four-digit
            ' year and ".txt".
            Dim strToday = csys1var()
            msg = Format(Now, "MMddyyyy") & ".txt"
            msg = strToday & msg
            mcfileClient = "exportclient" & msg
            ' Overwrites any file of that name in gstrSDrive1, using the system's default ANSI
            ' encoding.
            Using files As New StreamWriter(gstrSDrive1 & "\" & mcfileClient, False, System.Text.Encoding.Default)
            Dim tmp As Integer
            tmp = grvwclientlst.FocusedRowHandle
            ' Walks the view's rows, so the order follows the grid's sorting and rows hidden by a
            ' filter are skipped. Codes A01 and B02 yield the lines "A01," and "B02,".
            For i = 0 To (grvwclientlst.RowCount - 1)
                If grvwclientlst.GetRowCellValue(i, "lincludeinreports") = 1 Then
                    fields = ""
                    fields = fields & grvwclientlst.GetRowCellValue(i, "finoutletcode").ToString.Trim & ","

                    files.WriteLine(fields)
                End If
            Next

            ' The end# line is written even when no row is included, so an empty selection gives a
            ' file holding only that line.
            files.WriteLine("end#")
            files.Close()  '----- closing the file
            End Using
            ' Reached only after the file has been written and closed.
            mClientFileWritten = True

        Catch ex As Exception
            ' The error is shown here and not rethrown; btnexport_Click stops when the file was
            ' not written.
            Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End Try

    End Sub
    ''' <summary>
    ''' Clears the document number and the grid, disables the client lookup, then reloads and
    ''' focuses the firm lookup.
    ''' </summary>
    Private Sub btnnew_Click()

        Try
            mDocuno = ""
            ' If the box was unticked, this raises chkEditEntireClient_CheckedChanged, which
            ' already disables leClient.
            chkEditEntireClient.Checked = True
            grconclientlst.DataSource = Nothing
            leClient.Enabled = False
            leFirmname.Refreshing()
            leFirmname.Focus()

        Catch ex As Exception
            HandleException(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Focus goes to the firm lookup and then the year lookup, so the year lookup ends up focused.
    ''' </summary>
    Private Sub btncancel_Click()
        leFirmname.Enabled = True
        btnnew_Click()
        chkEditEntireClient.Checked = True
        Dim resFirm As Boolean = leFirmname.Focus()
        Dim resYear As Boolean = lefinyear.Focus()
    End Sub
#End Region

End Class
