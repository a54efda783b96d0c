' Lets a user edit a report watermark in a DevExpress print preview and store it in an Oracle
' database. On load it empties a local waterMark.rpt file, runs the strValWatermark query through
' PassData and, if a REPORT value comes back, writes it to that file, restores the watermark from
' it into a fresh RptTest preview and deletes the file. On save it gets a reference from
' strReportWatermark, writes the current watermark to the same file, reads the bytes back, removes
' the old gallery image when strImageGallery returns rows, and uploads the bytes as a BLOB.
' Closing is blocked until the exit command sets bCancel.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors

Public Class frmwatermark
    Implements IMenuDetails
    ''' <summary>
    ''' Stays False until the exit command is confirmed, so FormClosing cancels every other close,
    ''' such as the title-bar button.
    ''' </summary>
    Dim bCancel As Boolean

    Private Sub cmdSaveWatermark_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdSaveWatermark.ItemClick
        Try
            Dim strMsg As String = XtraMessageBox.Show("Are you sure to save watermark?", Me.Text, MessageBoxButtons.YesNo)
            Select Case strMsg
                Case vbYes
                    Dim strSQL As String = ""
                    strSQL = strReportWatermark
                    ' When gstrclientwithoutencrypt is "0", a random number from Rnd is appended
                    ' after strDelim and the whole text is encrypted with gstrCompany before it is
                    ' sent; otherwise the plain SQL text goes out.
                    If gstrclientwithoutencrypt = "0" Then
                        LoggedInTime = Rnd()
                        strSQL = strSQL & strDelim & LoggedInTime
                        Logger.WriteLog(LogCategory.Debug, "Rept Watermark 1 ::::' " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, gstrCompany)
                        Logger.WriteLog(LogCategory.Debug, "Rept Watermark 2 ::::' " & strSQL)
                    End If
                    Dim v As New clsValidate
                    ' Ref is spliced as text into the upload statement below, after strUploadImage
                    ' and before the closing ")".
                    Dim Ref As String = v.GetRecord(strSQL, gstrclientwithoutencrypt)
                    ' The watermark is written out as XML and then read back as raw bytes, so the
                    ' database holds the XML file content.
                    Me.PrintControl1.PrintingSystem.Watermark.SaveToXml(gstrReportPath & "waterMark.rpt")
                    'get file to varbinary and save to DB

                    Dim FS As IO.FileStream
                    FS = New System.IO.FileStream(gstrReportPath & "waterMark.rpt", IO.FileMode.Open, IO.FileAccess.Read)
                    ' VB array bounds give the upper index, so Length - 1 makes the array exactly
                    ' the file size: a 1200-byte file gives indices 0 to 1199.
                    Dim byData(FS.Length - 1) As Byte
                    Dim intBytes As Integer

                    ' The whole file is read with one Read call into the buffer sized above.
                    intBytes = FS.Read(byData, 0, Convert.ToInt32(FS.Length))
                    FS.Close()

                    Dim firstOraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection()
                    Dim connstr As String
                    ' The connection uses the global data source, user and the first element of
                    ' gstrDBpwd.
                    connstr = "Data Source=" & gstrORADB & ";User Id=" & gstrDBuser & ";Password=" & gstrDBpwd(0) & ";"

                    firstOraConnection = New Oracle.ManagedDataAccess.Client.OracleConnection(connstr)
                    ' The Finally block disposes the connection whether the steps succeed or
                    ' throw; an exception then reaches the outer Catch and ComException.
                    Try
                    firstOraConnection.Open()
                    Dim oraCmd As Oracle.ManagedDataAccess.Client.OracleCommand
                    Dim rowsaffected As Integer = 0

                    Dim dtGallery As New DataTable
                    Dim Reference As String = ""
                    strSQL = ""
                    strSQL &= strImageGallery
                    ' Same optional encryption step, applied to the gallery lookup query.
                    If gstrclientwithoutencrypt = "0" Then
                        LoggedInTime = Rnd()
                        strSQL = strSQL & strDelim & LoggedInTime
                        Logger.WriteLog(LogCategory.Debug, "Rept Watermark 1 ::::' " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, gstrCompany)
                        Logger.WriteLog(LogCategory.Debug, "Rept Watermark 2 ::::' " & strSQL)
                    End If
                    ' PassData runs this query with its own credentials rather than through
                    ' firstOraConnection.
                    dtGallery = PassData(strSQL, gstrORADB, gstrDBuser, gstrDBpwd(0), Reference, gstrclientwithoutencrypt)

                    ' If a gallery row exists, strRemoveImage runs on the open connection before
                    ' the upload, so the removal always comes first.
                    If dtGallery.Rows.Count > 0 Then
                        strSQL = ""
                        strSQL &= strRemoveImage
                        oraCmd = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, firstOraConnection)
                        rowsaffected = oraCmd.ExecuteNonQuery()
                    End If

                    Dim optest As New Oracle.ManagedDataAccess.Client.OracleParameter
                    strSQL = ""
                    strSQL = strSQL & strUploadImage & Ref & ")"
                    oraCmd = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, firstOraConnection)
                    optest = New Oracle.ManagedDataAccess.Client.OracleParameter
                    optest.OracleDbType = Oracle.ManagedDataAccess.Client.OracleDbType.Blob
                    ' The byte array is bound as a BLOB under the name IMAGE.
                    optest.ParameterName = "IMAGE"
                    optest.Value = byData
                    Dim oparam As Oracle.ManagedDataAccess.Client.OracleParameter = oraCmd.Parameters.Add(optest)
                    rowsaffected = oraCmd.ExecuteNonQuery()
                    ' Exactly one affected row counts as success; zero or several rows show the
                    ' error message.
                    If rowsaffected = 1 Then
                        Dim msgOK As DialogResult = XtraMessageBox.Show("Update Watermark image Successfully", Me.Text)
                    Else
                        Dim msgerror As DialogResult = XtraMessageBox.Show("Error, no rows updated for Watermark image", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Finally
                        firstOraConnection.Dispose()
                    End Try
                Case vbNo
                    Exit Sub
            End Select
        Catch ex As Exception
            ComException(ex, Me)
        End Try
    End Sub

    Private Sub frmwatermark_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any close not started by a confirmed exit is cancelled here.
            If bCancel = False Then
                e.Cancel = True
            Else
                ' Re-enables the main menu button for this form once the close is allowed.
                frmMenu.mnuwatermark.Enabled = True
            End If
        Catch ex As Exception
            ComException(ex, Me)
        End Try
    End Sub

    Private Sub frmwatermark_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\" & gstrHelpFileName, HelpNavigator.TopicId, "Action_Watermark_package_and_its_Mi_R_1029145820.htm")
            End If
        Catch ex As Exception
            ComException(ex, Me)
        End Try
    End Sub

    Private Sub frmwatermark_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            ' Sends the main menu's logo and motto controls to the back so they do not cover this
            ' form.
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .PnlApexMoto.SendToBack()
                .lblapexMoto.SendToBack()
            End With
            Dim dt As New DataTable
            Dim strSQL As String = ""
            Dim strReference As String = ""
            ' FileMode.Create creates the file or cuts it to zero length, clearing any earlier
            ' copy before the download.
            Dim fs As New System.IO.FileStream(gstrReportPath & "waterMark.rpt", IO.FileMode.Create, IO.FileAccess.Write)
            fs.Close()
            strSQL = ""
            strSQL &= strValWatermark
            If gstrclientwithoutencrypt = "0" Then
                LoggedInTime = Rnd()
                strSQL = strSQL & strDelim & LoggedInTime
                Logger.WriteLog(LogCategory.Debug, "Rept Watermark 1 ::::' " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, gstrCompany)
                Logger.WriteLog(LogCategory.Debug, "Rept Watermark 2 ::::' " & strSQL)
            End If
            dt = PassData(strSQL, gstrORADB, gstrDBuser, gstrDBpwd(0), strReference, gstrclientwithoutencrypt)

            If dt.Rows.Count > 0 Then
                ' A null REPORT column ends in the same plain preview as an empty result.
                If Not IsDBNull(dt.Rows(0)("REPORT")) Then
                    Dim bytFile As Byte() = dt.Rows(0)("REPORT")
                    fs = New IO.FileStream(gstrReportPath & "waterMark.rpt", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                    fs.Write(bytFile, 0, bytFile.Length)
                    fs.Close()
                    Dim strFile As String = gstrReportPath & "waterMark.rpt"
                    ' The document is created and its PrintingSystem assigned before
                    ' RestoreFromXml, so the restored watermark lands on the printing system the
                    ' preview shows.
                    Dim rpt As New RptTest
                    rpt.CreateDocument()
                    PrintControl1.PrintingSystem = rpt.PrintingSystem
                    PrintControl1.PrintingSystem.Watermark.RestoreFromXml(gstrReportPath & "waterMark.rpt")
                    ' The local copy is deleted after the restore; saving writes it again from the
                    ' current watermark.
                    If System.IO.File.Exists(strFile) Then
                        Kill(strFile)
                    End If
                Else
                    Dim rpt As New RptTest
                    rpt.CreateDocument()
                    PrintControl1.PrintingSystem = rpt.PrintingSystem
                End If
            Else
                Dim rpt As New RptTest
                rpt.CreateDocument()
                PrintControl1.PrintingSystem = rpt.PrintingSystem
            End If
        Catch ex As Exception
            ComException(ex, Me)
        End Try
    End Sub

    Private Sub frmwatermark_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' Only the maximized state sends the logo controls back again; minimized and normal
            ' states do nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            End If
        Catch ex As Exception
            ComException(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdExit.ItemClick
        ' On Yes, several main menu items are re-enabled, then bCancel is set before Close so
        ' FormClosing lets this close through; on No nothing changes.
        If XtraMessageBox.Show("Are you sure to exit?", gstrCompanyName & " - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .cdslpoa.Enabled = True
            End With
            bCancel = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the main menu button that belongs to this form.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuwatermark
        End Get
    End Property
End Class
