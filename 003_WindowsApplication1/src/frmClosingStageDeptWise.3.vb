' Loads a client's closing record and the status of six closing stages into paired tick boxes and
' remark boxes, then on save writes those six stages to a pipe-delimited text file, uploads it and
' can record an online entry. getFormData and the save handler share the transaction id, the
' client code box and ObjclsMaster, whose getClosingStageDeptWise builds a different query for
' each mode number 1 to 5. Save runs its guards in order (client exists, DPDept duplicate check,
' prior transaction), then writes, uploads, prompts, and reloads through getFormData on a
' successful insert. Option Compare Text makes every string = and <> here case-insensitive, so the
' stage-name tests also match "kyc closed".
Option Compare Text
Imports DevExpress.XtraPrinting
Imports System.DirectoryServices
Imports System.IO
Imports System.IO.File
Imports DevExpress
Imports DevExpress.XtraEditors
Imports System.Data
Imports TORVEDOR
Imports System.Data.Common
Imports System.IO.Compression
Partial Public Class frmClosingStageDeptWise
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compared with "DPDept" in save; only on that exact value (case aside) does the
    ''' duplicate-closing check with mode 4 run.
    ''' </summary>
    Dim EntitlementId As String
    ''' <summary>
    ''' Supplies the query text for each mode; ClsGlobalHelper.BindDataTable then runs it against
    ''' gstrConString.
    ''' </summary>
    Dim ObjclsMaster As clsMasterother
    ''' <summary>
    ''' The six pairs are cleared first because the stage loop below only ever ticks boxes. Without
    ''' the reset, ticks and remarks from the previously loaded client would remain.
    ''' </summary>
    Private Sub getFormData()

        chkKycSuspended.Checked = False
        txtKycRemarks.Text = ""
        chkSecSent.Checked = False
        txtSecSent.Text = ""
        chkDpDept.Checked = False
        txtDpDept.Text = ""
        chkRMAccount.Checked = False
        txtRMAccount.Text = ""
        chkKycClossed.Checked = False
        txtKYCClossed.Text = ""
        chkKycClossed.Checked = False
        txtKYCClossed.Text = ""
        chkClosed.Checked = False
        txtClosed.Text = ""

        Dim dt As New DataTable
        Dim strQuery As String = ""
        ' Mode 1 looks the client up by code and fills PAN, BO id and name. The date is set to now
        ' here but is replaced by the stored entry date if mode 2 returns rows.
        strQuery = ObjclsMaster.getClosingStageDeptWise(gstrClosingDeptTransId, 1, ctxtClientCode.Text, "", gstrConString)
        dt = ClsGlobalHelper.BindDataTable(strQuery, gstrConString)

        If Not IsNothing(dt) Then
            If dt.Rows.Count > 0 Then
                ctxtPanCard.Text = dt.Rows(0)("PanNo").ToString()
                ctxtBoId.Text = dt.Rows(0)("BoId").ToString()
                cTxtClientName.Text = dt.Rows(0)("Client_Name").ToString()
                ctxtDate.Text = DateTime.Now.ToString()

            Else
                XtraMessageBox.Show("Client Id Not Exists", "NSDL CDSL")
                cTxtClientName.Text = ""
                ctxtDate.Text = ""
            End If
        End If

        ' Mode 2 returns one row per recorded stage. The first row supplies the document-closed
        ' value and entry date for the whole record.
        strQuery = ObjclsMaster.getClosingStageDeptWise(gstrClosingDeptTransId, 2, ctxtClientCode.Text, "", gstrConString)
        dt = ClsGlobalHelper.BindDataTable(strQuery, gstrConString)
        Dim i As Integer
        If Not IsNothing(dt) Then
            If dt.Rows.Count > 0 Then
                leDoccumentClossed.Text = dt.Rows(0)("DocumentClosed").ToString().Trim()
                ctxtDate.Text = dt.Rows(0)("EntryDate").ToString().Trim()
                ' i is zero from its declaration, so the scan starts at the first row.
                For i = i To dt.Rows.Count - 1
                    ' A row counts only when its trimmed Action is "Yes". For example, a row with
                    ' "Dp Dept", "Yes" and "sent" ticks chkDpDept, puts "sent" in txtDpDept and
                    ' locks that box so recorded remarks stay read-only. Rows with another Action
                    ' leave their pair cleared.
                    If dt.Rows(i)("SubmissionsStage").ToString().Trim() = "KYC Suspended" And dt.Rows(i)("Action").ToString().Trim() = "Yes" Then
                        chkKycSuspended.Checked = True
                        txtKycRemarks.Text = dt.Rows(i)("Remarks").ToString().Trim()
                        txtKycRemarks.Enabled = False
                    ElseIf dt.Rows(i)("SubmissionsStage").ToString().Trim() = "Sec-Sent" And dt.Rows(i)("Action").ToString().Trim() = "Yes" Then
                        chkSecSent.Checked = True
                        txtSecSent.Text = dt.Rows(i)("Remarks").ToString().Trim()
                        txtSecSent.Enabled = False
                    ElseIf dt.Rows(i)("SubmissionsStage").ToString().Trim() = "Dp Dept" And dt.Rows(i)("Action").ToString().Trim() = "Yes" Then
                        chkDpDept.Checked = True
                        txtDpDept.Text = dt.Rows(i)("Remarks").ToString().Trim()
                        txtDpDept.Enabled = False
                    ElseIf dt.Rows(i)("SubmissionsStage").ToString().Trim() = "RM Account" And dt.Rows(i)("Action").ToString().Trim() = "Yes" Then
                        chkRMAccount.Checked = True
                        txtRMAccount.Text = dt.Rows(i)("Remarks").ToString().Trim()
                        txtRMAccount.Enabled = False
                    ElseIf dt.Rows(i)("SubmissionsStage").ToString().Trim() = "KYC Closed" And dt.Rows(i)("Action").ToString().Trim() = "Yes" Then
                        chkKycClossed.Checked = True
                        txtKYCClossed.Text = dt.Rows(i)("Remarks").ToString().Trim()
                        txtKYCClossed.Enabled = False
                    ElseIf dt.Rows(i)("SubmissionsStage").ToString().Trim() = "Closed" And dt.Rows(i)("Action").ToString().Trim() = "Yes" Then
                        chkClosed.Checked = True
                        txtClosed.Text = dt.Rows(i)("Remarks").ToString().Trim()
                        txtClosed.Enabled = False
                    End If


                Next
            End If
        End If

        ' Mode 3 takes no client code. Only the first row is read, and its columns are named
        ' exactly as the six stages; each value goes to that stage's label.
        strQuery = ObjclsMaster.getClosingStageDeptWise(gstrClosingDeptTransId, 3, "", "", gstrConString)
        dt = ClsGlobalHelper.BindDataTable(strQuery, gstrConString)
        If Not IsNothing(dt) Then
            lblKYCSuspended.Text = dt.Rows(0)("KYC Suspended").ToString()
            lblSecSent.Text = dt.Rows(0)("Sec-Sent").ToString()
            lblDPDept.Text = dt.Rows(0)("Dp Dept").ToString()
            lblRMAccount.Text = dt.Rows(0)("RM Account").ToString()
            lblKYCClosed.Text = dt.Rows(0)("KYC Closed").ToString()
            lblClosed.Text = dt.Rows(0)("Closed").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Each handler keeps the remark box editable only while its tick box is on. getFormData
    ''' disables the remark box on the line after ticking it, so that order must stay if a handler
    ''' fires on that assignment.
    ''' </summary>
    Private Sub chkKycSuspended_CheckedChanged(sender As Object, e As EventArgs)
        If chkKycSuspended.Checked = True Then
            txtKycRemarks.Enabled = True
        Else
            txtKycRemarks.Enabled = False
        End If
    End Sub
    Private Sub chkSecSent_CheckedChanged(sender As Object, e As EventArgs)
        If chkSecSent.Checked = True Then
            txtSecSent.Enabled = True
        Else
            txtSecSent.Enabled = False
        End If
    End Sub
    Private Sub chkDpDept_CheckedChanged(sender As Object, e As EventArgs)
        If chkDpDept.Checked = True Then
            txtDpDept.Enabled = True
        Else
            txtDpDept.Enabled = False
        End If
    End Sub
    Private Sub chkRMAccount_CheckedChanged(sender As Object, e As EventArgs)
        If chkRMAccount.Checked = True Then
            txtRMAccount.Enabled = True
        Else
            txtRMAccount.Enabled = False
        End If
    End Sub
    Private Sub chkKycClossed_CheckedChanged(sender As Object, e As EventArgs)
        If chkKycClossed.Checked = True Then
            txtKYCClossed.Enabled = True
        Else
            txtKYCClossed.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the final Closed stage.
    ''' </summary>
    Private Sub chkClosed_CheckedChanged(sender As Object, e As EventArgs)
        If chkClosed.Checked = True Then
            txtClosed.Enabled = True
        Else
            txtClosed.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs on the form's SaveClick event. Every guard exits before any file is created, so a
    ''' rejected save leaves nothing on disk.
    ''' </summary>
    Private Sub frmClosingStageDeptWise_Click() Handles Me.SaveClick
        Dim output1 As System.IO.StreamWriter = Nothing
        Try


            Dim str As String = "Depcode_"
            Dim fileName As String

            Dim currentDate As DateTime = Now

            ' The name has second precision, for example "Depcode_" + "yyyy.MM.dd HH.mm.ss" +
            ' ".txt". Two saves in the same second give the same name, and the second overwrites
            ' the first.
            fileName = str + currentDate.ToString("yyyy.MM.dd HH.mm.ss") + ".txt"


            Dim strLine As String = ""
            Dim DT As New DataTable
            Dim strQuery As String = ""

            strQuery = ObjclsMaster.getClosingStageDeptWise(gstrClosingDeptTransId, 1, ctxtClientCode.Text, "", gstrConString)
            DT = ClsGlobalHelper.BindDataTable(strQuery, gstrConString)

            If DT.Rows.Count = 0 Then
                XtraMessageBox.Show("Client Id Not Exists", "NSDL CDSL")
                Exit Sub
            End If
            ' Any row from mode 4 for this client and document-closed value blocks the save.
            If EntitlementId = "DPDept" Then
                strQuery = ObjclsMaster.getClosingStageDeptWise(gstrClosingDeptTransId, 4, ctxtClientCode.Text, leDoccumentClossed.Text.ToString(), gstrConString)
                DT = ClsGlobalHelper.BindDataTable(strQuery, gstrConString)
                If DT.Rows.Count <> 0 Then
                    XtraMessageBox.Show("Closed Process Already Done", "NSDL CDSL")
                    Exit Sub
                End If
            End If


            ' Mode 5 must return at least one row for this client; otherwise the user is asked to
            ' complete the transaction entry first.
            strQuery = ObjclsMaster.getClosingStageDeptWise(gstrClosingDeptTransId, 5, ctxtClientCode.Text, "", gstrConString)
            DT = ClsGlobalHelper.BindDataTable(strQuery, gstrConString)
            If DT.Rows.Count = 0 Then
                Dim iRes As DialogResult = XtraMessageBox.Show("Please Do Transaction Entry First, If it is not done.", "NSDL CDSL")
                Exit Sub
            End If

            ' Append is False, so an existing file of that name is replaced. Text is written in
            ' the system default encoding.
            output1 = New System.IO.StreamWriter(gstrDirectoryName & "\Text\" + fileName, False, System.Text.Encoding.Default)
            ' Each stage line is ClientCode|Stage|Y or N|Remarks|, and the remark is written even
            ' when the box is unticked. For example, client A100 with KYC Suspended ticked and
            ' remark "pending" gives "A100|SB|Y|pending|". That stage is tagged "SB", while the
            ' other five lines use the same names as the mode 2 rows.
            strLine = ctxtClientCode.Text & "|"
            strLine = strLine & "SB"

            If chkKycSuspended.Checked Then strLine = strLine & "|" & "Y" & "|" Else strLine = strLine & "|" & "N" & "|"
            strLine = strLine & txtKycRemarks.Text & "|"
            output1.WriteLine(strLine)

            strLine = ""

            strLine = ctxtClientCode.Text & "|"
            strLine = strLine & "Sec-Sent"

            If chkSecSent.Checked Then strLine = strLine & "|" & "Y" & "|" Else strLine = strLine & "|" & "N" & "|"
            strLine = strLine & txtSecSent.Text & "|"
            output1.WriteLine(strLine)
            strLine = ""

            strLine = ctxtClientCode.Text & "|"
            strLine = strLine & "Dp Dept"

            If chkDpDept.Checked Then strLine = strLine & "|" & "Y" & "|" Else strLine = strLine & "|" & "N" & "|"
            strLine = strLine & txtDpDept.Text & "|"
            output1.WriteLine(strLine)
            strLine = ""

            strLine = ctxtClientCode.Text & "|"
            strLine = strLine & "RM Account"

            If chkRMAccount.Checked Then strLine = strLine & "|" & "Y" & "|" Else strLine = strLine & "|" & "N" & "|"
            strLine = strLine & txtRMAccount.Text & "|"
            output1.WriteLine(strLine)
            strLine = ""

            strLine = ctxtClientCode.Text & "|"
            strLine = strLine & "KYC Closed"

            If chkKycClossed.Checked Then strLine = strLine & "|" & "Y" & "|" Else strLine = strLine & "|" & "N" & "|"
            strLine = strLine & txtKYCClossed.Text & "|"
            output1.WriteLine(strLine)
            strLine = ""

            strLine = ctxtClientCode.Text & "|"
            strLine = strLine & "Closed"

            If chkClosed.Checked Then strLine = strLine & "|" & "Y" & "|" Else strLine = strLine & "|" & "N" & "|"
            strLine = strLine & txtClosed.Text & "|"
            output1.WriteLine(strLine)
            ' Closing before the upload ensures the file is complete on disk. The Finally block
            ' still disposes the writer if an exception occurs while writing.
            output1.Close()

            ' If the upload helper returns False, the save stops before the online prompt and
            ' leaves every control editable.
            If Not cf_ftpUploadFile_Active(gstrDirectoryName, fileName) Then Exit Sub
            ' Yes sends the online insert. No exits without locking the form. Cancel opens the
            ' file location and then falls through to the lock.
            Dim resOnline As DialogResult = XtraMessageBox.Show("Do You Want to Pass OnLine Entry??", "NSDL PICKUP", MessageBoxButtons.YesNoCancel)
            If resOnline = System.Windows.Forms.DialogResult.Yes Then
                Dim Arr As New ArrayList
                ' Each entry pairs a tag with a value using "|"; funMakeXML turns them into the
                ' call to sp_InsertClosingDeptStageData.
                Arr.Add("D" & "|")
                Arr.Add("|" & fileName)
                Arr.Add("|" & gstrFileTiming)
                Arr.Add("DocuemntClosed" & "|" & leDoccumentClossed.EditValue)
                Dim strClosingDept As String = CStr(clsXMLHelper.funMakeXML("sp_InsertClosingDeptStageData", Arr, gstrLoginUserCode, gstrClientIP, gstrDbDetails(0), 1L))

                ' A result beginning "01" means success, and the text from index 3 onward is
                ' shown. For example, "01 Saved" displays "Saved". Any other result is shown
                ' whole.
                If strClosingDept.Substring(0, 2) <> "01" Then
                    MessageBox.Show(strClosingDept, "NSDL CDSL")
                Else
                    Dim Res As DialogResult = XtraMessageBox.Show(strClosingDept.Substring(3), "NSDL CDSL")
                    OpenFileLocation()
                    ' Reloading shows the just-saved stages ticked, with their remarks read-only.
                    getFormData()
                End If
            Else
                Dim Res1 As DialogResult = resOnline
                If Res1 = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                Dim Res2 As DialogResult = resOnline
                If Res2 = System.Windows.Forms.DialogResult.Cancel Then
                    OpenFileLocation()
                End If
            End If

            ' Reached after Yes, whether the insert succeeded or not, and after Cancel. All inputs
            ' and the search button are locked so the same client cannot be saved again from this
            ' screen.
            chkKycSuspended.Enabled = False
            txtKycRemarks.Enabled = False
            chkSecSent.Enabled = False
            txtSecSent.Enabled = False
            chkDpDept.Enabled = False
            txtDpDept.Enabled = False
            chkRMAccount.Enabled = False
            txtRMAccount.Enabled = False
            chkKycClossed.Enabled = False
            txtKYCClossed.Enabled = False
            chkClosed.Enabled = False
            txtClosed.Enabled = False
            ctxtClientCode.Enabled = False
            leDoccumentClossed.Enabled = False
            btnSearch.Enabled = False
        Catch ex As Exception
            ' Any exception, including one from a query or from writing the file, is reported
            ' through frmexception instead of escaping the event.
            frmexception(ex, Me)
        Finally
            If output1 IsNot Nothing Then output1.Dispose()
        End Try

    End Sub
End Class
