' Imports CKYC or document data. The user picks a file, the file is sent by FTP, a database
' procedure processes it, and the rows it returns are shown in the grid. cmbOption drives every
' step. Option 0 sends one file and runs SP_BULKCKYCIMPORT with a holder number. Options 1 and 2
' send every file in the chosen folder and run sp_BulkDocument with a modified flag. The file name
' saved when a file is picked is what both the import and the sample-file link pass on, so a file
' must be chosen first.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Threading

Public Class frmImportCkycData

    Dim mclstoolbar As LDToolBar
    Dim moLDViewGrid As DataTable
    ''' <summary>
    ''' Set to True only by the Exit button after the user confirms. Until then FormClosing cancels
    ''' every close attempt.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim moLdcommFunc As New LDcommonFunctions
    Dim ldconn As New LDconnection
    Dim Repchkselect As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Dim mThreadExport As System.Threading.Thread
    Dim lcSql1 As String = ""
    Dim mcThreadMsg As String = ""
    ''' <summary>
    ''' Holds the bare file name of the last file picked, with no folder. It is sent as icimportfile
    ''' by both the import and the sample-file request.
    ''' </summary>
    Dim mcfile As String
    Dim mcSourceFile As String
    Dim mcTargetFile As String
    Dim mcDoccumentdir As String
    ''' <summary>
    ''' Holds the host with the port attached. For example, host "ftp.x/" with port "21" gives
    ''' "ftp.x:21/". A blank port or "0" leaves the host unchanged.
    ''' </summary>
    Dim lcfthostname As String = ""
    Dim lcResult As String = ""
    Dim moThreadData As DataSet
    Dim mcThreadErrmsg As String = ""
    Dim loDataSet As New DataSet
    Dim lcTempTableName As String = ""
    Dim lnselectall As Integer = 0
    Dim selectcount As Integer
    Private Sub frmImportCkycData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' The window's close button is disabled on load. This check also stops Alt+F4 or any
            ' other close path unless cmdExit has set IsExiting first.
            If IsExiting = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmImportCkycData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            Me.AutoSize = False
            Me.KeyPreview = True
            Me.Top = 0
            Me.Left = 0
            Me.MaximizeBox = False


            If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then

                lcfthostname = Trim(gcHostname)
            Else
                lcfthostname = Trim(gcHostname).TrimEnd("/"c) + ":" + gcFTPportnumber.Trim + "/"

            End If

            ' Each combo starts on its first item, so the import and sample handlers can read a
            ' selection even before the user changes anything.
            cmbOption.SelectedIndex = 0
            cmbHolder.SelectedIndex = 0
            cmbRecordIDField.SelectedIndex = 0
            lblTrecno.Text = ""
            lblTSRecno.Text = ""

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try

            If XtraMessageBox.Show("Do You Want To Close", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                ' The menu item is turned back on here before closing, so the form can be opened
                ' again from the menu.
                frmMenu.mnuimpckycdata.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdFile_Click(sender As Object, e As EventArgs) Handles cmdFile.Click
        Try
            Dim filePath As String

            If frmMenu.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                If frmMenu.Cmdlg.FileName = "" Then Exit Sub

                ' For option 0, only the picked file is uploaded. Its full path is kept in
                ' mcSourceFile and its name in mcfile.
                If cmbOption.SelectedIndex = 0 Then

                    mcfile = frmMenu.Cmdlg.SafeFileName
                    mcSourceFile = frmMenu.Cmdlg.FileName
                    If mcfile = "" Then Exit Sub
                    ' Val of a blank port gives 0. The upload targets gcHostname directly, not the
                    ' port-qualified host built on load.
                    If Not Ftp_Transfer(mcSourceFile, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") Then

                        ZensatroShowMessage("Unable to transfer file through ftp.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Exit Sub
                    End If

                ElseIf cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2 Then

                    mcfile = frmMenu.Cmdlg.SafeFileName
                    If mcfile = "" Then Exit Sub

                    mcSourceFile = frmMenu.Cmdlg.FileName

                    ' The folder is taken from the directory part of the full path.
                    ' For example, C:\in\a.pdf gives C:\in.
                    mcDoccumentdir = Path.GetDirectoryName(mcSourceFile)

                    ' GetFiles lists only the top level of the folder. Every file there is
                    ' uploaded, not just the one picked, and the loop stops at the first failed
                    ' transfer. Files sent before that failure stay on the server.
                    Dim filePaths() As String = System.IO.Directory.GetFiles(mcDoccumentdir)

                    For Each filePath In filePaths

                        If Not Ftp_Transfer(filePath, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") Then

                            ZensatroShowMessage("Unable to transfer file through ftp.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Exit Sub
                        End If
                    Next



                End If


            End If




        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        Dim lnajResult As String
        Dim lcTempTable As String
        Dim lcTempTableName As String
        Dim loData As DataSet
        Dim lcSql As String
        Dim loDataSql As ArrayList
        Dim lcMessage As String
        Dim loDataTable As DataTable
        Try
            lcTempTable = ""
            loData = New DataSet
            lcSql = ""
            lcMessage = ""
            loDataTable = New DataTable
            lcTempTableName = "TBLTEMPRGRIMPDATA"
            ' The old result grid is cleared before asking, so stale rows never sit beside the new
            ' counts.
            grConMain.DataSource = Nothing
            grVwMain.Columns.Clear()
            Dim loPara As New ArrayList
            loDataTable = New DataTable
            loDataSql = New ArrayList

            lnajResult = XtraMessageBox.Show("Do You Want To Import", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)

            If lnajResult = vbYes Then

                If cmbOption.SelectedIndex = 0 Then

                    ' The query is passed with the procedure call, and the "¥FailTrades" suffix is
                    ' part of the text the helper receives. The record-ID column is titled with
                    ' the combo's text, for example "Terminal ID".
                    lcSql = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as """ + cmbRecordIDField.Text + """,tbltemprgrimpdata.cdata2 as ""Remark"" "
                    lcSql += " from " + lcTempTableName + "¥FailTrades"

                    loDataSql.Add(lcSql)
                    With loPara
                        .Add("oresult¥O¥C¥")
                        .Add("icimportfile¥I¥C¥" + mcfile)
                        .Add("inholder¥I¥N¥" + cmbHolder.Text.Trim)
                        ' Only the first letter of the record-ID choice is sent. For example,
                        ' "Back Office Code" gives "B", "Form Code" gives "F", and "PAN" gives
                        ' "P".
                        .Add("icrecordid¥I¥C¥" + cmbRecordIDField.Text.Trim.Substring(0, 1))
                        ' The "N" here marks a real import. The sample link sends "Y" with the
                        ' same other parameters.
                        .Add("icsamplefile¥I¥C¥N")

                    End With


                    loData = LD_ExecProcedureTemp("ZENSATRO.SP_BULKCKYCIMPORT", loPara, 1, loDataSql, lcMessage)
                ElseIf (cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2) Then

                    lcSql = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as """ + cmbRecordIDField.Text + """,tbltemprgrimpdata.cdata2 as ""Holder"",tbltemprgrimpdata.cdata3 as ""File Name"",tbltemprgrimpdata.cdata4 as ""Remark"" "
                    lcSql += " from " + lcTempTableName + "¥FailTrades"

                    loDataSql.Add(lcSql)
                    With loPara
                        .Add("oresult¥O¥C¥")
                        .Add("icimportfile¥I¥C¥" + mcfile)
                        .Add("icrecordid¥I¥C¥" + cmbRecordIDField.Text.Trim.Substring(0, 1))
                        .Add("icsamplefile¥I¥C¥N")
                        ' Options 1 and 2 send no holder. Instead they send Y or N from the
                        ' Modified check box.
                        .Add("icmodifiedflag¥I¥C¥" & IIf(chkModified.Checked, "Y", "N"))
                    End With


                    loData = LD_ExecProcedureTemp("ZENSATRO.sp_BulkDocument", loPara, 1, loDataSql, lcMessage)
                End If


                ' The message starts with a two-character code. Any code other than "99" shows the
                ' rest of the message as the only outcome and leaves the grid empty.
                If lcMessage.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcMessage.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                Dim lcArray() As String
                ' After "99", the text is split on "$". For example, "99Done$10$8" shows "Done",
                ' sets lblTrecno to 10 and sets lblTSRecno to 8, and then the first returned table
                ' fills the grid.
                lcArray = Split(lcMessage.Substring(2), "$")

                XtraMessageBox.Show(lcArray(0), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)

                lblTrecno.Text = lcArray(1)
                lblTSRecno.Text = lcArray(2)
                grConMain.DataSource = loData.Tables(0)

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub hylnkSampleFile_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        Dim lcData As String = Nothing
        Dim loPara As New ArrayList

        ' The sample request builds the same parameter list as the matching import branch. The
        ' only difference is icsamplefile "Y", and the call returns a string instead of a data
        ' set.
        If cmbOption.SelectedIndex = 0 Then

            With loPara
                .Add("oresult¥O¥C¥")
                .Add("icimportfile¥I¥C¥" + mcfile)
                .Add("inholder¥I¥N¥" + cmbHolder.Text.Trim)
                .Add("icrecordid¥I¥C¥" + cmbRecordIDField.Text.Trim.Substring(0, 1))
                .Add("icsamplefile¥I¥C¥Y")

            End With

            lcData = LD_ExecProcedure("ZENSATRO.SP_BULKCKYCIMPORT", loPara, gcUserId, gcUserPass, gcDataString(0), 1)
        ElseIf (cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2) Then
            With loPara
                .Add("oresult¥O¥C¥")
                .Add("icimportfile¥I¥C¥" + mcfile)
                .Add("icrecordid¥I¥C¥" + cmbRecordIDField.Text.Trim.Substring(0, 1))
                .Add("icsamplefile¥I¥C¥Y")
                .Add("icmodifiedflag¥I¥C¥" & IIf(chkModified.Checked, "Y", "N"))
            End With

            lcData = LD_ExecProcedure("ZENSATRO.sp_BulkDocument", loPara, gcUserId, gcUserPass, gcDataString(0), 1)
        End If
        ' A "99" prefix means the rest of the string is the sample content. Any other reply is
        ' ignored without a message.
        If lcData.Substring(0, 2) = "99" Then

            Dim lcstrfilename As String = String.Empty
            ' The file is named after the option text plus ".txt" and written into
            ' gcLocalOutPutFolder. Any file already there with that name is deleted first, so each
            ' click overwrites the last sample.
            Dim lcfilename As String = cmbOption.Text.Trim() & ".txt"
            Dim lcwrite As String
            Dim sw As StreamWriter

            lcwrite = lcData.Substring(2)
            lcstrfilename = gcLocalOutPutFolder & "/" & lcfilename
            Try
                If (File.Exists(lcstrfilename)) Then
                    File.Delete(lcstrfilename)
                End If

                sw = New StreamWriter(lcstrfilename, False)
                sw.WriteLine(lcwrite)
                sw.Close()
                ' Process.Start opens the text file with whatever program the shell links to .txt
                ' files.
                Process.Start(lcstrfilename)
            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End If

    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        ' Export runs only when the grid has rows, so nothing happens before a successful import.
        If grVwMain.RowCount > 0 Then
            Try
                FrmSpreadSheet.ShowDocument(grVwMain, Me, True, Nothing, Nothing, False, False, False)
            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End If
    End Sub

    Private Sub cmbOption_Validated(sender As Object, e As EventArgs) Handles cmbOption.Validated
        ' The record-ID list is rebuilt each time the option is validated, so "PAN" never stays in
        ' the list after switching back to option 0.
        cmbRecordIDField.Properties.Items.Clear()
        cmbRecordIDField.Properties.Items.Add("Back Office Code")
        cmbRecordIDField.Properties.Items.Add("Terminal ID")
        cmbRecordIDField.Properties.Items.Add("Form Code")
        If cmbOption.SelectedIndex = 0 Then
            cmbRecordIDField.SelectedIndex = 0
            chkModified.Visible = False
        ElseIf cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2 Then
            cmbRecordIDField.Properties.Items.Add("PAN")
            ' When gCompanyinfo(16) equals "0002", options 1 and 2 default to PAN. Otherwise they
            ' default to the first item, "Back Office Code".
            If gCompanyinfo(16) = "0002" Then
                cmbRecordIDField.Text = "PAN"
            Else
                cmbRecordIDField.SelectedIndex = 0
            End If
            ' The Modified check box is shown only for the options whose import and sample calls
            ' send icmodifiedflag.
            chkModified.Visible = True
        End If

    End Sub

End Class
