' Lets a user pick a debarred-client XML file, preview it in an embedded browser and import it:
' the file is copied to the local output folder, sent by FTP, and a database procedure is run
' whose loaded rows are then shown in a grouped grid. The picker writes the chosen path into the
' edit box, and the import reads it back through XmlFileInfo, so the box text at import time
' decides which file is sent. Validation must run before the import because it fills FirmNumber,
' which the procedure call passes on. The third tab lists earlier import details, and the form
' closes only through the confirmed Exit toolbar command. Option Compare Text makes every = and <>
' string test below case-insensitive.
Option Compare Text

Imports System.IO
Imports CCMUpdate
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Class FrmDalvezoImpDebarred

    ''' <summary>
    ''' Builds the Excel and Exit toolbar items in the Load handler; their item names must match the
    ''' cases in BarManager1_ItemClick.
    ''' </summary>
    Dim moldToolBar As New LDToolBar

    ''' <summary>
    ''' Filled only by GetCurrentFirm and sent to the import procedure; an empty value stops the
    ''' import.
    ''' </summary>
    Dim FirmNumber As String
    Dim ccmToolTip As New CCMToolTipCtrl

    ''' <summary>
    ''' Set only when the user confirms Exit; FormClosing cancels every close while it is False.
    ''' </summary>
    Dim mbFormClose As Boolean
    Dim lcFileName As String
    Dim pcSourceFile As String
    ''' <summary>
    ''' Local copy of the import file, built as the output folder plus the bare file name.
    ''' </summary>
    Dim pcTargetFile As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        OnInitialize()
    End Sub

    Private Sub OnInitialize()
        Try
            ' Starts the preview blank; errors go to CatchOperations with no owner form because
            ' the form is not shown yet.
            WebBroFileContent.DocumentText = String.Empty
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub FrmDalvezoImpDebarred_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Tex As New ArrayList

        ' The text after $ is passed to LD_ToolBar unchanged, alongside the caption with its &
        ' access key.
        Tex.Add("Ex&cel" & "$0")
        Tex.Add("E&xit" & "$1")

        moldToolBar.LD_ToolBar(Me, BarManager1, Bar1, Tex)

        Me.Left = 0
        Me.Top = 0
        ' Places the form at the screen origin and maximizes it on every load.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Dim mcfile As String = String.Empty
    ''' <summary>
    ''' One dialog instance is kept as a field and shared by every click of the edit box button.
    ''' </summary>
    Dim FileDialog As New OpenFileDialog
    Private Sub butedit_ImportFile_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles butedit_ImportFile.ButtonClick

        Try
            If FileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                butedit_ImportFile.Text = FileDialog.FileName
                lcFileName = FileDialog.FileName

                ' The preview loads before the empty-name check; LoadFileInBrowser returns early
                ' on an empty name, so the order is harmless.
                LoadFileInBrowser(FileDialog.FileName)

                If FileDialog.FileName = "" Then
                    Exit Sub
                End If

                ' mcfile is set here when a file is picked and again at import from the edit box;
                ' the procedure call and the local copy both use it.
                mcfile = FileDialog.SafeFileName
                pcSourceFile = lcFileName
                ' For example, a folder of C:\Out and a picked file of list.xml give
                ' C:\Out\list.xml.
                pcTargetFile = generalmodule.gcLocalOutPutFolder & "\" & mcfile

                FileCopy(pcSourceFile, pcTargetFile)

            End If
        Finally
            FileDialog.Dispose()
        End Try

    End Sub

    Private Sub LoadFileInBrowser(fileFullName As String)
        ' Clearing first means a missing or empty path leaves a blank preview rather than the
        ' previous file.
        WebBroFileContent.DocumentText = String.Empty

        If String.IsNullOrEmpty(fileFullName) Then
            Return
        End If

        If File.Exists(fileFullName) = False Then
            Return
        End If

        ' Switches to the content tab so the user sees the file as it loads.
        XtraTabControl1.SelectedTabPage = TabPgFileContent
        WebBroFileContent.Navigate(fileFullName)

    End Sub

    Private Sub but_Import_Click(sender As Object, e As EventArgs) Handles but_Import.Click

        Try
            Dim targetcol As String = ""
            If ValidateBeforeImport() = False Then
                Exit Sub
            End If

            ' The Finally block hides this wait form on every exit path, including the early
            ' Return after a failed transfer.
            WaitForm.Instance("Importing...", Me) = True

            mcfile = XmlFileInfo.Name
            pcTargetFile = generalmodule.gcLocalOutPutFolder & "\" & mcfile
            ' Skips the copy when the box already points at the target file, so the file is never
            ' copied onto itself; the case-insensitive compare also catches paths that differ only
            ' in letter case.
            If XmlFileInfo.FullName <> Path.GetFullPath(pcTargetFile) Then
                FileCopy(XmlFileInfo.FullName, pcTargetFile)
            End If

            Ftptransfer(gcLocalOutPutFolder, mcfile)

            ' Val reads the leading number of the port text and yields 0 for non-numeric text, so
            ' " 21 " becomes 21.
            If Ftp_Transfer(XmlFileInfo.FullName, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") = False Then
                ZensatroShowMessage("Unable to transfer Xml file through ftp.", Nothing, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Me)
                Return
            End If
            Dim lcReturnMsg As String
            ' Runs only after a successful transfer, because the procedure reads the file by name
            ' from the DOCUMENT directory.
            CallProcedure(lcReturnMsg, targetcol)

            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            WaitForm.Instance("Loading...", Nothing) = False
        End Try

    End Sub

#Region " Methods:Helper "

    ''' <summary>
    ''' This is rebuilt from the edit box text on every read, so it follows later edits to the box,
    ''' and mcfile is taken from it when the import starts.
    ''' </summary>
    Public ReadOnly Property XmlFileInfo() As FileInfo
        Get
            Return New FileInfo(butedit_ImportFile.Text)
        End Get
    End Property

    Private Sub GetCurrentFirm()

        Try
            Dim dt As DataTable

            Dim lcString As String
            ' Max over the join always returns one row; it holds DBNull when the default firm is
            ' missing from tblparameter or has no match in tblfirmcreation over the cmldlink link.
            lcString = "select  nvl(max(cdefaultfirm),null) "
            lcString = lcString & "  from tblparameter "
            lcString = lcString & " inner join tblfirmcreation@cmldlink on tblparameter.cdefaultfirm = " & "                                       " & "tblfirmcreation.cuserfirmcode "

            dt = GetDataTable(lcString)

            If dt Is Nothing Or IsDBNull(dt) Then
                XtraMessageBox.Show("Firm Number Cannot be left Blank.")
            End If
            ' On DBNull the method exits with FirmNumber still empty, which makes
            ' ValidateBeforeImport return False.
            If IsDBNull(dt.Rows(0)(0)) Then
                XtraMessageBox.Show("Default Firm not present in parameter or Default Firm not present in LD.")
                Exit Sub
            End If
            If dt.Rows(0)(0) <> "" Then
                FirmNumber = CheckForNull(Of String)(dt.Rows(0)(0))

            Else
                XtraMessageBox.Show("Firm Number Cannot be left Blank.")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Function ValidateBeforeImport() As Boolean
        ' Both checks use the trimmed box text, and each failure shows a tooltip on the edit box
        ' instead of a message box.
        If String.IsNullOrEmpty(butedit_ImportFile.Text.Trim) Then
            ccmToolTip.ShowToolTip(butedit_ImportFile, "Select import file to begin.", SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If File.Exists(butedit_ImportFile.Text.Trim) = False Then
            ccmToolTip.ShowToolTip(butedit_ImportFile, "File Path selected is not proper.", SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' Reset so that a firm number left from an earlier import cannot pass validation when this
        ' lookup fails.
        FirmNumber = String.Empty
        GetCurrentFirm()
        If String.IsNullOrEmpty(FirmNumber) Then
            Return False
        End If
        Return True

    End Function

    Private Function CallProcedure(ByRef lcReturnMsg As String, ByRef lcstrng As String) As Boolean
        Dim lArrInputs As New System.Collections.ArrayList

        With lArrInputs
            ' Each entry is a parameter name followed by ¥-separated fields; only the trailing
            ' values vary, taken from mcfile, FirmNumber and gcUserId.
            .Add("oresult¥O¥C¥")
            .Add("icXmlFileName¥I¥C¥" & mcfile)
            .Add("icXmlDirectory¥I¥C¥DOCUMENT")
            .Add("icFirmnumber¥I¥C¥" & FirmNumber)
            .Add("icResponseFileName¥I¥C¥ ")
            .Add("icUserName¥I¥C¥" & gcUserId)
        End With
        Dim lcOutPut As String
        lcOutPut = ""
        lcOutPut = LD_ExecProcedure("zensatro.PK_DebarredXmlImport.SP_ReadXML", lArrInputs, gcUserId, gcUserPass, gcDataString(0), 1)

        ' A result starting with 99 is shown without those two characters and the loaded rows are
        ' then displayed; any other result is shown in full and the grid is cleared.
        If lcOutPut.Substring(0, 2) = "99" Then
            ZensatroShowMessage(lcOutPut.Substring(2), "ZENSATRO_DalvezoImporting", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)

        Else
            ZensatroShowMessage(lcOutPut, "ZENSATRO_DalvezoImporting", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
            GrConDalvezoImport.DataSource = Nothing
            Exit Function
        End If

        WaitForm.Instance("Loading...", Nothing) = False
        Dim lcSql As String = ""
        Dim dt As New DataTable

        ' The column aliases here are the captions used below to size and group the grid columns,
        ' so renaming one here requires the same change below.
        lcSql = lcSql & " select '100%' as ""Percentage"" , a.DATAID,a.clientname as ""Client Name"", "
        lcSql = lcSql & " a.clientcode as ""Client Code"","
        lcSql = lcSql & " a.branchcode as ""Branch Code"","
        lcSql = lcSql & " a.firmnumber as ""Firm"","
        lcSql = lcSql & " a.pannumber as ""Pan Number"","
        lcSql = lcSql & " a.passportnumber as ""Passport Number"","
        lcSql = lcSql & " a.address1 as ""Address1"","
        lcSql = lcSql & " a.address2 as ""Address2"","
        lcSql = lcSql & " a.address3 as ""Address3"","
        lcSql = lcSql & " a.city as ""City"","
        lcSql = lcSql & " a.state as ""State"","
        lcSql = lcSql & " a.country as ""Country"","
        lcSql = lcSql & " a.pin as ""Pin"","
        lcSql = lcSql & " a.primaryemail as ""Primary Email"","
        lcSql = lcSql & " a.secondaryemail as ""Secondary Email"","
        lcSql = lcSql & " a.mobileno as ""Mobile No"","
        lcSql = lcSql & " a.DOB as ""DOB"","
        lcSql = lcSql & " a.stdisdcode as ""STD-ISD COde"","
        lcSql = lcSql & " a.tel1 as ""Tel1"","
        lcSql = lcSql & " a.tel2 as ""Tel2"","
        lcSql = lcSql & " a.tel3 as ""Tel3"","
        lcSql = lcSql & " a.fax as ""Fax"","
        lcSql = lcSql & " a.activationdate as ""Action Date"","
        lcSql = lcSql & " a.activationstatus as ""Activation Status"","
        lcSql = lcSql & " a.MODIFIEDDT as ""Modified Date"" "
        ' Reads every row of the temporary table the procedure fills, with Percentage fixed at
        ' 100% for each row.
        lcSql = lcSql & " from TBLTEMPCCMIMPDEBARRED a"

        dt = GetDataTable(lcSql)

        GrConDalvezoImport.DataSource = dt
        XtraTabControl1.SelectedTabPage = TabPgTable
        GrVwDalvezoImport.Columns("Client Code").Width = 150
        GrVwDalvezoImport.Columns("Client Name").Width = 250
        GrVwDalvezoImport.Columns("Branch Code").Width = 250
        GrVwDalvezoImport.Columns("Firm").Width = 150
        GrVwDalvezoImport.Columns("Pan Number").Width = 150
        GrVwDalvezoImport.Columns("Passport Number").Width = 150
        GrVwDalvezoImport.Columns("Address1").Width = 150
        GrVwDalvezoImport.Columns("Address2").Width = 150
        GrVwDalvezoImport.Columns("Address3").Width = 150
        GrVwDalvezoImport.Columns("City").Width = 150
        GrVwDalvezoImport.Columns("State").Width = 150
        GrVwDalvezoImport.Columns("Country").Width = 150
        GrVwDalvezoImport.Columns("Pin").Width = 150
        GrVwDalvezoImport.Columns("Primary Email").Width = 150
        GrVwDalvezoImport.Columns("Secondary Email").Width = 150
        GrVwDalvezoImport.Columns("Mobile No").Width = 150
        GrVwDalvezoImport.Columns("DOB").Width = 150
        GrVwDalvezoImport.Columns("STD-ISD COde").Width = 150
        GrVwDalvezoImport.Columns("Tel1").Width = 150
        GrVwDalvezoImport.Columns("Tel2").Width = 150
        GrVwDalvezoImport.Columns("Tel3").Width = 150
        GrVwDalvezoImport.Columns("Fax").Width = 150
        GrVwDalvezoImport.Columns("Action Date").Width = 150
        GrVwDalvezoImport.Columns("Activation Status").Width = 150
        ' Groups nest in this order: client name, then date of birth, then modified date;
        ' ExpandAllGroups opens every group so all rows stay visible.
        GrVwDalvezoImport.Columns("Client Name").GroupIndex = 0
        GrVwDalvezoImport.Columns("DOB").GroupIndex = 1
        GrVwDalvezoImport.Columns("Modified Date").GroupIndex = 2
        GrVwDalvezoImport.ExpandAllGroups()
        Return True
    End Function


#End Region


    Private Enum ImportType
        QuaverexImport
    End Enum

    Private Sub XtraTabControl1_Click(sender As Object, e As EventArgs) Handles XtraTabControl1.Click
        ' Index 2 is the third tab page; the history query reruns on every click of the tab
        ' control while that page is selected.
        If XtraTabControl1.SelectedTabPageIndex = 2 Then
            Dim lcSql As String = ""
            Dim dt As New DataTable

            lcSql = " select User_Name as ""User Name"",File_Name as ""File Name"",Dt_Consolited as ""Dt Consolited"",to_Char(Export_Date,'DD-MM-YYYY HH24:MI:SS') as ""Export Date"" from tblccmDbUDet "
            dt = GetDataTable(lcSql)
            ' The grid is bound only when rows come back, so an empty result leaves whatever the
            ' grid showed before.
            If dt.Rows.Count > 0 Then
                GrConDetails.DataSource = dt
                GrVwDetails.Columns("User Name").Width = 200
                GrVwDetails.Columns("File Name").Width = 200
                GrVwDetails.Columns("Dt Consolited").Width = 200
                GrVwDetails.Columns("Export Date").Width = 200
            End If
        End If
    End Sub

    Private Sub BarManager1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManager1.ItemClick
        Select Case e.Item.Name
            Case "Excel"
                FrmExcel()
            Case "Exit"
                FrmExit()
        End Select
    End Sub

    Private Sub FrmExcel()
        Try
            ' Exports the import results grid, not the details grid.
            FrmSpreadSheet.ShowDocument(GrVwDalvezoImport, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    Private Sub FrmExit()
        Try

            Dim lcReply As DialogResult
            lcReply = XtraMessageBox.Show("Do You want to Exit", "ZENSATRO -Dalvezo Import", MessageBoxButtons.YesNo)

            If lcReply = Windows.Forms.DialogResult.Yes Then
                mbFormClose = True

                ' Re-enables the main menu entries on frmMenu before closing.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .MnuDebarredFileImport.Enabled = True

                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmDalvezoImpDebarred_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            If mbFormClose = False Then
                ' Blocks closes from the window's close button or any other source until FrmExit
                ' has set the flag.
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub hylnkSampleFile_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        ' Item1 is used as the success flag and Item2 as the path of the saved sample, which is
        ' then previewed.
        Dim result = New DalvezoImportSampleXml().SaveDalvezoImportSample("Deb")
        If result.Item1 Then
            LoadFileInBrowser(result.Item2)
        End If
    End Sub

    Private Sub butedit_ImportFile_ButtonClick_1(sender As Object, e As ButtonPressedEventArgs)

    End Sub
End Class
