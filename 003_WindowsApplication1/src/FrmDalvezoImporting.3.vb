' Lets the user pick an XML import file by dialog, drag-drop or typed path, previews it in a
' browser tab, and starts the import, claim submission and response download. Every way of
' choosing a file ends in UpdateWebbrowserXML, which blanks the preview and then shows the file
' only if it exists. The parameter panel and its combo boxes reload clients, then users, then the
' statistics grid in that order. Closing must be confirmed; on Yes the main menu's import item is
' enabled again. Text comparison mode makes string checks such as MenuRights(16) = "True" ignore
' case.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports System.ServiceModel
Imports CCMService.Authentication
Imports System.Text.Json
Imports Renci.SshNet
Imports System.Drawing
Imports DevExpress.Utils.Frames

Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds a new FileInfo from the editor's current text on each read. It does not check that
    ''' the file exists, and an empty path makes the FileInfo constructor throw.
    ''' </summary>
    Public ReadOnly Property XmlFileInfo As System.IO.FileInfo
        Get
            Return New System.IO.FileInfo(butedit_ImportFile.Text)
        End Get
    End Property


    Private Sub FrmDalvezoImporting_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub FrmDalvezoImporting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Yes re-enables the main menu entry so the form can be opened again. No cancels the close
        ' and keeps the form open.
        If (XtraMessageBox.Show([CCMResources].XpsEnableMsg, Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
            frmMain.mnuImpDalvezoXml.Enabled = True

            Me.Dispose(True)
            Me.Close()
        Else
            e.Cancel = True
        End If
    End Sub
    Private Sub FrmDalvezoImporting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape acts only while the download button is enabled. After a confirmed prompt it
        ' resets the form through clearfrm.
        If (e.KeyCode = Keys.Escape And but_downloadResp.Enabled = True) Then
            If ShowMessageBox("Are you sure you wish to Cancel?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = Windows.Forms.DialogResult.No Then
                Return
            End If
            clearfrm()

        End If
    End Sub

    Private Sub FrmDalvezoImporting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The integer 0 is converted to text, so both counters start at "0".
        lblRejectcount.Text = 0
        lblSuccesscount.Text = 0
        ' The same MenuRights(16) flag controls whether both RadioGrpImportInv and chkModifiedFlag
        ' are shown.
        If (MenuRights(16) = "True") Then
            RadioGrpImportInv.Visible = True
        End If
        tbpagAutoDelLog.PageVisible = True
        ' Both pickers start at FinStartdt. The formatted string is converted back to a date, so
        ' the first range covers that single day.
        ddpfromdt.DateTime = Format(FinStartdt, "dd/MMM/yyyy")
        ddptodt.DateTime = Format(FinStartdt, "dd/MMM/yyyy")
        If (Not MenuRights(16) = "True") Then
            chkModifiedFlag.Visible = False
        Else
            chkModifiedFlag.Visible = True
        End If
    End Sub

    Private Sub FrmDalvezoImporting_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Hides the shared wait form only once this form is on screen.
        WaitForm.Instance.setVisible(False)
    End Sub

    Private Sub txt_RespFile_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_RespFile.KeyDown
        If e.KeyCode = Keys.Enter Then
            ImportData()
        End If
    End Sub

    Private Sub butSubmit_Click(sender As Object, e As EventArgs) Handles butSubmit.Click
        SubmitXMLClaims()
    End Sub

    ''' <summary>
    ''' The Finally block disposes the dialog even if previewing the chosen file throws.
    ''' </summary>
    Private Sub butedit_ImportFile_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles butedit_ImportFile.ButtonClick
        Dim ofd As New OpenFileDialog()
        Try
            Dim result = ofd.ShowDialog()
            Select Case result
                Case Windows.Forms.DialogResult.OK
                    butedit_ImportFile.Text = ofd.FileName
                    UpdateWebbrowserXML(ofd.FileName)
            End Select
        Finally
            ofd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Only the first dropped path is used and any further files are ignored.
    ''' </summary>
    Private Sub butedit_ImportFile_DragDrop(sender As Object, e As DragEventArgs) Handles butedit_ImportFile.DragDrop
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Return
        End If

        Dim filePaths As String()

        filePaths = CType(e.Data.GetData(DataFormats.FileDrop), String())

        butedit_ImportFile.EditValue = filePaths(0)
        UpdateWebbrowserXML(butedit_ImportFile.EditValue)

    End Sub

    Private Sub butedit_ImportFile_DragEnter(sender As Object, e As DragEventArgs) Handles butedit_ImportFile.DragEnter
        ' Shows the copy cursor only for file-list drags; any other data gets no drop effect.
        e.Effect = IIf(e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None)
    End Sub

    ''' <summary>
    ''' Uses the form's own fileDlgXml rather than a new dialog, so its settings carry over between
    ''' uses.
    ''' </summary>
    Private Sub butedit_ImportFile_ButtonClick_1(sender As Object, e As ButtonPressedEventArgs)
        If fileDlgXml.ShowDialog() = Windows.Forms.DialogResult.OK Then
            butedit_ImportFile.EditValue = fileDlgXml.FileName
            UpdateWebbrowserXML(butedit_ImportFile.EditValue)
        End If
    End Sub


    Private Sub butedit_ImportFile_KeyDown(sender As Object, e As KeyEventArgs) Handles butedit_ImportFile.KeyDown
        If e.KeyCode = Keys.Enter Then
            UpdateWebbrowserXML(butedit_ImportFile.EditValue)
        End If

    End Sub

    Private Sub hylnkSampleFile_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        ' The save returns a tuple: Item1 is the success flag and Item2 is the saved path, which
        ' is then previewed.
        Dim tplSave = New DalvezoImportSampleXml().SaveDalvezoImportSample(Nothing)

        If tplSave.Item1 = True Then
            UpdateWebbrowserXML(tplSave.Item2)
        End If


    End Sub

    Private Sub but_Import_Click(sender As Object, e As EventArgs) Handles but_Import.Click
        ' Statuscount runs after ImportData so the counters show the import's outcome.
        ImportData()
        Statuscount()
    End Sub

    Private Sub but_downloadResp_Click(sender As Object, e As EventArgs) Handles but_downloadResp.Click
        DownloadDalvezoResponses()
    End Sub
    Private Sub dckpnl_Parameter_Expanded(sender As Object, e As DockPanelEventArgs) Handles dckpnl_Parameter.Expanded
        ' Clients load before users so the user list matches the selected client. The grid loads
        ' last, using both selections.
        FillClients()
        FillUsers()
        filltheGrid(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' A new client can change the valid users, so users are reloaded before the grid.
    ''' </summary>
    Private Sub cboClientCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboClientCode.SelectedIndexChanged
        FillUsers()
        filltheGrid(Nothing, Nothing)

    End Sub

    Private Sub cboUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUser.SelectedIndexChanged
        filltheGrid(Nothing, Nothing)
    End Sub

    Private Sub butRefresh_Click(sender As Object, e As EventArgs) Handles butRefresh.Click
        FillClients()
        FillUsers()
        filltheGrid(Nothing, Nothing)
    End Sub

    Private Sub grVwImportStats_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles grVwImportStats.PopupMenuShowing
        If Not (e.Menu Is Nothing) Then
            ' The Excel export item is enabled only when the grid's data table has at least one
            ' row.
            Dim itemexpand As New DXMenuItem("Export to Excel", New EventHandler(AddressOf ExportGridViewToExcel), ImageCollectionNewM.Images(0))
            Dim visible As Boolean = False
            If Not grconImportStats.DataSource Is Nothing Then
                If (TryCast(grconImportStats.DataSource, DataTable).Rows.Count > 0) Then
                    visible = True
                End If
            End If

            itemexpand.Enabled = visible

            Dim intindex = DirectCast(e.Menu, DXSubMenuItem).Items.Add(itemexpand)

        End If
    End Sub

    Private Sub ExportGridViewToExcel(sender As Object, e As EventArgs)
        [clsCommon].ExportGridToExcelnew(grVwImportStats, Me, True, Nothing, Nothing, False, False, False)
    End Sub


    Private Sub barbut_Exit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Exit.ItemClick
        Me.Close()
    End Sub

    Private Sub barbut_Excel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Excel.ItemClick
        [clsCommon].ExportGridToExcelnew(grVwImportStats, Me, True, Nothing, Nothing, False, False, False)
    End Sub


    Private Sub UpdateWebbrowserXML(ImportFile As String)
        ' Clearing first means an empty or missing path leaves a blank preview rather than the
        ' previous file.
        webbrwXmlData.DocumentText = String.Empty
        If (String.IsNullOrEmpty(ImportFile)) Then
            Return
        End If
        If (Not System.IO.File.Exists(ImportFile)) Then
            Return
        End If
        ' Switches to the file tab before navigating so the preview is visible.
        tabctrl_Stats.SelectedTabPage = tabpgFile
        webbrwXmlData.Navigate(ImportFile)
    End Sub

    Private Sub Initialize()
        ' Creates the tooltip and file-transfer helpers, moves the form to the top-left, and sets
        ' grid fonts and grouping before clearfrm resets the inputs.
        Try
            _ctrlToolTip = New CCMToolTipCtrl()
            fileTransfer = New CCMFileTransfer()
            Me.Location = New Point(0, 0)

            SetFontsOnTheGrid(Me.grVwImportStats)

            Me.grVwImportStats.OptionsCustomization.AllowGroup = True

            clearfrm()

        Catch ex As Exception
            ' A failure is logged and reported to the user instead of being passed up to the
            ' caller.
            Logger.WriteLog(LogCategory.Error, ex.Message)
            ReportError(ex, Me)
        End Try
    End Sub
End Class
