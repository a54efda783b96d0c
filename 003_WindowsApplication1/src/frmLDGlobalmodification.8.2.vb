' Drives a client global-modification form through its event handlers. These handlers clear the
' form, tick grid rows from a text file of client codes, send a chosen file over FTP, and fill in
' a client code from a search dialog. The cboOption choice (LD, CDSL or NSDL) decides whether a
' firm must be picked and which grid column imported codes are matched against. Option Compare
' Text makes every string "=" test here case-insensitive, so "ld" or "Active" in any case still
' match. Handlers share class-level fields such as lcFileName, srFileReader and sInputLine.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub clearform()
        ' The field list is emptied before Disablecontrols and clearcontrol run, so those helpers
        ' work on a form with no field selected.
        leFieldList.EditValue = ""
        Disablecontrols()
        clearcontrol()
    End Sub
    Private Sub frmLDGlobalmodification_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only Escape is handled, and only after the user confirms with Yes. No leaves every
        ' control exactly as it was.
        Select Case e.KeyCode
            Case Keys.Escape
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    leldfirmname.EditValue = Nothing
                    grconselect.DataSource = Nothing
                    grConImportData.DataSource = Nothing
                    Me.cmdImportClientList.Enabled = False
                    cmdsave.Enabled = False
                    Me.cmdExcel.Enabled = False
                    Me.cmdRefresh.Enabled = True

                    leFieldList.EditValue = Nothing
                    Me.ctrlCheckedit1.CheckState = CheckState.Unchecked
                    Me.ctrlTextEdit1.Text = ""
                    Me.ctrlLookUpEdit1.EditValue = Nothing
                    ' All three dynamic editor captions go back to the placeholder "Field Name"
                    ' until a field is chosen again.
                    Me.lblcheckedit.Text = "Field Name"
                    Me.lblLookupEdit.Text = "Field Name"
                    Me.lblTextEdit.Text = "Field Name"
                    Me.ctxtClientCode.Text = ""
                    Me.lblImportFile.Visible = False
                    Me.btnImportFile.Visible = False
                    Me.hylnkSampleFile.Visible = False
                Else
                    Exit Sub
                End If
        End Select
    End Sub
    Private Sub leldfirmname_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles leldfirmname.EditValueChanging
        ' Runs before the new firm is committed, so rows selected for the previous firm never stay
        ' visible under a different firm.
        grconselect.DataSource = Nothing
    End Sub

    Private Sub grvwselect_GotFocus(sender As Object, e As EventArgs) Handles grvwselect.GotFocus
        ' DefaultFont is a static DevExpress setting, so this changes the default appearance font
        ' for every DevExpress control in the application, not just this grid.
        DevExpress.Utils.AppearanceObject.DefaultFont = New Font("Bookman Old Style", 7.8)
    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImportClientList.Click
        Try
            ' Only the LD option needs a firm. For CDSL and NSDL the import goes straight to the
            ' file dialog.
            If cboOption.Text.Trim = "LD" Then
                If leldfirmname.Text.Trim = "" Then
                    XtraMessageBox.Show("Please Select Firm", Me.Text)
                    leldfirmname.Focus()
                    Exit Sub
                End If
            End If
            If FileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                lcFileName = FileDialog.FileName
                If FileDialog.FileName = "" Then
                    Exit Sub
                End If
                mcfile = FileDialog.SafeFileName
                Dim lcincode As String = ""
                Dim lcrow As Integer = 0
                Dim lcCodenotfound As String = ""
                ' A file that no longer exists ends the import silently, with no message.
                If System.IO.File.Exists(lcFileName) = True Then

                    srFileReader = System.IO.File.OpenText(lcFileName)
                Else

                    Exit Sub
                End If

                Do
                    sInputLine = srFileReader.ReadLine()
                    ' ReadLine returns Nothing at end of file. The loop leaves here before that
                    ' value is trimmed, so the While test at the bottom is never what ends it.
                    If sInputLine Is Nothing Then
                        Exit Do
                    End If
                    lcincode = sInputLine.Trim
                    If cboOption.Text.Trim = "LD" Then
                        ' When company info entry 16 equals "0035", LD codes are matched against
                        ' the UCC Code column instead of the Backoffice Code column.
                        If gCompanyinfo(16) = "0035" Then
                            lcrow = grvwselect.LocateByValue("LD UCC Code", lcincode)
                        Else
                            lcrow = grvwselect.LocateByValue("LD Backoffice Code", lcincode)
                        End If
                    ElseIf cboOption.Text.Trim = "CDSL" Then
                        lcrow = grvwselect.LocateByValue("CDSL BOID", lcincode)
                    ElseIf cboOption.Text.Trim = "NSDL" Then
                        lcrow = grvwselect.LocateByValue("NSDL BOID", lcincode)
                    End If
                    ' LocateByValue returns a negative row handle when no row holds the code. For
                    ' example, with lines "A1" and "ZZ", if only "A1" is in the grid, that row's
                    ' Select becomes 1 and lcCodenotfound ends as "ZZ, ".
                    If lcrow >= 0 Then
                        grvwselect.SetRowCellValue(lcrow, "Select", 1)
                    Else
                        lcCodenotfound &= lcincode & ", "
                    End If
                Loop While Not sInputLine Is Nothing
                srFileReader.Close()
                ' The summary appears only when at least one code was unmatched, and it keeps the
                ' trailing ", ".
                If Not Trim(lcCodenotfound) = "" Then
                    XtraMessageBox.Show("Client code not found : " & lcCodenotfound, Me.Text)
                End If
            End If
        Finally
            ' Finally runs on every path out of the Try, including the early Exit Sub branches, so
            ' the dialog is always disposed.
            FileDialog.Dispose()
        End Try
    End Sub

    Private Sub ctrlLookUpEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles ctrlLookUpEdit1.EditValueChanged
        ' Choosing "Active" ticks the check editor and shows it with its label through
        ' visiblecontrol.
        If ctrlLookUpEdit1.Text.Trim = "Active" Then
            ctrlCheckedit1.Checked = True
            visiblecontrol(lblcheckedit, ctrlCheckedit1)
        End If
    End Sub

    Private Sub cboOption_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboOption.Validating
        ' Runs when focus leaves the option box. LD enables the firm lookup and moves focus to it.
        ' Any other option disables the lookup and clears its firm, and FillFieldList is then
        ' called for every option.
        If cboOption.Text.Trim = "LD" Then
            leldfirmname.Enabled = True
            leldfirmname.Focus()
        Else
            leldfirmname.Enabled = False
            leldfirmname.EditValue = Nothing
        End If
        FillFieldList()
    End Sub
    Private Sub OpenImportPOAFile()
        Try
            If frmMenu.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frmMenu.Cmdlg.FileName = "" Then
                    Exit Sub
                End If
                lcFileName = frmMenu.Cmdlg.FileName
                ' The full path is split so that lcgetfilepath keeps the folder and lcFileName
                ' keeps only the file name. Ftptransfer below receives both.
                lcgetfilepath = System.IO.Path.GetDirectoryName(lcFileName)
                lcFileName = frmMenu.Cmdlg.SafeFileName
                Dim lcFilePath As String
                lcFilePath = ""
                ' An empty or "0" port uses the host as-is. Otherwise trailing slashes are trimmed
                ' and the port added; for example, host "srv/" with port "2121" gives "srv:2121/".
                If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then
                    lcFilePath = Trim(gcHostname)
                Else
                    lcFilePath = (Trim(gcHostname)).TrimEnd("/"c) & ":" & gcFTPportnumber.Trim & "/"
                End If
                Dim ldCheckStatus As Tuple(Of Boolean, Integer)
                ldCheckStatus = FtpFileExistSize(lcFilePath & lcFileName, lcFileName)
                Ftptransfer(lcgetfilepath, lcFileName)
            End If
        Catch ex As Exception
            ' Any failure during selection or transfer goes to CatchOperations and does not reach
            ' the caller.
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub btnImportFile_Click(sender As Object, e As EventArgs) Handles btnImportFile.Click
        OpenImportPOAFile()
        ' OpenImportPOAFile handles its own exceptions, so Save is enabled after every click, even
        ' when the dialog was cancelled or the transfer failed.
        cmdsave.Enabled = True
    End Sub

    Private Sub ctxtClientCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtClientCode.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim lcSearchString As String
                Dim lcCodeArray() As String
                Dim lccallfrom As New frmCommonSearch
                lcSearchString = ""
                lcSearchString = ""
                ' The (+) marks are Oracle outer joins, so clients with no LD, CDSL or NSDL
                ' details still appear. The account-type join is an inner join, and only clients
                ' with status 'T' are listed.
                lcSearchString = lcSearchString & " select distinct  tblclmast.cclientcode as ""Client Code"", tblldcldetails.cowncode as ""LD Code"" , "
                lcSearchString = lcSearchString & " tblclmast.cclientname as ""Client Name"",tblcdslcldetails.cclientboid as ""CDSL Code"", tblnsdlcldetails.cclientboid as ""NSDL Code"", "
                lcSearchString = lcSearchString & " tblaccounttype.caccountdesc as ""A/c Description"" "
                lcSearchString = lcSearchString & " from tblclmast, tblldcldetails, tblcdslcldetails, tblnsdlcldetails, tblaccounttype "
                lcSearchString = lcSearchString & " where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+) "
                lcSearchString = lcSearchString & " and  tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+) "
                lcSearchString = lcSearchString & " and  tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+) "
                lcSearchString = lcSearchString & " and tblclmast.naccounttype=tblaccounttype.naccounttype "
                lcSearchString = lcSearchString & " and tblclmast.cclientstatus='T'"
                pHelpon = ""
                With lccallfrom
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcSearchString
                    lcSearchString = lcSearchString & " tblaccounttype.caccountdesc as ""A/c Description"" "
                    ' Each entry pairs a grid caption with its column, written caption§column, and
                    ' entries are separated by ¥.
                    .SearchFiledsList = "Client Code§tblclmast.cclientcode¥LD Code§tblldcldetails.cowncode¥Client Name§tblclmast.cclientname¥CDSL Code§tblcdslcldetails.cclientboid¥NSDL Code§tblnsdlcldetails.cclientboid¥A/c Description§tblaccounttype.caccountdesc"
                End With
                lccallfrom.grvwSearch.OptionsView.ShowAutoFilterRow = True
                lccallfrom.ShowDialog(Me)
                If lccallfrom.pcSearchRetString <> "" Then
                    ' The dialog returns the chosen row's values joined by ¥. Only the first value
                    ' goes into the client code box.
                    lcCodeArray = Split(lccallfrom.pcSearchRetString, "¥")
                    Me.ctxtClientCode.Text = lcCodeArray(0).Trim
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
