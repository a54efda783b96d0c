' The form takes a debarred-list file, copies it into the lffpathgeneration folder, runs a
' database import procedure on it and shows the results in grids. The Import click runs
' blnValidateIFData, which calls lmasgetcitationid to set activecitationid; it then checks the
' file format and calls blnDalvezoData, which passes that id and FileImportPath to the procedure
' and binds the rows it fetches. objclientmaster builds the queries for mode 1 (citation id), mode
' 2 (imported rows) and mode 3 (the third tab). The form can only be closed through FnClose.
' Option Compare Text makes every "=" and "<>" string comparison here case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports System.IO
Imports DevExpress.XtraEditors

Namespace Global.A
Partial Friend Class DalvezoImportDebarred
    Inherits DevExpress.XtraEditors.XtraForm


    Private Enum enumColspan
        Total = 0
    End Enum
    Dim objTool As New WindowsApplication1.LDToolBar
    ''' <summary>
    ''' Holds an empty string until lmasgetcitationid fills it; blnValidateIFData stops the import
    ''' while it is empty, and blnDalvezoData sends it as the fourth procedure parameter.
    ''' </summary>
    Dim activecitationid As String
    Dim ToolTipControl As WindowsApplication1.CCMToolTipCtrl = New WindowsApplication1.CCMToolTipCtrl()
    ''' <summary>
    ''' FormClosing cancels every close while this is False; only FnClose sets it to True, and only
    ''' after the user answers Yes.
    ''' </summary>
    Dim clsfrmclose As Boolean = False
    Dim SourcepathName As String
    Dim targetPathName As String
    Dim strtargetfile As String
    ''' <summary>
    ''' Holds only the file name, without its folder, so the target path is always rebuilt under
    ''' lffpathgeneration.
    ''' </summary>
    Dim FileImportPath As String = String.Empty
    Dim FileDlg As OpenFileDialog = New OpenFileDialog()

    ''' <summary>
    ''' Supplies query text through getreligerimpdebarred, chosen by its mode argument: 1, 2 or 3.
    ''' </summary>
    Dim objclientmaster As New TORVEDOR.clsClientMaster


    Public Sub New()
        InitializeComponent()
        ' Blanks the preview browser so nothing shows until a file is chosen.
        clearWebview()
    End Sub

    Private Sub clearWebview()
        Try
            Me.WebBroFileContent.DocumentText = String.Empty
        Catch ex As Exception
            MyCommon.ShowErrorMessage(ex, Nothing)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Builds the toolbar from the two constants, then pins the form to the top-left corner and
    ''' maximizes it.
    ''' </summary>
    Private Sub ProTechImport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim PasStrarr As New ArrayList()
        PasStrarr.Add(CFBGNRBGC)
        PasStrarr.Add(CFBGNFRMS)
        objTool.LD_ToolBar(Me, Me.BarManager1, Me.Bar1, PasStrarr)
        Me.Left = 0
        Me.Top = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub ButEdit_ImportFile_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles butedit_ImportFile.ButtonClick
        Try
            ' Fields change only when the dialog returns OK; on Cancel the previous path stays in
            ' the editor.
            If FileDlg.ShowDialog() = DialogResult.OK Then
                ' The import later reads this editor text, through SourceFilePath and
                ' blnValidateIFData, and not the dialog.
                butedit_ImportFile.Text = FileDlg.FileName
                SourcepathName = FileDlg.FileName
                getFileContentInWebview(FileDlg.FileName)

                If FileDlg.FileName = "" Then
                    Exit Sub
                Else
                    FileImportPath = FileDlg.SafeFileName
                    targetPathName = SourcepathName
                    ' For example, folder C:\imp and file list.xml give the target
                    ' C:\imp\list.xml.
                    strtargetfile = lffpathgeneration & "\" & FileImportPath

                    ' The file is copied when it is browsed, and the Import click copies it again.
                    FileCopy(targetPathName, strtargetfile)
                End If
            End If
        Finally
            FileDlg.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the preview, then loads the file into the browser only when the path is non-empty and
    ''' exists. The browse button and the sample link both use it to preview a file.
    ''' </summary>
    Private Sub getFileContentInWebview(ByVal unisysFolderPath As String)
        Me.WebBroFileContent.DocumentText = String.Empty
        If String.IsNullOrEmpty(unisysFolderPath) Then
            Return
        End If

        If Not File.Exists(unisysFolderPath) Then
            Return
        End If

        Me.XtraTabControl1.SelectedTabPage = Me.TabPgFileContent
        Me.WebBroFileContent.Navigate(unisysFolderPath)
    End Sub

    Private Sub but_Import_Click(sender As Object, e As System.EventArgs) Handles but_Import.Click
        Dim strstatus As String

        Try

            Dim blnvalidate As Boolean
            Dim format As String = ""
            'format
            blnvalidate = blnValidateIFData()
            If blnvalidate = False Then
                Exit Sub
            Else
                ' Every path after this point turns the wait form off: the format failure, the
                ' call after blnDalvezoData, and the Catch.
                WindowsApplication1.WaitForm.Instance("Please Wait Importing...", Me) = True
                ' SourceFilePath is read again from the editor text, and Name keeps only the file
                ' name for the target.
                FileImportPath = SourceFilePath.Name
                strtargetfile = lffpathgeneration & "\" & FileImportPath
                MyCommon.CreateDirectory(lffpathgeneration, FileImportPath) 'create the folder to keep transhist file
                ' Full paths are compared ignoring case, so a file that already sits in the target
                ' folder is not copied onto itself.
                If Not String.Equals(SourceFilePath.FullName, Path.GetFullPath(strtargetfile), StringComparison.OrdinalIgnoreCase) Then
                    FileCopy(SourceFilePath.FullName, strtargetfile)
                End If

                ' Validates the source file, not the copy, against the configured import type and
                ' the column count in GIMPORTCOLUMNS.
                If Not MyCommon.ValidateFileFormat(SourceFilePath.FullName, GIMPORTTYPE, Nothing, Nothing, CInt(GIMPORTCOLUMNS), "ImportFile") Then
                    WindowsApplication1.WaitForm.Instance("Please Wait Importing...", Nothing) = False
                    UserMessageBox("Import file is not in the expected format.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Exit Sub
                End If

                blnvalidate = blnDalvezoData(strstatus, format)

                ' On the failure path inside blnDalvezoData, the wait form is closed only here.
                WindowsApplication1.WaitForm.Instance("Please Wait Importing...", Nothing) = False
            End If
        Catch ex As Exception
            WindowsApplication1.WaitForm.Instance("Please Wait Importing...", Nothing) = False
            MyCommon.ShowErrorMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' A new FileInfo is created on each read, from whatever the editor holds at that moment.
    ''' </summary>
    Public ReadOnly Property SourceFilePath As FileInfo
        Get
            Return New FileInfo(Me.butedit_ImportFile.Text)
        End Get
    End Property


    ''' <summary>
    ''' Reads the first cell of the mode-1 query result into activecitationid. A Nothing table, a
    ''' DBNull cell or an empty cell shows a message and leaves the id empty. An empty table makes
    ''' Rows(0) throw, and the Catch reports it.
    ''' </summary>
    Private Sub lmasgetcitationid()
        Try
            'New functionality for citation id
            activecitationid = String.Empty
            Dim Strgetclientdebarredmasterdetails As String
            Strgetclientdebarredmasterdetails = objclientmaster.getreligerimpdebarred(FormMasterInsertFlag, 1, GISINTERFACE)
            Dim dt_masterinfor As DataTable = MyCommon.Fetch(Strgetclientdebarredmasterdetails, GISINTERFACE)
            If dt_masterinfor Is Nothing Or IsDBNull(dt_masterinfor) Then
                Dim msg = XtraMessageBox.Show("Import File format not expected format. Cannot proceed the Insert process.")
                Exit Sub
            End If
            If IsDBNull(dt_masterinfor.Rows(0)(0)) Then
                Dim msg = XtraMessageBox.Show("Import File format not expected format. Cannot proceed the Insert process.")
                Exit Sub
            End If
            If dt_masterinfor.Rows(0)(0) <> "" Then
                activecitationid = MyCommon.NullToString(Of String)(dt_masterinfor.Rows(0)(0))
            Else
                Dim msg = XtraMessageBox.Show("Import File format not expected format. Cannot proceed the Insert process.")
            End If
        Catch ex As Exception
            MyCommon.ShowErrorMessage(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Checks run in order: empty text, then a missing file (each shows a tooltip on the editor),
    ''' then the id lookup. It returns True only when all three pass.
    ''' </summary>
    Private Function blnValidateIFData() As Boolean
        If String.IsNullOrEmpty(butedit_ImportFile.Text.Trim) Then
            ToolTipControl.ShowToolTip(Me.butedit_ImportFile, "Browse File to Import", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If Not File.Exists(Me.butedit_ImportFile.Text.Trim) Then
            ToolTipControl.ShowToolTip(Me.butedit_ImportFile, "File does not exists", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' This has to run before blnDalvezoData, because it sets activecitationid, which is
        ' passed to the import procedure.
        lmasgetcitationid()
        If String.IsNullOrEmpty(activecitationid) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sends six parameters to ProDalvezoDirecDebarrdimport through clscmnfun: "1", the file name,
    ''' the literal "Item Number", the citation id, "1" and the insert flag. A reply that starts
    ''' with "1#" counts as success; for example "1#Done" shows "Done". Any other reply, Nothing
    ''' included, is shown whole, the grid is cleared and the function returns False. The two ByRef
    ''' parameters are never assigned here.
    ''' </summary>
    Private Function blnDalvezoData(ByRef strmasclientstatus As String, ByRef Importfilename As String) As Boolean
        Dim Itepam As New ArrayList
        With Itepam
            Itepam.Add("1")
            Itepam.Add(FileImportPath)
            Itepam.Add("Item Number")

            Itepam.Add(activecitationid)

            Itepam.Add("1")
            Itepam.Add(FormMasterInsertFlag)
        End With
        Dim errmsg As String = ""
        errmsg = clscmnfun(ProDalvezoDirecDebarrdimport, Itepam, FormMasterInsertFlag, CConPeppolRegister, GDBConnection(0), 1)

        If errmsg IsNot Nothing AndAlso errmsg.StartsWith("1#", StringComparison.Ordinal) Then
            'Check whether the Proc to execute successfully
            UserMessageBox(errmsg.Substring(2), "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        Else
            Dim Result = UserMessageBox(errmsg, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Me.GrConDalvezoImport.DataSource = Nothing
            Exit Function
        End If
        ' Turns the wait form off before the result query runs; the caller turns it off again.
        WindowsApplication1.WaitForm.Instance("Please Wait Importing...", Nothing) = False  'clear the wait form
        Dim strgetdebarredmasterdetails As String = ""
        Dim dt_masterdebarredinfor As New DataTable
        ' Mode 2 fetches the imported rows for the grid.
        strgetdebarredmasterdetails = objclientmaster.getreligerimpdebarred(FormMasterInsertFlag, 2, GISINTERFACE)

        dt_masterdebarredinfor = MyCommon.Fetch(strgetdebarredmasterdetails, GISINTERFACE)
        Me.GrConDalvezoImport.DataSource = dt_masterdebarredinfor
        Me.XtraTabControl1.SelectedTabPage = Me.TabPgTable
        ' These names must match the columns returned by the mode-2 query, because each width is
        ' set on the column looked up by name.
        Me.GrVwDalvezoImport.Columns("EntityName").Width = 150
        Me.GrVwDalvezoImport.Columns("Item Number").Width = 250
        Me.GrVwDalvezoImport.Columns("AKA").Width = 250
        Me.GrVwDalvezoImport.Columns("CountryName").Width = 150
        Me.GrVwDalvezoImport.Columns("ItemType").Width = 150
        Me.GrVwDalvezoImport.Columns("Reason").Width = 150
        Me.GrVwDalvezoImport.Columns("Sanction").Width = 150
        Me.GrVwDalvezoImport.Columns("Import Date").Width = 150
        Me.GrVwDalvezoImport.Columns("Applied On").Width = 150
        Me.GrVwDalvezoImport.Columns("Applied To").Width = 150
        Me.GrVwDalvezoImport.Columns("EffectiveDateFromAge").Width = 150
        Me.GrVwDalvezoImport.Columns("EffectiveDateToAge").Width = 150
        Me.GrVwDalvezoImport.Columns("AuthorizingSource").Width = 150
        Me.GrVwDalvezoImport.Columns("PartitionNo").Width = 150
        Me.GrVwDalvezoImport.Columns("Gender").Width = 150
        Me.GrVwDalvezoImport.Columns("Cross River Link").Width = 150
        Me.GrVwDalvezoImport.Columns("IsDistrictLevel1").Width = 150
        Me.GrVwDalvezoImport.Columns("IsDistrictLevel2").Width = 150
        Me.GrVwDalvezoImport.Columns("Unique Identifier").Width = 150
        Me.GrVwDalvezoImport.Columns("MasterID").Width = 150
        Me.GrVwDalvezoImport.Columns("IsActive").Width = 150

        ' Groups the rows by EntityName, then ItemType, then Import Date, and expands every group
        ' so no rows are hidden.
        Me.GrVwDalvezoImport.Columns("EntityName").GroupIndex = 0
        Me.GrVwDalvezoImport.Columns("ItemType").GroupIndex = 1
        Me.GrVwDalvezoImport.Columns("Import Date").GroupIndex = 2
        Me.GrVwDalvezoImport.ExpandAllGroups()
        Return True
    End Function


    ''' <summary>
    ''' Runs on every click of the tab control, but only while the third page (index 2) is selected,
    ''' and fetches mode 3 again each time.
    ''' </summary>
    Private Sub ctab_tabclick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XtraTabControl1.Click
        If Me.XtraTabControl1.SelectedTabPageIndex = 2 Then
            Dim strgetdetailwdexistdbdmasterdetails As String = ""
            Dim dt_getdetailwdexistdbdinfor As New DataTable
            strgetdetailwdexistdbdmasterdetails = objclientmaster.getreligerimpdebarred(FormMasterInsertFlag, 3, GISINTERFACE)
            dt_getdetailwdexistdbdinfor = MyCommon.Fetch(strgetdetailwdexistdbdmasterdetails, GISINTERFACE)
            ' An empty result leaves the grid bound to whatever it showed before.
            If dt_getdetailwdexistdbdinfor.Rows.Count > 0 Then
                Me.GrConDetails.DataSource = dt_getdetailwdexistdbdinfor
                Me.GrVwDetails.Columns("FirstName").Width = 200
                Me.GrVwDetails.Columns("LastName").Width = 200
                Me.GrVwDetails.Columns("EntityName").Width = 200
                Me.GrVwDetails.Columns("CountryName").Width = 200
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the item name; under Option Compare Text these matches ignore case.
    ''' </summary>
    Private Sub Bar1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManager1.ItemClick
        If e.Item.Name = "itmmnReport" Then
            FnPrintDalvezo()

        ElseIf e.Item.Name = "mnuExit" Then
            FnClose()
        End If
    End Sub

    Private Sub FnPrintDalvezo()
        Try
            ' Exports the import results grid.
            ffw_export(GrVwDalvezoImport, Me, True, Nothing, Nothing, False, False, False)
            Exit Sub

        Catch ex As Exception
            MyCommon.ShowErrorMessage(ex, Me)
        Finally

        End Try
    End Sub
    Private Sub FnClose()
        Try

            ' clsfrmclose has to be set before Close is called, or FormClosing would cancel the
            ' close.
            If XtraMessageBox.Show("Do you want to Exit?", "Confirm", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                clsfrmclose = True

                ' Re-enables these main-menu items before the form closes.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .MnuDebarredFileImport.Enabled = True
                End With

                Me.Close()
            End If
        Catch ex As Exception
            MyCommon.ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels every close that does not come through FnClose, including the window's own close
    ''' button.
    ''' </summary>
    Private Sub frmklkContractImportlkview_closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If clsfrmclose = False Then
                e.Cancel = True
            End If

        Catch ex As Exception
            MyCommon.ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub hylnkSampleFile_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        ' The call returns a tuple: Item1 tells whether the sample was saved under fpthgeneration,
        ' and Item2 is the path that gets previewed.
        Dim tpl = New WindowsApplication1.DalvezoImportSampleXml().SaveDalvezoImportSample(fpthgeneration)
        If tpl.Item1 Then
            getFileContentInWebview(tpl.Item2)
        End If
    End Sub

    Private Sub butedit_ImportFile_ButtonClick1(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)

    End Sub
End Class
End Namespace
