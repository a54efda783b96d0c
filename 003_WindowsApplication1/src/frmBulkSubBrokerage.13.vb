' Lets the user pick an Excel workbook for the selected broker, copies it into the application's
' log folder and imports its rows on a background thread. Control then returns to the UI thread to
' report the result and switch which button is enabled. The click handler stores the file names in
' form fields and shared variables that the worker reads, so they are set before the thread
' starts. The worker leaves the insert routine's status text in strqry for the post step, where a
' reply starting with "OK" is silent and any other reply is shown. Three checkbox handlers enable
' or reset the rate fields of sub-broker slots 2, 3 and 4, and Option Compare Text makes string
' comparisons case-insensitive.
Option Compare Text

Imports System.IO

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds only the chosen file's name without its folder; it names the log copy and is passed to
    ''' funEx_Newfile.
    ''' </summary>
    Dim strFileName As String
    ''' <summary>
    ''' Carries the status text from ImportFile to ImportFilePost, where its first two characters
    ''' act as a status code.
    ''' </summary>
    Dim strqry As String
    ''' <summary>
    ''' Set when an import starts and cleared in ImportFilePost once the worker has reported back.
    ''' </summary>
    Dim ImportFileThread As System.Threading.Thread

    Private Sub btnBulkSelectFile_Click(
               ByVal sender As System.Object,
               ByVal e As System.EventArgs) Handles btnBulkSelectFile.Click
        Try
            ' With no broker name selected the handler shows a message and stops before any file
            ' dialog opens.
            If Me.leBulkfirm.Text = "" Then
                Dim ds As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("First Select Broker Name  ", "Import Bulk Ledger in " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The progress picture stays hidden until a file is chosen and is shown again just
            ' before the worker starts.
            picedit.Visible = False

            ' The dialog belongs to another form, so these settings overwrite whatever that form
            ' left on it.
            With gobjMain.objfrmIncomeList.Cmdlg
                .Title = "Open EXCEL File"
                .Filter = "browse file (*.xlsx)|*.xlsx"
                .FileName = "*.xlsx"
                .CheckFileExists = True
                .CheckPathExists = True
                If .ShowDialog = DialogResult.OK Then
                    If CStr(.FileName) = "" Then
                        Exit Sub
                    End If
                    ' Picking C:\data\ledger.xlsx gives strFileName "ledger.xlsx", strNewFileName
                    ' the full path, and a log copy path of strApplPath &
                    ' "\LOGS\fileupload\ledger.xlsx".
                    strFileName = .SafeFileName
                    strNewFileName = .FileName

                    '23032022 copy file in logs in ALVENIA
                    CopyErrorFilePath = strApplPath & "\LOGS\fileupload\" & strFileName
                    If strFileName = "" Then Exit Sub
                    ' Runs on the UI thread and finishes before the worker thread is created.
                    funSaveImportfile()
                    picedit.Visible = True
                    ' The import runs off the UI thread so the form stays responsive, which is why
                    ' the worker must reach controls through Invoke.
                    ImportFileThread = New System.Threading.Thread(AddressOf ImportFile)
                    ImportFileThread.Start()
                End If
            End With
        Catch ex As Exception
            Call SetError(ex, Me)
        End Try
    End Sub

    Private Function ImportFile() As Boolean
        Dim bfind As Boolean
        Dim rowcnt As Integer

        Dim strCellA As ArrayList

        Dim objconn As LDconnection = New LDconnection
        Dim fileSize As Double = 1
        bFlag = True
        Try
            If bFlag = False Then
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf ImportFilePost))
                End If
            End If

            ' The worker reads the shared strNewFileName, so the click handler must have set it
            ' before Start.
            Dim fileList As New FileInfo(strNewFileName)
            fileSize = fileList.Length

            ' A zero-length file skips the copy and the import, and ImportFilePost is then not
            ' called, so the picture stays visible and the buttons keep their state.
            If fileSize > 0 Then

                ' Compared case-insensitively so a file picked from the log folder itself is not
                ' copied onto itself.
                If UCase(strNewFileName) <> UCase(CopyErrorFilePath) Then
                    FileCopy(strNewFileName, CopyErrorFilePath)
                End If


                strCellA = New ArrayList
                bfind = funEx_Newfile(strApplPath, strFileName)

                ' The first four entries name target columns and the fifth is the current FinYear
                ' turned into text by concatenation.
                With strCellA

                    .Add("PARTICULAR")
                    .Add("DRAMT")
                    .Add("CRAMT")
                    .Add("FYEAR")
                    .Add("" & FinYear)
                End With

                ' The returned status string is kept for ImportFilePost rather than checked here.
                strqry = InsertExcelRecord("GTMPFHBRIDGE", strCellA, strCompany, UserId, arrFirmCode(0), 1)
                strCellA.Clear()

                ' On the worker thread InvokeRequired is true, so ImportFilePost runs on the UI
                ' thread while the worker waits for it to finish.
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf ImportFilePost))
                End If
            End If

        Catch ex As Exception
            ' An exception here is reported from the worker thread and ImportFilePost is skipped.
            Call SetError(ex, Me)
        End Try
    End Function

    Private Sub ImportFilePost()
        Dim rowcnt As Integer
        Dim colcnt As Integer
        Dim maxvalue As Double = 0
        Dim minvalue As Double = 0
        Try
            ImportFileThread = Nothing
            picedit.Visible = False
            ' Mid takes the first two characters; for a reply "ERInvalid sheet" the check fails
            ' and the message shows "Invalid sheet", from the third character of the trimmed text.
            If UCase(Mid(strqry, 1, 2)) <> "OK" Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Me, Mid(Trim(strqry), 3), "Import Bulk Ledger in " & Me.Text)
            End If
            ' After a file is loaded, selecting another is blocked and only the import button can
            ' be used next.
            btnBulkSelectFile.Enabled = False
            btnBulkImportFile.Enabled = True

        Catch ex As Exception
            Call SetError(ex, Me)
        End Try
    End Sub

    Private Sub chksubrokflag2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksubrokflag2.CheckStateChanged
        ' Checking the box opens slot 2's code, rate, unit and volume fields for entry.
        If chksubrokflag2.CheckState = CheckState.Checked Then

            ctxtsubcode2.Enabled = True
            lejobbing2per.Enabled = True
            leoptions2per.Enabled = True
            lefutures2per.Enabled = True
            ledelivery2per.Enabled = True
            ntxtjobbing2.Enabled = True
            ntxtdelivery2.Enabled = True
            ntxtoptions2.Enabled = True
            ntxtfutures2.Enabled = True
            ctxtvolbrokerage2.Enabled = True
            ntxtslbm2.Enabled = True
            leslbm2per.Enabled = True
        Else
            ctxtsubcode2.Enabled = False
            ctxtsubcode2.Text = ""
            lejobbing2per.Enabled = False
            leoptions2per.Enabled = False
            lefutures2per.Enabled = False
            ledelivery2per.Enabled = False
            ntxtjobbing2.Enabled = False
            ntxtdelivery2.Enabled = False
            ntxtoptions2.Enabled = False
            ntxtfutures2.Enabled = False
            ntxtslbm2.Enabled = False

            ntxtslbm2.Text = "0.00"
            ntxtjobbing2.Text = "0.00"
            ntxtdelivery2.Text = "0.00"
            ntxtoptions2.Text = "0.00"
            ntxtfutures2.Text = "0.00"
            lejobbing2per.Text = "Rs"
            leoptions2per.Text = "Rs"
            lefutures2per.Text = "Rs"
            ledelivery2per.Text = "Rs"
            leslbm2per.Text = "Rs"
            leslbm2per.Enabled = False
            lblsubbroker2name.Text = ""

            ctxtvolbrokerage2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same enable and reset pattern as slot 2, applied to slot 3's controls.
    ''' </summary>
    Private Sub chksubrokflag3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksubrokflag3.CheckStateChanged
        If chksubrokflag3.CheckState = CheckState.Checked Then
            ctxtldsubcode3.Enabled = True
            lejobbing3per.Enabled = True
            leoptions3per.Enabled = True
            lefutures3per.Enabled = True
            ledelivery3per.Enabled = True
            ntxtjobbing3.Enabled = True
            ntxtdelivery3.Enabled = True
            ntxtoptions3.Enabled = True
            ntxtfutures3.Enabled = True
            ctxtvolbrokerage3.Enabled = True
            ntxtslbm3.Enabled = True
            leslbm3per.Enabled = True
        Else
            ' Resets slot 3 to the same defaults used for slot 2 when it is unchecked.
            ctxtldsubcode3.Enabled = False
            ctxtldsubcode3.Text = ""
            lejobbing3per.Enabled = False
            leoptions3per.Enabled = False
            lefutures3per.Enabled = False
            ledelivery3per.Enabled = False
            ntxtjobbing3.Enabled = False
            ntxtdelivery3.Enabled = False
            ntxtoptions3.Enabled = False
            ntxtfutures3.Enabled = False
            ctxtvolbrokerage3.Enabled = False
            ntxtslbm3.Enabled = False
            ntxtslbm3.Text = "0.00"
            leslbm3per.Text = "Rs"
            ntxtjobbing3.Text = "0.00"
            ntxtdelivery3.Text = "0.00"
            ntxtoptions3.Text = "0.00"
            ntxtfutures3.Text = "0.00"
            lejobbing3per.Text = "Rs"
            leoptions3per.Text = "Rs"
            lefutures3per.Text = "Rs"
            ledelivery3per.Text = "Rs"
            lblsubbroker3name.Text = ""

        End If
    End Sub
    ''' <summary>
    ''' Same enable and reset pattern as slot 2, applied to slot 4's controls.
    ''' </summary>
    Private Sub chksubrokflag4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksubrokflag4.CheckStateChanged
        If chksubrokflag4.CheckState = CheckState.Checked Then
            ctxtldsubcode4.Enabled = True
            lejobbing4per.Enabled = True
            leoptions4per.Enabled = True
            lefutures4per.Enabled = True
            ledelivery4per.Enabled = True
            ntxtjobbing4.Enabled = True
            ntxtdelivery4.Enabled = True
            ntxtoptions4.Enabled = True
            ntxtfutures4.Enabled = True
            ctxtvolbrokerage4.Enabled = True
            ntxtslbm4.Enabled = True
            leslbm4per.Enabled = True
        Else
            ' Resets slot 4 to "0.00" amounts, "Rs" units and a blank code and name when it is
            ' unchecked.
            ctxtldsubcode4.Enabled = False
            ctxtldsubcode4.Text = ""
            lejobbing4per.Enabled = False
            leoptions4per.Enabled = False
            lefutures4per.Enabled = False
            ledelivery4per.Enabled = False
            ntxtjobbing4.Enabled = False
            ntxtdelivery4.Enabled = False
            ntxtoptions4.Enabled = False
            ntxtfutures4.Enabled = False
            ctxtvolbrokerage4.Enabled = False
            ntxtslbm4.Enabled = False
            ntxtslbm4.Text = "0.00"
            ntxtjobbing4.Text = "0.00"
            ntxtdelivery4.Text = "0.00"
            ntxtoptions4.Text = "0.00"
            ntxtfutures4.Text = "0.00"
            lejobbing4per.Text = "Rs"
            leoptions4per.Text = "Rs"
            leslbm4per.Text = "Rs"
            lefutures4per.Text = "Rs"
            ledelivery4per.Text = "Rs"
            lblsubbroker4name.Text = ""

        End If
    End Sub


End Class
