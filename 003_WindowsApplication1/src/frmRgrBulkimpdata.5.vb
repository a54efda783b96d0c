' Handles the browse and confirm steps of a bulk data import. Browsing clears the result labels
' and chart, sets up the shared open-file dialog for Excel files, and records the chosen file's
' name, full path and target path. It then starts a background thread running toinsert, which
' copies the file, builds an argument list for GN.fnExecImport, stores its result and marshals
' UpdateImportStatus back to the UI thread. The confirm handler aborts bgtask1, re-enables the
' toolbar and shows mcImportStatusText. When the status passes its prefix check, it also fills the
' grid, the count labels and the chart. Option Compare Text makes every = string comparison here
' case-insensitive.
Option Compare Text

Imports SPTABLESLib
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.CodeParser
Imports DevExpress.DataAccess
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.DataAccess.Excel
Imports DevExpress.XtraPrinting
Imports System.Convert

Partial Public Class frmRgrBulkimpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' mcImportFileType chooses both the dialog setup and the import branch. mcImportResult holds
    ''' what fnExecImport returns, and c84e6ce9312fba4b603d93ec976452f8b is blanked on every browse
    ''' and set to "XYZIMP" for Excel.
    ''' </summary>
    Private mcImportFileType, mcImportResult, mcDataFileName, c84e6ce9312fba4b603d93ec976452f8b As String
    ''' <summary>
    ''' Set from RH_SchSubTitle6 on an Excel browse and passed as the fourth entry of the import
    ''' argument list.
    ''' </summary>
    Private ca37b1c33e578b7e51902ea4e68aaa571 As String
    ''' <summary>
    ''' Total used on confirm to work out the remainder shown in the labels and the third chart bar.
    ''' </summary>
    Private mnTotalRecordCount As Long
    Dim bgtask1 As System.Threading.Thread
    ''' <summary>
    ''' Runs toinsert so the import happens off the UI thread.
    ''' </summary>
    Dim moImportThread As System.Threading.Thread

    Private Sub sbddlb_ImpConfirm_Click()
        ' bgtask1 is aborted and released before any results are shown.
        bgtask1.Abort()
        bgtask1 = Nothing
        picedit.Visible = False
        lblLoading.Visible = False

        Dim strImportCommand As String = ""
        ' Re-enables every toolbar item that has a caption, except the exit button. Items with an
        ' empty caption are skipped.
        For Each item In BarManagerImpdata.Items
            If Not item.Caption.ToString = "" Then
                If Not item.Caption = Exitbtntxt Then item.Enabled = True
            End If
        Next
        ' The first two characters are compared with strImportCommand. Because strImportCommand is
        ' the empty string, this branch is taken only when those characters come out empty.
        If UCase(Mid(mcImportStatusText, 1, 2)) = strImportCommand Then
            Dim ColonPosition As Integer
            ' The colon search starts at character 4, past the two-character code and its
            ' separator. With a colon at position 10, characters 4 to 9 are trimmed and shown.
            ColonPosition = InStr(4, mcImportStatusText, ":")
            If InStr(mcImportStatusText, ":") > 0 Then

                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, Trim(Mid(mcImportStatusText, 4, ColonPosition - 4)), "MHRMS.NET-" & Text)
            Else
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, mcImportStatusText.ToString.Replace(strImportCommand, ""), "MHRMS.NET-" & Text)
            End If
        Else
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, Trim(mcImportStatusText), "MHRMS.NET-" & Text)
        End If

        ' The grid is bound to the first table only in the same prefix case that shows the parsed
        ' message.
        If UCase(Mid(mcImportStatusText, 1, 2)) = strImportCommand Then
            grConMain.DataSource = c9a2e9c9733c832049e21cb42f4b390cf.Tables(0)
        End If
        grVwMain.OptionsBehavior.Editable = False
        grVwMain.OptionsView.ShowGroupPanel = False


        If UCase(Mid(mcImportStatusText, 1, 2)) <> strImportCommand Then

            lblTSRec.Text = ""
            lblTUSRec.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""
        Else
            Dim ColonPosition As Integer
            Dim errcnt As Integer

            ColonPosition = InStr(4, mcImportStatusText, ":")
            ' Val reads the digits after the colon. For a status ending ":3" with
            ' mnTotalRecordCount 10, the labels show 3 and 7 and the chart bars 10, 3 and 7.
            errcnt = Val(Mid(mcImportStatusText, ColonPosition + 1))
            lblTSRecno.Text = Trim(errcnt)
            lblTUSRecno.Text = Trim((mnTotalRecordCount - errcnt))

            ChartBar.Visible = True
            ChartBar.Series(0).Points(0).Values(0) = mnTotalRecordCount
            ChartBar.Series(0).Points(1).Values(0) = errcnt
            ChartBar.Series(0).Points(2).Values(0) = mnTotalRecordCount - errcnt
            ChartBar.RefreshData()

        End If

    End Sub
    Private Sub sbddlb_BrowseFile_Click()
        Try
            ' Stops only when both the bulk option text and lefirm are empty. The Excel branch
            ' below also requires the bulk option on its own.
            If cmbBulkOption.Text.Trim = "" And lefirm.Text = "" Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(RH_Message6, "MHRMS.NET-" & Text, MessageBoxButtons.OK)
                Exit Sub
            End If


            mcDataFileName = ""
            c84e6ce9312fba4b603d93ec976452f8b = ""
            lblTRec.Text = ""
            lblTSRec.Text = ""
            lblTUSRec.Text = ""
            lblTrecno.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""

            picedit.Visible = False
            lblLoading.Visible = False
            ChartBar.Visible = True

            ' The three chart points are zeroed so the bars from an earlier import are not left
            ' showing.
            ChartBar.Series(0).Points(0).Values(0) = 0
            ChartBar.Series(0).Points(1).Values(0) = 0
            ChartBar.Series(0).Points(2).Values(0) = 0
            ChartBar.RefreshData()

            Select Case mcImportFileType

                Case "EXCEL"
                    If cmbBulkOption.Text.ToString.Trim = "" Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, RH_Message7, "MHRMS.NET-" & Text, MessageBoxButtons.OK)
                        cmbBulkOption.Focus()
                        Exit Sub
                    End If

                    c84e6ce9312fba4b603d93ec976452f8b = "XYZIMP"
                    ca37b1c33e578b7e51902ea4e68aaa571 = RH_SchSubTitle6


                    With frmBaseSchSub


                        .Cmdlg.Title = RH_SchSubTitle8
                        .Cmdlg.Filter = RH_SchFiltxls
                        .Cmdlg.FileName = RH_SchFilNm
                    End With


            End Select
            ' With both checks on, the dialog accepts only an existing file in an existing folder.
            frmBaseSchSub.Cmdlg.CheckFileExists = True
            frmBaseSchSub.Cmdlg.CheckPathExists = True
            If frmBaseSchSub.Cmdlg.ShowDialog() = DialogResult.OK Then
                If frmBaseSchSub.Cmdlg.FileName = "" Then
                    Exit Sub
                Else
                    mcDataFileName = frmBaseSchSub.Cmdlg.SafeFileName
                    mcSourceFilePath = frmBaseSchSub.Cmdlg.FileName

                    ' The target is gtdriv, then RH_Message8, then the bare file name, so the
                    ' source folder is dropped.
                    mcTargetFilePath = module1.gtdriv & RH_Message8 & mcDataFileName
                End If
                If mcDataFileName = "" Then

                    Exit Sub
                End If

                Select Case mcImportFileType

                    Case "EXCEL"

                        fnuload()
                        picedit.Visible = True
                        lblLoading.Text = RH_Lblimportexcel_Reading
                        lblLoading.Visible = True

                        ' The import runs on its own thread. The loading picture and label stay
                        ' visible until the confirm handler hides them.
                        moImportThread = New System.Threading.Thread(AddressOf toinsert)
                        moImportThread.Start()
                    Case Else
                        lblLoading.Visible = False
                End Select

            End If

        Catch ex As Exception

            ShowErrorMessage(ex, Me)
        End Try


    End Sub


    Private Function toinsert() As Boolean

        Dim objConnection1 As New LDconnection
        Dim result As Boolean
        Dim vfilsiz As Double = 1
        ' The flag is set to True just before it is tested for False, so the status call inside
        ' that check is skipped here.
        c37cc1add29d31b1f7e8868722ce3a695 = True
        Try
            If c37cc1add29d31b1f7e8868722ce3a695 = False Then
                If InvokeRequired Then
                    Invoke(New MethodInvoker(AddressOf UpdateImportStatus))
                End If
            End If

            Dim vimpcntr As ArrayList


            ' FileInfo.Length throws if the file is missing, which sends control to the Catch
            ' block. A zero-length file skips the import and raises no status update.
            Dim fi As New System.IO.FileInfo(mcSourceFilePath)
            vfilsiz = fi.Length

            If vfilsiz > 0 Then

                ' Lower-cased paths are compared so a file is not copied onto itself when the
                ' paths differ only in case.
                If LCase(mcSourceFilePath) <> LCase(mcTargetFilePath) Then FileCopy(mcSourceFilePath, mcTargetFilePath)

                vimpcntr = New ArrayList

                result = module1.fncreatedir(module1.gtdriv, mcDataFileName)

                ' The list order is a blank entry, then file type, file name, the title string and
                ' user id. With an empty file type, the type and title entries are blank.
                With vimpcntr
                    .Add("")
                    If mcImportFileType = "" Then
                        .Add("")
                        .Add("" & mcDataFileName)
                        .Add("")
                        .Add("" & module1.uId_Val)
                    Else
                        .Add("" & mcImportFileType)
                        .Add("" & mcDataFileName)
                        .Add("" & ca37b1c33e578b7e51902ea4e68aaa571)
                        .Add("" & module1.uId_Val)
                    End If
                End With

                mcImportResult = GN.fnExecImport("", vimpcntr, module1.ModuleId, module1.MnWind, module1.DbConnInfo(0), 1)

                ' UpdateImportStatus touches controls, so it goes through Invoke, which waits for
                ' the UI thread. It is skipped when no marshalling is needed.
                If InvokeRequired Then
                    Invoke(New MethodInvoker(AddressOf UpdateImportStatus))
                End If
                vimpcntr.Clear()
            End If


        Catch ex As Exception

            ' On the worker thread the error box and status update both run on the UI thread.
            ' Called from the UI thread, only the error is shown.
            If InvokeRequired Then
                Invoke(New MethodInvoker(Sub()
                                             ShowErrorMessage(ex, Me)
                                             UpdateImportStatus()
                                         End Sub))
            Else
                Call ShowErrorMessage(ex, Me)
            End If

        End Try

    End Function
End Class
