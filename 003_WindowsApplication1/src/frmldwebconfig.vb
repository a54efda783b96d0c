' Loads key, description and value rows for a chosen software type into a grid, lets the user
' change only the value column, and saves every row to a pipe-delimited file under the Reports
' folder before writing an audit entry. The lookup is filled when its handle is created, and its
' selected value drives Refresh. Edit is enabled only after Refresh finds rows, and Edit in turn
' enables Save. Save first builds the file and records its name in lcFILENAME, then passes that
' name on for release and auditing, and finally returns the form to its browse state through
' clearscreen.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports CCMService.Entity
Public Class frmldwebconfig
    Dim pbisClosing As Boolean
    Dim pblCancelWarningswitch As Boolean
    Dim loButtonPressed As Object
    ''' <summary>
    ''' Set by createlospecificationvarible and read by the Save handler, so it always names the
    ''' most recently written file.
    ''' </summary>
    Dim lcFILENAME As String
    Dim lcLogFileName As String
    Dim myFunction As New LDcommonFunctions
    Dim loDataResults As New DataTable
    Dim lcWhseCode As String
    Dim reppcb As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private Property fillsoftwaretype As Object
    Private Property loDataTable As Object
    Dim clsUtility As New TORVEDOR.clsUtility

    Sub New()
        ' The wait form is raised before the designer controls are built, so it shows while the
        ' form is constructed.
        WaitForm.Instance("Loading, Please wait.", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' On Yes the form closes, and the web config menu item on the main MDI form is enabled again
    ''' so the screen can be reopened.
    ''' </summary>
    Private Sub brcmdexit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brcmdexit.ItemClick
        Try
            If XtraMessageBox.Show("Do you want to exit?", "Exit " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                pbisClosing = True
                pblCancelWarningswitch = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                MyBase.Dispose(True)
                MyBase.Close()
                My.Forms.mdiMain.mnuwebconfig.Enabled = True
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub brcmdrefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brcmdrefresh.ItemClick
        Dim lcDATAGROUP As String = ""
        Dim loDataTable As New DataTable
        Dim lcscreenname As String = ""
        ' Edit stays off until the load succeeds and finds rows.
        brcmdedit.Enabled = False
        Try
            ' A blank software type resets the form to its browse state instead of running a
            ' query.
            If lesoftwaretype.Text.Trim = "" Then
                XtraMessageBox.Show("Please select software type", "" & Me.Text)
                clearscreen()
                Exit Sub
            End If
            ' EditValue holds the selected lookup row's "value" column, because the lookup's
            ' ValueMember is "value".
            lcDATAGROUP = clsUtility.getldwebconfig(gg_softwaretype, 1, CStr(lesoftwaretype.EditValue), gcxmlFileName)
            loDataTable = ReadDataToTable(lcDATAGROUP, gcxmlFileName)
            ' When no table comes back, the grid keeps whatever it showed before, and Edit stays
            ' off.
            If loDataTable IsNot Nothing Then
                If loDataTable.Rows.Count > 0 Then
                    grconwebconfig.DataSource = loDataTable
                    brcmdedit.Enabled = True
                    LD_grvwSettings(grvwwebconfig)
                    grvwwebconfig.OptionsBehavior.Editable = False
                    grvwwebconfig.Columns("value").OptionsColumn.ReadOnly = False
                    For x = 0 To grvwwebconfig.Columns.Count - 1
                        grvwwebconfig.Columns(x).OptionsColumn.ReadOnly = True
                    Next
                    grvwwebconfig.Columns("value").OptionsColumn.ReadOnly = False
                Else
                    ' An empty result shows a message and moves focus back to the lookup, and Edit
                    ' stays disabled.
                    Dim ans = XtraMessageBox.Show("No more data available!", "Message Details: " & Text)
                    Dim lbFocused = lesoftwaretype.Focus
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Dim ans = XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to edit mode. Only Save stays active, while Refresh, Exit and the lookup are
    ''' disabled so the loaded rows cannot be replaced during editing.
    ''' </summary>
    Private Sub brcmdedit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brcmdedit.ItemClick
        Dim loDataTable As New DataTable
        Try
            If lesoftwaretype.Text.Trim = "" Then
                Dim ans = XtraMessageBox.Show("Please select software type", Text)
                Exit Sub
            End If
            If grvwwebconfig.RowCount = 0 Then
                XtraMessageBox.Show("Nothing to edit!", Text)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            LD_grvwEnabledEditing(True)
            ' The value column is given the repotxtvalue editor only for this edit session.
            grvwwebconfig.Columns("value").ColumnEdit = repotxtvalue
            myFunction.LD_EnableChange(Me, True)
            brcmdedit.Enabled = False
            brcmdsave.Enabled = True
            brcmdrefresh.Enabled = False
            brcmdexit.Enabled = False
            lesoftwaretype.Enabled = False
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Dim ans = XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub brcmdsave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brcmdsave.ItemClick
        Try
            Dim ans As String = CStr(XtraMessageBox.Show("Do you want to save this/these record/s?", "Message Details: " & Me.Text, MessageBoxButtons.YesNoCancel))
            Select Case ans
                Case vbYes
                    ' Must run before createsoftwarerelease, because it sets lcFILENAME. It writes the
                    ' file only after the user answers Yes.
                    Call createlospecificationvarible()
                    ' If the release step returns False, the handler exits with the form still in
                    ' edit mode, so Save can be tried again.
                    If createsoftwarerelease(Path, lcFILENAME) = True Then
                        Dim lcMessage As New ArrayList
                        With lcMessage
                            .Add("data")
                            .Add("XML File Path:" & lesoftwaretype.EditValue.Trim)
                            .Add("File Name: " & lcFILENAME)
                            .Add("Saved Successfully By Username: " & gcUserName)
                        End With
                        ' The first entry is the literal "data". The other entries record the
                        ' lookup's path value, the file name and the user.
                        Dim response As String = AUDITLOG("Web Config", lcMessage, gcServerName, gcDatabaseName, gcConnectionInfo(0), 1)
                        ' The response starts with a two-character status. The text after it is
                        ' shown either way, but only an "OK" status goes on to clear the screen.
                        If response.Substring(0, 2) = "OK" Then
                            XtraMessageBox.Show(response.Substring(2), "Message Details: " & Text, MessageBoxButtons.OK)
                        Else
                            XtraMessageBox.Show(response.Substring(2), "Message Details: " & Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        lcMessage.Clear()
                        loDataTable = Nothing
                        Call clearscreen()
                    Else
                        Exit Sub
                    End If
                ' No leaves the grid and edit mode as they are. Cancel drops the edits through
                ' clearscreen and then clears the grid below.
                Case vbNo
                    Exit Sub
                Case vbCancel
                    Call clearscreen()
            End Select
            grconwebconfig.DataSource = Nothing
        Catch ex As Exception
            Dim ans = XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LdBaseFormb(Byval sender As Object, Byval e As EventArgs) Handles MyBase.Load
        ' Save stays disabled from load until Edit turns it on.
        brcmdsave.Enabled = False
    End Sub

    Private Sub createlospecificationvarible()
        Dim objStreamWriter As System.IO.StreamWriter = Nothing
        Try
            Dim loDataTable As New DataTable
            Dim lcReldate As String = ""
            Dim lcRecord As String
            Dim lcpath As String = tpath()
            ' For example, a save at 14:05:09 gives a 14-digit stamp ending in "140509", followed
            ' by ".xml". The name is "webconfig", then whatever tpath() returns, then that stamp.
            lcReldate = Format(Now, "yyyyMMddHHmmss") & ".xml"
            lcReldate = lcpath & lcReldate
            lcFILENAME = "webconfig" & lcReldate
            ' The file is created under Path\Reports and overwritten if it exists (append is
            ' False). It uses the system default encoding.
            objStreamWriter = New System.IO.StreamWriter(Path & "\Reports\" & lcFILENAME, False, System.Text.Encoding.Default)
            ' Every row of the data source is written, whatever the filter currently shows.
            For lnCtr = 0 To grvwwebconfig.DataController.ListSourceRowCount - 1
                lcRecord = ""
                ' Each record has the form key|desc|value|, with every cell trimmed and a trailing
                ' pipe after the value.
                lcRecord = lcRecord & grvwwebconfig.GetListSourceRowCellValue(lnCtr, "key").ToString.Trim & "|"
                lcRecord = lcRecord & grvwwebconfig.GetListSourceRowCellValue(lnCtr, "desc").ToString.Trim & "|"
                lcRecord = lcRecord & grvwwebconfig.GetListSourceRowCellValue(lnCtr, "value").ToString.Trim & "|"
                objStreamWriter.WriteLine(lcRecord)
            Next lnCtr
            ' After all the rows comes a single closing line, "3.0.0".
            objStreamWriter.WriteLine("3.0.0")
            objStreamWriter.Close()
            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Create Web Config to .xml Completed: " & Now.ToString("yyyy-MM-dd HH:mm:ss.fff"))
        Catch ex As Exception
            ' Rethrown so the Save handler's Catch reports it. The Finally block still closes the
            ' writer.
            Throw
        Finally
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its browse state: controls are cleared and locked, Refresh, Exit and the
    ''' lookup are enabled, Save and Edit are disabled, and the grid is read-only.
    ''' </summary>
    Private Sub clearscreen()
        Try
            myFunction.LD_ClearControls(Me)
            myFunction.LD_EnableChange(Me, False)
            brcmdsave.Enabled = False
            brcmdrefresh.Enabled = True
            brcmdedit.Enabled = False
            brcmdexit.Enabled = True
            lesoftwaretype.Enabled = True
            grvwwebconfig.OptionsBehavior.Editable = False
        Catch ex As Exception
            Dim ans = XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LD_grvwEnabledEditing(ByVal pblEnableEditing As Boolean)
        grvwwebconfig.OptionsBehavior.Editable = pblEnableEditing

    End Sub

    ''' <summary>
    ''' Fills the software type lookup once its window handle exists, using the string that
    ''' getldwebconfig returns in mode 2.
    ''' </summary>
    Private Sub lesoftwaretype_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lesoftwaretype.HandleCreated
        Try
            lesoftwaretype.Properties.DataSource = Nothing
            lesoftwaretype.Properties.Columns.Clear()
            Dim lc_IsGroup = ""
            Dim lcSoftwareType As String = ""
            lcSoftwareType = clsUtility.getldwebconfig(gg_softwaretype, 2, "", gcxmlFileName)
            lesoftwaretype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            ' With the dropdown never shown, the user picks an entry by typing and auto-complete,
            ' matched against the "key" display column.
            lesoftwaretype.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            lesoftwaretype.Properties.DataSource = GetDataTable(lcSoftwareType, gcServerName, gcDatabaseName, gcConnectionInfo(0), lc_IsGroup, gcxmlFileName).DefaultView
            ' The two columns are added only when binding the data source created none.
            If lesoftwaretype.Properties.Columns.Count = 0 Then
                lesoftwaretype.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("value", 10, "XML File Path"))
                lesoftwaretype.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("key", 10, "Software Type"))
            End If
            lesoftwaretype.Properties.DisplayMember = "key"
            lesoftwaretype.Properties.ValueMember = "value"
            ' Hiding "value" keeps the path out of view, while it still serves as the EditValue.
            lesoftwaretype.Properties.Columns("value").Visible = False
        Catch ex As Exception
            Dim ans = XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
