' Lets a user look up a user group, mark its menu rights in a tree, and save them. Saving checks
' that a group code is entered, then SavFile writes two backup .sav files, one from the roles grid
' and one from the menu tree. After the user confirms, Update_MenuRights builds a parameter list
' for USER_RIGHTS and passes it to GenerateSql. SavFile fills DF_SavFile1 and DF_SavFile2, which
' that list sends on, so SavFile must run before Update_MenuRights. Option Compare Text makes this
' file's string comparisons case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Common

Partial Public Class frmutigroupmaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the CODE and NodeVal rows that SavFile writes to the second backup file after
    ''' AcceptChanges.
    ''' </summary>
    Dim dtclone As DataTable
    Dim pcUserID As String
    Dim vmPrevData As Boolean
    ''' <summary>
    ''' Backup file names set by SavFile and sent to GenerateSql as SAVFILE1 and SAVFILE2.
    ''' </summary>
    Dim DF_SavFile1, DF_SavFile2 As String

    ''' <summary>
    ''' On Yes, re-enables the main form's menu items and the admin user button, then closes the
    ''' form; No leaves everything as it was.
    ''' </summary>
    Private Sub CLOSE_Click() Handles Me.CloseClick
        Try
            If XtraMessageBox.Show(MsgNewClicked, gc_Msg_Cap_Normal & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                vmPrevData = True

                frmMain.mnucompparameter.Enabled = True
                frmMain.mnCompany.Enabled = True
                frmMain.mnumandatory.Enabled = True
                frmMain.mnuResetDisplay.Enabled = True

                frmMain.mnuUtiUserGroupMast.Enabled = True
                cnuadmin.BtnUser.Enabled = True
                Me.Close()

            End If
        Catch ex As Exception
            DefaultErrhand(ex, Me)
        Finally
        End Try
    End Sub

    Private Sub Search_Click() Handles Me.SearchClick
        Try
            Dim frmSearch As New frmCommonSearch
            Dim pcSql As String = ""
            Dim SearchValue() As String

            pcSql = ""
            pcSql = pcSql & "Select GROUPID, DESCRIPTION from USER_GROUPS"
            ' When the encryption flag is "1", a random number from Rnd is appended after " #~ "
            ' and the query is passed to EncryptSql with the user groups table name; the plain
            ' query is logged first.
            If gc_EncryptFlag = "1" Then
                sg_lstvalue = Rnd()
                pcSql = pcSql & " #~ " & sg_lstvalue
                Logger.WriteLog(LogCategory.Debug, "PWD Search Query: " & pcSql)
                pcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(pcSql, gc_Table_User_Groups)
                Logger.WriteLog(LogCategory.Debug, "Encrypt Query" & pcSql)
            End If
            sg_cursor = ""
            With frmSearch
                .pcSearchFormCap = "Search " & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcSql
                .OrderBy = "DESCRIPTION"
                ' Entries are separated by "!" and each entry's parts by "~".
                .SearchFiledsList = "GROUPID~SRHGROUPID~String~1000~10!DESCRIPTION~SRHGROUPNAME~String~107000~50"
            End With
            frmSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            Call frmSearch.ShowDialog(Me)

            ' The returned string is split on "|", and its first part, trimmed, is the group ID
            ' passed to SearchPopulateData.
            If frmSearch.pcSearchRetString <> "" Then
                SearchValue = Split(frmSearch.pcSearchRetString, "|")
                SearchPopulateData(SearchValue(0).Trim)
            End If

        Catch ex As Exception
            DefaultErrhand(ex, Me)
        End Try
    End Sub

    Private Sub SAVE_Click() Handles Me.SaveClick
        Try
            'Check is Empty the Data
            If ctxtGroupID.Text.Trim = "" Then
                Dim dlg As DialogResult
                dlg = XtraMessageBox.Show(MsgFieIdNotEmpty, gc_Msg_Cap_Warning & Me.Text, MessageBoxButtons.OK)
                ctxtGroupID.Focus()
                Exit Sub
            End If

            'Backup Directory
            SavFile()

            Dim ans As String
            ans = XtraMessageBox.Show(MsgUser, gc_Msg_Cap_Normal & Me.Text, MessageBoxButtons.YesNoCancel)
            ' ans holds the DialogResult as a string, so it compares as a number: 6 is Yes (save),
            ' 7 is No (stop), 2 is Cancel (reset the form through NEW_Click).
            If ans = 6 Then
                Update_MenuRights()
            ElseIf ans = 7 Then
                Exit Sub
            ElseIf ans = 2 Then
                Call NEW_Click()
            End If

        Catch ex As Exception
            DefaultErrhand(ex, Me)
        Finally
        End Try
    End Sub
    Private Sub Update_MenuRights()

        Dim nodecount As Integer = 0
        ' Only top-level nodes are checked, and the loop stops at the first Checked or
        ' Indeterminate one; if none is found, a warning is shown and nothing is saved.
        For i = 0 To tlMenuRights.Nodes.Count - 1
            If tlMenuRights.Nodes(i).CheckState = CheckState.Checked Or tlMenuRights.Nodes(i).CheckState = CheckState.Indeterminate Then
                nodecount = nodecount + 1
                Exit For
            End If
        Next

        If nodecount = 0 Then
            Dim dlg As DialogResult
            dlg = XtraMessageBox.Show(MsgMenuId, MsgMenuCap)
            tlMenuRights.Focus()
            Exit Sub
        End If
        Dim cmdSqlparam As ArrayList
        cmdSqlparam = New ArrayList
        ' After the leading token, each entry is a "NAME = value" string with the raw field text
        ' appended.
        cmdSqlparam.Add(c_TokenSQL)
        cmdSqlparam.Add("GROUPID = " & pcUserID)
        cmdSqlparam.Add("GROUPCODE = " & ctxtGroupID.Text.Trim)
        cmdSqlparam.Add("QUERYSTRING = " & ctxtGroupName.Text.Trim)
        cmdSqlparam.Add("SAVFILE1 = " & DF_SavFile1)
        cmdSqlparam.Add("SAVFILE2 = " & DF_SavFile2)
        cmdSqlparam.Add("MODIFIED_BY = " & gc_loginname)
        cmdSqlparam.Add("PREFERENCES = " & leProfile.EditValue)
        cmdSqlparam.Add("RIGHTTYPE = " & IIf(chkUnmask.Checked = True, gc_Reset_Checked_cri, gc_Reset_UnChecked_cri))

        Dim strResult As String = GenerateSql("USER_RIGHTS", cmdSqlparam, gc_DBUser, gc_password, gc_DBEngineFile(0), 1)
        ' The first two characters of the result are a status flag, where FLAGCHR means success,
        ' and the rest is the message shown in both cases. A result shorter than two characters
        ' makes Substring throw, which reaches SAVE_Click's handler.
        If strResult.Substring(0, 2) <> FLAGCHR Then
            DevExpress.XtraEditors.XtraMessageBox.Show(strResult.Substring(2), gc_Msg_Cap_Normal & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        Else

            Dim dlg As DialogResult
            dlg = XtraMessageBox.Show(strResult.Substring(2), gc_Msg_Cap_Normal & Me.Text, MessageBoxButtons.OK)
            cmdSqlparam.Clear()
            'Move to New
            Call NEW_Click()
            ' After a successful save, the form is reset and the roles are reloaded.
            PopulateRoles()
        End If
    End Sub
    Private Sub SavFile()
        Dim pcdata As String = ""
        Dim i As Integer = 0
        'Backup the Record before Action
        Dim sw As StreamWriter = Nothing
        Try
            ' The timestamp is day, month, year, hours, minutes, seconds; 5 March 2024 14:07:09
            ' gives "05032024140709". Two saves in the same second reuse the name and overwrite
            ' the file.
            DF_SavFile1 = gc_Savfile_UserRight_Mst + Now.ToString("ddMMyyyHHmmss") + ".sav"
            ' Create the file, or overwrite if the file exists. 
            sw = New StreamWriter(gc_SavFilePath & "\" & DF_SavFile1, False, System.Text.Encoding.Default)
            pcdata = ""

            ' Commits any pending cell edit and clears filters so that RowCount covers every row.
            grvwRoles.CloseEditor()
            grvwRoles.ValidateEditor()
            grvwRoles.ClearColumnsFilter()

            For i = 0 To grvwRoles.RowCount - 1
                pcdata = ""
                pcdata = pcdata & grvwRoles.GetRowCellValue(i, "COMMAND") & COMMA
                ' STATUS 1 maps to the checked constant and anything else to unchecked. Each line
                ' is "COMMAND,flag," with a trailing comma, and the file ends with an "End" line.
                pcdata = pcdata & IIf(grvwRoles.GetRowCellValue(i, "STATUS") = 1, gc_Reset_Checked_cri, gc_Reset_UnChecked_cri) & COMMA

                sw.WriteLine(pcdata)
            Next
            sw.WriteLine("End")
            sw.Close()

            ' The tree is expanded and its hidden columns are shown while node values are written,
            ' then hidden again after the second file is written.
            tlMenuRights.ExpandAll()
            tlMenuRights.Columns("NodeVal").Visible = True
            tlMenuRights.Columns("CODE").Visible = True
            tlMenuRights.Columns("COMMAND").Visible = True

            ' NodeVal is set here only on top-level nodes: 1 when Checked or Indeterminate,
            ' otherwise 0. Each top node is then passed to GetAllCheckedRecord.
            For j As Integer = 0 To tlMenuRights.Nodes.Count - 1
                If tlMenuRights.Nodes(j).CheckState = CheckState.Checked Or tlMenuRights.Nodes(j).CheckState = CheckState.Indeterminate Then
                    tlMenuRights.Nodes(j).SetValue("NodeVal", 1)
                Else
                    tlMenuRights.Nodes(j).SetValue("NodeVal", 0)
                End If
                GetAllCheckedRecord(tlMenuRights.Nodes.Item(j))
            Next j

            ' Commits pending row changes, so rows marked deleted are removed before the rows are
            ' written out.
            dtclone.AcceptChanges()

            DF_SavFile2 = gc_Savfile_UserRight_Det + Now.ToString("ddMMyyyHHmmss") + ".sav"

            ' Create the file, or overwrite if the file exists. 
            sw = New StreamWriter(gc_SavFilePath & "\" & DF_SavFile2, False, System.Text.Encoding.Default)
            pcdata = ""
            For i = 0 To dtclone.Rows.Count - 1
                ' A NodeVal of "1" maps to the checked constant.
                pcdata = pcdata & dtclone.Rows(i)("CODE").ToString.Trim & COMMA & IIf(dtclone.Rows(i)("NodeVal").ToString.Trim = "1", gc_Reset_Checked_cri, gc_Reset_UnChecked_cri) & COMMA

                sw.WriteLine(pcdata)
                pcdata = ""
            Next

            sw.WriteLine("End")
            sw.Close()
            tlMenuRights.Columns("NodeVal").Visible = False
            tlMenuRights.Columns("CODE").Visible = False
            tlMenuRights.Columns("COMMAND").Visible = False

            ' If DirectoryExists returns False for either file, the method returns without hiding
            ' the grid columns.
            If Not DirectoryExists(gc_SavFilePath, DF_SavFile1) Then
                Exit Sub
            End If
            If Not DirectoryExists(gc_SavFilePath, DF_SavFile2) Then
                Exit Sub
            End If

            ' Hides the COMMAND and STATUS columns when the grid's data source has rows.
            If Not grConRoles.DataSource Is Nothing Then
                If grConRoles.DataSource.Rows.Count > 0 Then
                    grvwRoles.Columns("COMMAND").Visible = False
                    grvwRoles.Columns("STATUS").Visible = False
                End If
            End If

        Catch ex As Exception
            DefaultErrhand(ex, Me)
        Finally
            ' Closes the writer if an exception left it open; closing an already closed
            ' StreamWriter does nothing.
            If sw IsNot Nothing Then sw.Close()
        End Try


    End Sub
    Private Sub frmutigroupmaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape, once confirmed, resets the form through NEW_Click without closing it.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show(MsgEsc, gc_Msg_Cap_Confirm & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    NEW_Click()
                End If
            End If
        Catch ex As Exception
            DefaultErrhand(ex, Me)
        Finally

        End Try
    End Sub

End Class
