' Shows the signed-in user's error log in a grid and mails that grid as an Excel attachment
' through Outlook. DisplayErrors loads the rows with query 1 of getErrorlog and fills the
' recipient and message boxes from query 2. cmdemail_Click exports the grid to a fixed file and
' starts a worker thread. That thread calls Invoke to run sendUserApprovedEmailNtfCDO on the UI
' thread, which builds the mail, splits the recipient text, sends it and then runs getErrorMsg for
' queries 4, 2, 5 and 3. Only cmdExit_Click sets the flag that lets FormClosing allow a user
' close.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports System.IO

''' <summary>
''' Option Compare Text makes every string comparison with = and Select Case in this class
''' case-insensitive, including the tag checks in ctxtRecepient_KeyDown.
''' </summary>
Public Class frmErrorLog

    Dim mobjCls As LDcommonFunctions = New LDcommonFunctions()
    ''' <summary>
    ''' Never read here; cmdExit_Click only sets it to Nothing before closing.
    ''' </summary>
    Dim mdtblLog As DataTable = New DataTable
    ''' <summary>
    ''' Holds the error-log rows bound to the grid, despite its name; DisplayErrors replaces it on
    ''' every load or refresh.
    ''' </summary>
    Dim ListeMailAddress As DataTable = New DataTable
    ''' <summary>
    ''' Read by FormClosing; cmdExit_Click sets it to True just before Close, and that lets the
    ''' close through.
    ''' </summary>
    Dim mblnIsFormClosing As Boolean
    Dim mblnrefClosesForm As Boolean
    Dim mstrServerName As String
    Dim mstrDatabaseName As String
    Dim mstrAttachPath As String
    Dim mstrSubject As String = ""
    Dim mstrErrorDescription As String = ""

    ''' <summary>
    ''' Created in cmdemail_Click and cleared at the start of sendUserApprovedEmailNtfCDO; it is
    ''' public, so other code can reach it.
    ''' </summary>
    Public mThreadEmail As System.Threading.Thread
    Private Delegate Sub MyDelegate()

    Private Event BugReport As MyDelegate

    Dim myUtilclass As New TORVEDOR.clsUtility

    ''' <summary>
    ''' These Object-typed properties wrap String fields, so assigning through them converts the
    ''' value to String by late binding.
    ''' </summary>
    Private Property sstrDatabaseName() As Object
        Get
            Return mstrDatabaseName
        End Get
        Set(ByVal value As Object)
            mstrDatabaseName = value
        End Set
    End Property

    Private Property sstrAttachPath() As Object
        Get
            Return mstrAttachPath
        End Get
        Set(ByVal value As Object)
            mstrAttachPath = value
        End Set
    End Property

    Private Property sstrSubject() As Object
        Get
            Return mstrSubject
        End Get
        Set(ByVal value As Object)
            mstrSubject = value
        End Set
    End Property

    Private Property sstrErrorDescription() As Object
        Get
            Return mstrErrorDescription
        End Get
        Set(ByVal value As Object)
            mstrErrorDescription = value
        End Set
    End Property

    Private Sub frmErrorLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is cancelled unless cmdExit set mblnIsFormClosing. UnloadChildForm still runs on
        ' every attempt, including cancelled ones.
        If mblnIsFormClosing = False AndAlso e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
        End If
        ModuleGlobal.UnloadChildForm()
    End Sub

    Private Sub frmErrorLog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyValue 83 and 88 are the S and X keys, so Ctrl+S sends and Ctrl+X exits. Per the
            ' Keys enumeration, 115 and 120 are F4 and F9, so Ctrl+F4 also sends and Ctrl+F9 also
            ' exits.
            If e.Control = True Then
                Select Case e.KeyValue
                    Case 83, 115
                        Me.cmdemail.PerformClick()
                    Case 88, 120
                        Me.cmdExit.PerformClick()
                End Select
            End If
            Select Case e.KeyCode
                Case Keys.F1
                    ' F1 anywhere on the form opens the help file at a fixed topic; KeyPreview set
                    ' in Load lets this handler see keys before the focused control does.
                    Help.ShowHelp(Me, Application.StartupPath & "\CCM.chm", HelpNavigator.TopicId, "107")
            End Select
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtRecepient_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtRecepient.KeyDown, ctxtmsg.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.F1
                    ' The topic is chosen by the sender's Tag string, not by the control
                    ' reference, so each box's Tag must hold the matching text for its help topic
                    ' to open.
                    Select Case sender.tag
                        Case "ctxtmsg"
                            Help.ShowHelp(Me, Application.StartupPath & "\CCM.chm", HelpNavigator.TopicId, "96")
                        Case "ctxtRecepient"
                            Help.ShowHelp(Me, Application.StartupPath & "\CCM.chm", HelpNavigator.TopicId, "98")
                        Case "cmdemail"
                            Help.ShowHelp(Me, Application.StartupPath & "\CCM.chm", HelpNavigator.TopicId, "105")
                    End Select
            End Select
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub frmErrorLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Places the form at the parent's top-left and turns on KeyPreview, which
        ' frmErrorLog_KeyDown needs to catch the shortcuts.
        Me.KeyPreview = True
        Try
            DisplayErrors()
            Me.PicEdit.Visible = False
            Me.picedit1.Visible = False
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
        ' Sits outside the Try, so the wait message is switched off even when loading the errors
        ' fails.
        WaitForm.Instance("ShowMessage", Nothing) = False
    End Sub

    Public Sub DisplayErrors()
        Try
            ListeMailAddress = Nothing
            Dim strError As String = ""
            Dim lstrResult As String
            ' Query 1 returns the user's log rows; the table is bound to the grid whether or not
            ' it has rows, so an empty result still clears old rows.
            lstrResult = myUtilclass.getErrorlog(ModuleGlobal.gstrLoginId, 1, "", "", ModuleGlobal.gstrProvider)
            ListeMailAddress = ModuleDataAccess.GetDataTable(lstrResult, ModuleGlobal.gstrDbUser, ModuleGlobal.gstrDbPassword, ModuleGlobal.garrConnection(0), strError, ModuleGlobal.gstrProvider)

            If ListeMailAddress.Rows.Count > 0 Then
                grConErrorLog.DataSource = ListeMailAddress.DefaultView
                grvwErrorLog.OptionsBehavior.Editable = False
                grvwErrorLog.OptionsView.ColumnAutoWidth = True
                ' Column widths are set only when rows exist; each named column must be present in
                ' the query 1 result.
                grvwErrorLog.Columns("interfaceTime").Width = 150
                grvwErrorLog.Columns("DateTime").Width = 300
                grvwErrorLog.Columns("Exception").Width = 450
                grvwErrorLog.Columns("Form").Width = 100
                grvwErrorLog.Columns("Message").Width = 450
                grvwErrorLog.Columns("Methodname").Width = 150
                grvwErrorLog.Columns("errortype").Width = 150
                grvwErrorLog.Columns("Type").Width = 100
                grvwErrorLog.Columns("Username").Width = 150
                grvwErrorLog.Columns("Validation").Width = 100
            Else
                grConErrorLog.DataSource = ListeMailAddress.DefaultView
            End If


            Dim dtbluserdetails As New DataTable
            ' Query 2 supplies the user's details. The send step reads the recipients from the
            ' recipient box and the To line from the globals set here.
            lstrResult = myUtilclass.getErrorlog(ModuleGlobal.gstrLoginId, 2, "", "", ModuleGlobal.gstrProvider)
            dtbluserdetails = ModuleDataAccess.GetDataTable(lstrResult, ModuleGlobal.gstrDbUser, ModuleGlobal.gstrDbPassword, ModuleGlobal.garrConnection(0), strError, ModuleGlobal.gstrProvider)

            If Not dtbluserdetails Is Nothing Then

                If dtbluserdetails.Rows.Count > 0 Then
                    ' Only the first row is used; its values go both to the text boxes and to the
                    ' globals that sendUserApprovedEmailNtfCDO and getErrorMsg read later.
                    Me.ctxtRecepient.Text = dtbluserdetails.Rows(0).Item("UserEmail").ToString.Trim
                    ModuleGlobal.gstrUserEmail = dtbluserdetails.Rows(0).Item("UserEmail").ToString.Trim
                    Me.ctxtmsg.Text = dtbluserdetails.Rows(0).Item("CSPhoneNumber").ToString.Trim
                    ModuleGlobal.gstrCSPhoneNumber = dtbluserdetails.Rows(0).Item("CSPhoneNumber").ToString.Trim
                End If
            End If
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            ' Before closing it sets both flags, so FormClosing does not cancel, and it re-enables
            ' the main form's menu items.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to quit" & Me.Text, "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mblnrefClosesForm = True
                mblnIsFormClosing = True
                frmCCM.mnucompparameter.Enabled = True
                frmCCM.mnCompany.Enabled = True
                frmCCM.mnumandatory.Enabled = True
                frmCCM.mnuResetDisplay.Enabled = True
                frmCCM.mnuErrorLog.Enabled = True
                mobjCls = Nothing
                mdtblLog = Nothing
                Me.Close()
                Me.Dispose(True)
                GC.Collect()
                GC.SuppressFinalize(Me)
            End If
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub ReportBug() Handles Me.BugReport

        Dim strSuggestionUrl As String = ""
        Try
            ' The query string carries the UserId setting and a fixed Source value.
            strSuggestionUrl = "http://bugtracker.example/Members/MemberDetails.aspx?UserId=" & ModuleGlobal.GetSettingValue("UserId") & "&Source=ErrorLog"
            Dim xmlhttp As New MSXML2.XMLHTTP
            ' The third argument False makes the request synchronous, so send blocks until the
            ' response or a failure arrives.
            xmlhttp.open("GET", strSuggestionUrl, False)
            xmlhttp.setRequestHeader("Content-Type", "text/xml")
            xmlhttp.send()

            If Err.Number <> 0 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Err.Description, "Error in " & Me.Text)
            End If
            If xmlhttp.status = 50 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Error while reporting Bug" & Me.Text)
            ElseIf xmlhttp.status = 200 Then
                ' A 200 reply whose trimmed text starts with "SP" in any case is shown as a
                ' failure; any other reply text is shown as it stands. A trimmed reply shorter
                ' than two characters makes Substring throw, and the Catch below handles it.
                If xmlhttp.responseText.Trim.Substring(0, 2).ToUpper = "SP" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Error while reporting Bug" & Me.Text)
                Else
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(xmlhttp.responseText)
                End If
            ElseIf xmlhttp.status > 400 And xmlhttp.status < 500 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Error while reporting Bug", "Error in " & Me.Text)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Error while reporting Bug" & Me.Text)
            End If
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub ErrorLog_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, three controls on the main form are sent to the back of the z-order;
            ' the Normal and Minimized branch does nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                frmCCM.PicApexLogo.SendToBack()
                frmCCM.PnlCntrApexlogo.SendToBack()
                frmCCM.lblapexMoto.SendToBack()
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

            End If
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub cmdemail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdemail.Click
        Try
            Dim strMsg As String = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Sending the Selected Mail", "Error in " & Me.Text, MessageBoxButtons.YesNo))
            If strMsg = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Sending needs a non-empty recipient box and at least one grid row; either check ends
            ' the click before any file is written.
            If ctxtRecepient.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please enter mail Address or use Ctrl+F4 to load list of Addresses to enter ", "Error in " & Me.Text, MessageBoxButtons.OK)
                Dim result As Boolean = ctxtRecepient.Focus()
                Exit Sub
            End If
            If grvwErrorLog.RowCount <= 0 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No data Found ", "Error in " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            'Save data to Excel File

            If Directory.Exists(Application.StartupPath & "\Tempmailattach") = False Then
                Dim mydir As DirectoryInfo = Directory.CreateDirectory(Application.StartupPath & "\Tempmailattach")
            End If
            ' Fixed path, so each send overwrites the previous export; sendUserApprovedEmailNtfCDO
            ' looks for this same file.
            Dim ErrorXlsFile As String = Application.StartupPath & "\Tempmailattach\ErrorLog.xls"

            grvwErrorLog.ExportToXls(ErrorXlsFile)

            ' The progress picture stays visible until sendUserApprovedEmailNtfCDO hides it, on
            ' either the success path or the error path.
            PicEdit.Visible = True
            mThreadEmail = New System.Threading.Thread(AddressOf sendUserApprovedEmailNtf)
            mThreadEmail.Start()

        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

#Region "AutomationEmailsGmail"
    ''' <summary>
    ''' Runs on the worker thread, where InvokeRequired is True. Invoke runs the mail routine on the
    ''' UI thread and blocks this thread until it returns. A failure from that call is only stored
    ''' in sstrErrorDescription and is not shown.
    ''' </summary>
    Private Sub sendUserApprovedEmailNtf()
        Dim msg As String = ""
        Dim strCcId As New ArrayList
        Dim ds As New DataSet
        Dim dtblCOmpSett As New DataTable
        Dim strEmailTo As String = ""
        Dim strEmailCC As String = ""
        Try
            If Me.InvokeRequired = True Then
                Dim obj As Object = Me.Invoke(New MethodInvoker(AddressOf sendUserApprovedEmailNtfCDO))
            End If
        Catch ex As Exception
            sstrErrorDescription = ex.Message
        End Try
    End Sub
    Private Sub sendUserApprovedEmailNtfCDO()

        Dim ObjCCMail As New Microsoft.Office.Interop.Outlook.Application()
        Dim objMessageBox As New DZACTXLib.dzactxctrl()
        mThreadEmail.Abort()
        mThreadEmail = Nothing
        Dim strEmailSend As String
        Dim bsflag As Boolean = False
        Dim strSubject As String = "ErrorLog"
        Dim ff As Object
        Dim vsCcEmail As String = ""
        Dim lstrCC As Object
        Dim lstrCCname As String
        Try
            Dim mailObj As Microsoft.Office.Interop.Outlook.Application = ObjCCMail
            Dim ObjSpecialFolder As Object
            Dim ObjCCFolder As Object
            Dim mailobj1 As Object
            Dim objAttachments As Object
            ObjSpecialFolder = mailObj.GetNamespace("MAPI")
            ObjCCFolder = ObjSpecialFolder.GetDefaultFolder(4)

            mstrAttachPath = Application.StartupPath & "\Tempmailattach\ErrorLog.xls"

            ' Dir returns an empty string when the folder is missing, and MkDir then creates it.
            If Dir(Path.GetDirectoryName(mstrAttachPath), FileAttribute.Directory) = "" Then
                MkDir(Path.GetDirectoryName(mstrAttachPath))
            End If
            strEmailSend = Me.ctxtRecepient.Text
            bsflag = False
            Dim strEmails As String = Trim(strEmailSend)

            If Len(strEmails) > 0 Then
                ' Dir returns the file name when the export exists, so ff is empty when there is
                ' no file, and then no mail is built.
                ff = Dir(Application.StartupPath & "\Tempmailattach\ErrorLog.xls", FileAttribute.Normal)
                If ff <> "" Then
                    mstrAttachPath = Application.StartupPath & "\Tempmailattach\" + ff
                    mailobj1 = ObjCCMail.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                    mailobj1.Subject = "Error Log Report"
                    ' The To line takes gstrCSPhoneNumber, which DisplayErrors filled from the
                    ' CSPhoneNumber column; the addresses from the recipient box are added as further
                    ' recipients below.
                    mailobj1.To = ModuleGlobal.gstrCSPhoneNumber
                    objAttachments = mailobj1.Attachments
                    objAttachments.Add(mstrAttachPath, , 1, "ErrorLog")
                    ' Worked example for a recipient of "a@x;b@y". CCcount 1 finds ";" at 4, adds
                    ' "a@x" and jumps to 4; Next makes it 5, no separator remains, so "b@y" is
                    ' added and the loop ends. ";" is searched before vbCr, so CR splitting only
                    ' applies after the last ";".
                    For CCcount As Integer = 1 To Len(strEmailSend)
                        If (InStr(CCcount, strEmailSend, ";")) > 0 Then
                            lstrCCname = Mid(strEmailSend, CCcount, (InStr(CCcount, strEmailSend, ";")) - CCcount)
                            lstrCC = mailobj1.Recipients.Add(lstrCCname)
                            ' CCcount jumps to the separator, and Next moves one past it. For
                            ' "a@x;" the jump gives 4, Next gives 5, which is past Len 4, so the
                            ' loop ends without adding an empty name.
                            CCcount = InStr(CCcount, strEmailSend, ";")
                        ElseIf (InStr(CCcount, strEmailSend, vbCr)) > 0 Then
                            lstrCCname = Mid(strEmailSend, CCcount, (InStr(CCcount, strEmailSend, vbCr)) - CCcount)
                            lstrCC = mailobj1.Recipients.Add(lstrCCname)
                            CCcount = InStr(CCcount, strEmailSend, vbCr)
                        Else
                            lstrCCname = Mid(strEmailSend, CCcount)
                            lstrCC = mailobj1.Recipients.Add(lstrCCname)
                            Exit For
                        End If
                    Next

                    Me.Refresh()

                    ' Display opens the mail window before Send submits the item through Outlook.
                    mailobj1.Display()
                    mailobj1.Send()

                    bsflag = True

                End If
            End If
            ' The send is recorded only when a mail item was created and sent, that is when
            ' the recipient box is non-empty and the exported file exists.
            If bsflag = True Then
                Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Messege sent to Customer Services", "Error in " & Text, MessageBoxButtons.OK)
                ' The database follow-up runs only after a successful send.
                getErrorMsg()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Mail not sent In SPC order...", "Error in " & Text, MessageBoxButtons.OK)
            End If


            ' Both pictures are hidden on the normal path and again in Catch, so the progress
            ' indicator never stays shown after an error.
            PicEdit.Visible = False
            Me.picedit1.Visible = False
        Catch ex As Exception
            PicEdit.Visible = False
            Me.picedit1.Visible = False
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub getErrorMsg()
        Try
            Dim iResult As Integer = 0
            Dim lstrResult As String
            ' Runs queries 4, then 5 if query 2 returns rows, then 3 with the trimmed recipient
            ' and message text. Query 3 must affect exactly one row, or a message tells the user
            ' to contact the admin.
            lstrResult = myUtilclass.getErrorlog(ModuleGlobal.gstrLoginId, 4, "", "", ModuleGlobal.gstrProvider)
            iResult = ModuleDataAccess.ExecuteCommand(lstrResult, ModuleGlobal.gstrProvider)


            ' The grid stays unbound after this until DisplayErrors runs again, for example from
            ' CmdRefresh.
            grConErrorLog.DataSource = Nothing

            Dim mdtblErr As New DataTable
            Dim strWhere As String = ""
            lstrResult = myUtilclass.getErrorlog(ModuleGlobal.gstrLoginId, 2, "", "", ModuleGlobal.gstrProvider)
            ' strWhere is passed in the error-text position that DisplayErrors fills with
            ' strError.
            mdtblErr = ModuleDataAccess.GetDataTable(lstrResult, ModuleGlobal.gstrDbUser, ModuleGlobal.gstrDbPassword, ModuleGlobal.garrConnection(0), strWhere, ModuleGlobal.gstrProvider)
            If mdtblErr.Rows.Count > 0 Then
                lstrResult = myUtilclass.getErrorlog(ModuleGlobal.gstrLoginId, 5, "", "", ModuleGlobal.gstrProvider)
                iResult = ModuleDataAccess.ExecuteCommand(lstrResult, ModuleGlobal.gstrProvider)
            End If
            lstrResult = myUtilclass.getErrorlog(ModuleGlobal.gstrLoginId, 3, Me.ctxtRecepient.Text.ToString.Trim, Me.ctxtmsg.Text.ToString.Trim, ModuleGlobal.gstrProvider)
            iResult = ModuleDataAccess.ExecuteCommand(lstrResult, ModuleGlobal.gstrProvider)
            If iResult <> 1 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Cannot send Mail Contact Admin", "Error in " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If
        Catch ex As Exception
            ModuleGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        ' Reloads both the grid and the recipient and message boxes, overwriting anything typed
        ' into them.
        DisplayErrors()
    End Sub
End Class
