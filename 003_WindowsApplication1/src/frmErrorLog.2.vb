' Shows the logged errors that have not yet been emailed in a DevExpress grid and mails them as an
' Excel attachment through Outlook. DisplayErrors fills the grid from tblccmerrors and prefills
' the recipient and message from the single row kept in tblerrors. The Send button exports the
' grid to a file and starts a thread that at once marshals back to the UI thread, where
' setTreadEmail builds and sends the mail. On success SaveEmailID marks the errors as emailed and
' rewrites tblerrors. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CCMService.Entity

Public Class frmErrorLog
    Private moLdcommFunc As New LDcommonFunctions
    Private moDataTable As New DataTable
    ''' <summary>
    ''' Holds the rows bound to the grid; DisplayErrors replaces it on every load or refresh.
    ''' </summary>
    Private moblanktable As New DataTable
    ''' <summary>
    ''' Set only by the Exit button; FormClosing cancels every user close while it is False.
    ''' </summary>
    Private mbFormClose As Boolean

    Private IsExiting As Boolean
    Private mErrorFile As String

    Private mcSourceFile As String
    ''' <summary>
    ''' Set by setTreadEmail to the full path of the exported Errorlog.xls that is attached to the
    ''' mail.
    ''' </summary>
    Private mcTargetFile As String
    Private mcThreadMsg As String = ""
    ''' <summary>
    ''' Receives the message of any exception raised in frmemail through pcThreadErrmsg.
    ''' </summary>
    Private mcThreadErrmsg As String = ""

    ''' <summary>
    ''' The worker started by cmdemail_Click; setTreadEmail aborts it and sets it to Nothing before
    ''' building the mail.
    ''' </summary>
    Public mThreadEmail As Thread

    ''' <summary>
    ''' Declared without As, so these properties are typed Object and read or write the m-prefixed
    ''' fields directly.
    ''' </summary>
    Private Property pcSourceFile
        Get
            Return mcSourceFile
        End Get
        Set(ByVal value)
            mcSourceFile = value
        End Set
    End Property

    Private Property pcTargetFile
        Get
            Return mcTargetFile
        End Get
        Set(ByVal value)
            mcTargetFile = value
        End Set
    End Property

    Private Property pcThreadMsg
        Get
            Return mcThreadMsg
        End Get
        Set(ByVal value)
            mcThreadMsg = value
        End Set
    End Property

    Private Property pcThreadErrmsg
        Get
            Return mcThreadErrmsg
        End Get
        Set(ByVal value)
            mcThreadErrmsg = value
        End Set
    End Property

    Private Sub frmErrorLog_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A user close is cancelled unless cmdexit_Click set mbFormClose, so the close box and Alt+F4
        ' do nothing; only the Exit button, after its confirmation, closes the form.
        If mbFormClose = False AndAlso e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
        End If
        ' Runs on every close attempt, including those cancelled above.
        generalmodule.SetWorkingSet()
    End Sub

    ''' <summary>
    ''' KeyPreview, set in Load, lets the form see keys first: Ctrl+S and Ctrl+X press the Send and
    ''' Exit buttons, so their confirmation prompts still run, and F1 opens the help file.
    ''' </summary>
    Private Sub frmErrorLog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.Control = True Then
                If e.KeyValue = Keys.S Then
                    cmdemail.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = Keys.X Then
                    cmdExit.PerformClick()
                    Exit Sub
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2894")
                Exit Sub
            End If

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtmsg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtmsg.KeyDown, ctxtRecepient.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Late-bound read of the control name; with Option Compare Text a name in any
                ' letter case matches.
                Dim lcTaxName = sender.name
                If lcTaxName = "ctxtmsg" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1086")
                ElseIf lcTaxName = "ctxtRecepient" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1087")
                ElseIf lcTaxName = "cmdemail" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1088")
                End If
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmErrorLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True

        Try
            DisplayErrors()
            PicEdit.Visible = False
            picedit1.Visible = False
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try

        ' Sits after the Try block, so it runs even when the load steps fail.
        WaitForm.[Instance]("Loading...", Nothing) = False
    End Sub

    ''' <summary>
    ''' Called from Load and from the Refresh button; any failure is reported through
    ''' CatchOperations and leaves the later steps undone.
    ''' </summary>
    Public Sub DisplayErrors()
        Try

            moblanktable = Nothing

            Dim mcInfo As String = ""
            Dim lcSqlString As String = ""

            lcSqlString = lcSqlString & " Select DTRANDATE as ""DateTime"","
            lcSqlString = lcSqlString & " COPTION as ""Option"","
            lcSqlString = lcSqlString & " CERRORPROCEDURE as ""Procedure"","
            lcSqlString = lcSqlString & " CERRORLINENO as ""Line Number"","
            lcSqlString = lcSqlString & " CERRORMESSAGE as ""Description"","
            lcSqlString = lcSqlString & " CLOGINUSER as ""User"","
            lcSqlString = lcSqlString & " CDBSTRING as ""Data String"","
            lcSqlString = lcSqlString & " CVERSIONNO as ""Version No"","
            lcSqlString = lcSqlString & " CMACHINEIP as ""Machine IP"","
            ' The aliases become the grid column names used by the width lines below, so renaming
            ' an alias also means changing those lines; only rows with cisemailed='N' are read,
            ' newest first.
            lcSqlString = lcSqlString & " CSOURCE as ""Error Source"" from  tblccmerrors where cisemailed='N' order by DTRANDATE desc"
            moblanktable = LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), mcInfo)

            ' If LD_DataTable returns Nothing, this Rows access throws, and the recipient and
            ' message are then not loaded.
            If moblanktable.Rows.Count > 0 Then
                grConErrorLog.DataSource = moblanktable.DefaultView
                grvwErrorLog.OptionsBehavior.Editable = False
                ' With ColumnAutoWidth on, the widths below act as relative shares of the grid
                ' width rather than fixed pixels.
                grvwErrorLog.OptionsView.ColumnAutoWidth = True

                grvwErrorLog.Columns("DateTime").Width = 150
                grvwErrorLog.Columns("Option").Width = 300
                grvwErrorLog.Columns("Procedure").Width = 450
                grvwErrorLog.Columns("Line Number").Width = 100
                grvwErrorLog.Columns("Description").Width = 450
                grvwErrorLog.Columns("User").Width = 150
                grvwErrorLog.Columns("Data String").Width = 150
                grvwErrorLog.Columns("Version No").Width = 100
                grvwErrorLog.Columns("Machine IP").Width = 150
                grvwErrorLog.Columns("Error Source").Width = 100
            Else
                ' An empty table is still bound so rows from an earlier load disappear; grid
                ' RowCount then becomes 0, which cmdemail_Click uses to refuse sending.
                grConErrorLog.DataSource = moblanktable.DefaultView
            End If

            Dim lotbl As New DataTable

            lcSqlString = ""

            lcSqlString = lcSqlString & " Select cemailid,cemailtext from tblerrors"
            ' Only the first row is used; its values fill the text boxes and the pcerrorrecepient
            ' and pcerrormsg values, and pcerrormsg later becomes the mail body.
            lotbl = LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), mcInfo)

            If lotbl IsNot Nothing Then
                If lotbl.Rows.Count > 0 Then
                    ctxtRecepient.Text = lotbl.Rows(0).Item("cemailid").ToString.Trim
                    pcerrorrecepient = lotbl.Rows(0).Item("cemailid").ToString.Trim
                    ctxtmsg.Text = lotbl.Rows(0).Item("cemailtext").ToString.Trim
                    pcerrormsg = lotbl.Rows(0).Item("cemailtext").ToString.Trim
                End If
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                ' Setting mbFormClose before Close lets FormClosing pass; the frmMenu items are
                ' re-enabled so the menu entries work again after this form goes.
                mbFormClose = True

                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnuErrorLog.Enabled = True
                moLdcommFunc = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event sendSMS()
    ''' <summary>
    ''' Handles this form's own private sendSMS event and performs a synchronous HTTP GET, showing a
    ''' message chosen from the response status.
    ''' </summary>
    Private Sub frmErrorLog_sendSMS() Handles Me.sendSMS


        Dim lcurl As String = ""
        Try

            lcurl = "http://ip.muicsms.co.in/smsserver/sms200n.aspx?UserID=SMS_USER_ID_PLACEHOLDER&UserPassWord=SMS_PASSWORD_PLACEHOLDER&PhoneNumber=9000000001&Text=BSE Live Trade Process is Stopped&ABC=Y&CDMA=9000000002"
            Dim req As New MSXML2.XMLHTTP

            ' The False argument makes the request synchronous, so send returns only after the
            ' response arrives.
            req.open("GET", lcurl, False)
            req.setRequestHeader("Content-Type", "text/urlencoded")
            req.send()

            If Err.Number <> 0 Then
                XtraMessageBox.Show(Err.Description, "ZENSATRO - " & (Me.Text))
            End If

            If req.status = 50 Then
                XtraMessageBox.Show("Sent Successfully" & "ZENSATRO - " & (Me.Text))
            Else
                ' For 200 the trimmed body must start with OK in any case; a body shorter than two
                ' characters makes Substring throw, which goes to the Catch.
                If req.status = 200 Then
                    If req.responseText.Trim.Substring(0, 2).ToUpper = "OK" Then
                        XtraMessageBox.Show("Sent Successfully" & "ZENSATRO - " & (Me.Text))
                    Else
                        XtraMessageBox.Show(req.responseText)
                    End If
                ElseIf req.status > 400 And req.status < 500 Then
                    XtraMessageBox.Show("Cannot Connect to Server", "ZENSATRO - " & (Me.Text))
                Else
                    XtraMessageBox.Show("Unknown Error Occured While Sending SMS" & "ZENSATRO - " & (Me.Text))
                End If
            End If


        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub frmErrorLog_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' Sends the logo controls on frmMenu to the back only when this form is maximized.
            If Me.WindowState = FormWindowState.Maximized Then
                frmMenu.PicApexLogo.SendToBack()
                frmMenu.PnlCntrApexlogo.SendToBack()
                frmMenu.lblapexMoto.SendToBack()
            End If

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cmdemail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdemail.Click
        Try
            Dim lcmress As String
            lcmress = XtraMessageBox.Show("Confirm To Send Email", "ZENSATRO - " & (Me.Text), MessageBoxButtons.YesNo)
            ' DialogResult.No has the value 7, so answering No ends the send here.
            If lcmress = 7 Then Exit Sub
            If ctxtRecepient.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please Specify Recepient Email Address", "ZENSATRO - " & (Me.Text), MessageBoxButtons.OK)
                ctxtRecepient.Focus()
                Exit Sub
            End If
            ' RowCount counts the rows currently in the grid view, so an empty pending list stops
            ' the send.
            If grvwErrorLog.RowCount <= 0 Then
                XtraMessageBox.Show("No Errors Details To Send", "ZENSATRO - " & (Me.Text), MessageBoxButtons.OK)
                Exit Sub
            End If
            If Directory.Exists(Application.StartupPath & "\email") = False Then Directory.CreateDirectory(Application.StartupPath & "\email")

            Dim lcResult As String = Application.StartupPath & "\email\Errorlog.xls"
            ' The export overwrites Errorlog.xls on each send; setTreadEmail checks for this same
            ' path before attaching it.
            grvwErrorLog.ExportToXls(lcResult)
            ' PicEdit stays visible until setTreadEmail finishes or fails.
            PicEdit.Visible = True

            ' The new thread only marshals back to the UI thread, so the Outlook work runs there
            ' and the worker waits inside Invoke.
            mThreadEmail = New Thread(AddressOf frmemail)
            mThreadEmail.Start()

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmemail()
        Dim lcCC As String = ""
        Dim laCC As New ArrayList
        Dim lcfilename As String
        Dim dstable As New DataSet
        Dim lotbl As New DataTable
        Dim lcSqlString As String = ""
        Dim lcmsg As String = ""
        Try
            ' The controls and message boxes used by setTreadEmail belong to the UI thread, so the
            ' call is sent there through Invoke.
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf setTreadEmail))
            End If

        Catch ex As Exception
            pcThreadErrmsg = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread; it attaches the export, adds each address from the recipient box and
    ''' sends through the default Outlook profile, then reports success or failure.
    ''' </summary>
    Private Sub setTreadEmail()

        Dim lcCc As String
        Dim outLookApp As Microsoft.Office.Interop.Outlook.Application = New Microsoft.Office.Interop.Outlook.Application
        Dim lclink As Object
        Dim lclink1 As Object
        Dim loZip As DZACTXLib.dzactxctrl = New DZACTXLib.dzactxctrl

        mThreadEmail.Abort()
        mThreadEmail = Nothing
        Dim lcStatus As Boolean = False
        Dim lcOneRecp As String = " "

        Dim i As Integer
        Dim Result
        Dim lcAccountNo As String = ""


        Try
            lclink1 = outLookApp.GetNamespace("MAPI")
            lclink = lclink1.GetDefaultFolder(4) ' olFolderOutbox  

            mcTargetFile = Application.StartupPath & "\email\Errorlog.xls"
            ' Dir with vbDirectory returns an empty string when the folder is missing, and MkDir
            ' then creates it.
            If Dir(Path.GetDirectoryName(mcTargetFile), vbDirectory) = "" Then
                MkDir(Path.GetDirectoryName(mcTargetFile))
            End If
            ' Sends to the address in the recipient box, with pcerrormsg, which DisplayErrors
            ' loads from tblerrors, rather than the text currently in the message box.
            lcCc = ctxtRecepient.Text.ToString.Trim
            lcStatus = False
            ' An empty recipient leaves lcStatus False, so nothing is sent.
            If Len(Trim(lcCc)) > 0 Then
                ' Dir returns the bare file name when the export exists; if it is missing,
                ' lcStatus stays False and the failure message is shown.
                Result = Dir(Application.StartupPath & "\email\Errorlog.xls", vbNormal)
                If Result <> "" Then
                    mcTargetFile = Application.StartupPath + "\email\" + Result

                    Dim cmpost = outLookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                    cmpost.Subject = "ZENSATRO - Error Report"

                    cmpost.body = pcerrormsg
                    Dim cmattach = cmpost.Attachments
                    ' Attaches the export in position 1 with a single space as its display name;
                    ' the attachment type argument is left out.
                    cmattach.Add(mcTargetFile, , 1, " ")

                    Dim lcStr As String
                    For i = 1 To Len(lcCc)
                        If InStr(i, lcCc, ",") > 0 And (InStr(i, lcCc, ";") = 0 Or InStr(i, lcCc, ",") < InStr(i, lcCc, ";")) Then
                            lcStr = Mid(lcCc, i, InStr(i, lcCc, ",") - i)
                            Dim lcclink = cmpost.Recipients.Add(lcStr)
                            i = InStr(i, lcCc, ",")
                        ElseIf InStr(i, lcCc, ";") > 0 Then
                            lcStr = Mid(lcCc, i, InStr(i, lcCc, ";") - i)
                            Dim lcclink = cmpost.Recipients.Add(lcStr)
                            i = InStr(i, lcCc, ";")
                        Else
                            lcStr = Mid(lcCc, i)
                            Dim lcclink = cmpost.Recipients.Add(lcStr)
                            Exit For
                        End If
                    Next

                    ' Repaints the form before the blocking Save and Send calls.
                    Me.Refresh()

                    cmpost.Save()
                    cmpost.Send()
                    lcStatus = True
                End If
            End If
            ' Only a send that got this far runs SaveEmailID; on failure the errors stay pending
            ' and reappear on refresh.
            If lcStatus Then
                XtraMessageBox.Show(Me, "Emails Sent Successfully ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                SaveEmailID()
            Else
                XtraMessageBox.Show(Me, "Emails Not Sent Successfully ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            PicEdit.Visible = False
            picedit1.Visible = False
        Catch ex As Exception
            PicEdit.Visible = False
            picedit1.Visible = False
            CatchOperations(ex, Me)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' After a successful send, marks every row of tblccmerrors as emailed, not only those shown,
    ''' empties the grid, and replaces the contents of tblerrors with one row holding the current
    ''' recipient and message text.
    ''' </summary>
    Private Sub SaveEmailID()

        Try
            Dim lnStatus As Integer = 0
            Dim lcSqlString As String = ""
            lcSqlString = "Update tblccmerrors set cisemailed='Y'"
            lnStatus = LD_Execute(lcSqlString)
            ' The grid stays empty until DisplayErrors runs again.
            grConErrorLog.DataSource = Nothing
            Dim lotbl As New DataTable
            Dim lcMsg As String = ""
            lcSqlString = "select cemailid from tblerrors"
            lotbl = LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcMsg)
            ' If LD_DataTable returns Nothing, this line throws and the insert below does not run.
            If lotbl.Rows.Count > 0 Then
                lcSqlString = "Delete from tblerrors"
                lnStatus = LD_Execute(lcSqlString)
            End If
            ' Single quotes are doubled so the text stays inside the SQL literals; the message
            ' saved here becomes pcerrormsg, and so the mail body, only after the next
            ' DisplayErrors.
            lcSqlString = "Insert into tblerrors (cemailid,cemailtext,dsenddate) values ('" & ctxtRecepient.Text.ToString.Trim.Replace("'", "''") & "','" & ctxtmsg.Text.ToString.Trim.Replace("'", "''") & "', '" & Now.Date.ToString("dd-MMM-yyyy") & "' )"
            lnStatus = LD_Execute(lcSqlString)

            ' Only the insert's status is checked; anything other than exactly one affected row is
            ' reported.
            If lnStatus <> 1 Then
                XtraMessageBox.Show("Email ID Not Saved", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid and also overwrites the recipient and message boxes with the stored values,
    ''' dropping any unsaved edits.
    ''' </summary>
    Private Sub CmdRefresh_Click(sender As Object, e As EventArgs) Handles CmdRefresh.Click
        DisplayErrors()
    End Sub
End Class
