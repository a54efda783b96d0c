' Drives a score master maintenance form from its toolbar: each toolbar click is matched by item
' name to a form event, and a handler below does the work for that event. The handlers share a
' mode string, the loaded data table, and helpers for the toolbar, the controls and the database
' connection. New and Save make the form editable and hide two toolbar items. Edit opens a browse
' dialog built from a company query. Cancel asks for confirmation, sends the combo values and
' eight check-box flags to a stored procedure, then refreshes the display from the first data row.
' Option Compare Text makes every string comparison here case-insensitive, including the item
' names, the captions and the result prefix.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports clientlevel
Imports System.ComponentModel
Partial Public Class frmcipscorebranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Designer"
#End Region

    ''' <summary>
    ''' Toolbar helper; LD_EnableDisableToolBar is called with a different state key after New, Save
    ''' and Cancel to switch which bar items can be used.
    ''' </summary>
    Dim mytoolbarfrm As LDToolBar
    Dim mycon As LDconnection
    ''' <summary>
    ''' Holds the loaded rows. Save and Cancel act only when it has rows, and after Cancel's
    ''' procedure succeeds, the first two columns of its first row are reloaded into the controls.
    ''' </summary>
    Dim tableseektype As DataTable
    Dim mycommonfunc As LDcommonFunctions
    ''' <summary>
    ''' Set to True only when the user confirms exit, just before the form is disposed and closed.
    ''' </summary>
    Dim Frmclosebool As Boolean
    Dim strBrowsequery As String
    ''' <summary>
    ''' Mode string set by New, Save and Cancel. Cancel passes it to the stored procedure as one of
    ''' its parameters and tests it again after a successful call.
    ''' </summary>
    Dim strmode As String
    ''' <summary>
    ''' Company-specific helper whose getCipscorebranchmaster result becomes the browse dialog's
    ''' query.
    ''' </summary>
    Dim ocompany As TORVEDOR.clsCompanySpecificMaster

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Raises the form event whose looked-up name matches the clicked item; a name that
            ' matches none does nothing. Handlers run synchronously inside this Try, so their
            ' exceptions reach LD_ErrorHandler here.
            Select Case e.Item.Name
                Case StringTable.Lookup(1331807)
                    RaiseEvent FrmNewClick()
                Case StringTable.Lookup(71262)
                    RaiseEvent FrmSaveClick()
                Case StringTable.Lookup(71280)
                    RaiseEvent FrmCancelClick()
                Case StringTable.Lookup(71289)
                    RaiseEvent FrmExitClick()
                Case StringTable.Lookup(1280714)
                    RaiseEvent FrmDirectPrintClick()
                Case StringTable.Lookup(1331825)
                    RaiseEvent FrmEditClick()
                Case StringTable.Lookup(1331814)
                    RaiseEvent FrmDeleteClick()
            End Select
        Catch exp As Exception
            LD_ErrorHandler(exp, Me)
        End Try
    End Sub

    Private Sub FrmNew() Handles Me.FrmNewClick
        Dim pctablevalue As String = ""
        Dim tableid As String
        Dim rtnid As String
        Try
            tableid = StringTable.Lookup(3705770)
            rtnid = StringTable.Lookup(3705723)
            ' Leaves before any control is touched if the rights check fails, so the form keeps
            ' its current state.
            If LD_CheckRights(tableid, rtnid) = False Then Exit Sub
            mycommonfunc.LD_ClearControls(Me)
            strmode = StringTable.Lookup(135876)
            mycommonfunc.LD_EnableChange(Me, True)
            mytoolbarfrm.LD_EnableDisableToolBar(brMainMenu, StringTable.Lookup(1884))
            ' Hides the two bar items whose captions match these looked-up values. Items are typed
            ' Object, so Caption and Visible are resolved by late binding at run time.
            For Each bar As Object In brMainMenu.Items
                If bar.Caption = StringTable.Lookup(71298) Or bar.Caption = StringTable.Lookup(71289) Then
                    bar.Visible = False
                End If
            Next
            ' All eight score check boxes start unchecked for a new entry, on top of the general
            ' control clear above.
            chkscoreblank.CheckState = CheckState.Unchecked
            chkscore0.CheckState = CheckState.Unchecked
            chkscore1.CheckState = CheckState.Unchecked
            chkscore2.CheckState = CheckState.Unchecked
            chkscore3.CheckState = CheckState.Unchecked
            chkscore4.CheckState = CheckState.Unchecked
            chkscore5.CheckState = CheckState.Unchecked
            chkscore6.CheckState = CheckState.Unchecked
        Catch exp As Exception
            LD_ErrorHandler(exp, Me)
        End Try
    End Sub

    Private Sub FrmEditToolStrip() Handles Me.FrmEditClick
        strBrowsequery = ocompany.getCipscorebranchmaster(PcCompany, 3, "", "", PcUserId)
        Using objBrowse As New FrmCommonBrowse
        Dim ArrRetVal() As String
        With objBrowse
            .pcBrowFormCap = StringTable.Lookup(4194) & Me.Text
            .pcColWidth = StringTable.Lookup(3705805)
            .pcBrowQuery = strBrowsequery
            .pcBrowseInputString = StringTable.Lookup(3705836)
            .mbmultivalue = True
            Dim dlgBrowse As System.Windows.Forms.DialogResult = .ShowDialog(Me)
            ' Returning here with no selection still leaves the Using block, so the browse form is
            ' disposed either way.
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        ' Splits the dialog's returned string on a looked-up separator.
        ArrRetVal = Split(objBrowse.pcBrowRetString, StringTable.Lookup(4386))
        End Using
    End Sub

    Private Sub Frmsave() Handles Me.FrmSaveClick
        Dim pctablevalue As String = StringTable.Lookup(3706054)
        Dim tableid As String = StringTable.Lookup(3705723)
        If LD_CheckRights(pctablevalue, tableid) = False Then Exit Sub
        ' Editing is allowed only when data is loaded. With no rows, a message box is shown and
        ' the mode stays unchanged.
        If tableseektype.Rows.Count > 0 Then
            strmode = StringTable.Lookup(149407)
            mycommonfunc.LD_EnableChange(Me, True)
            mytoolbarfrm.LD_EnableDisableToolBar(brMainMenu, StringTable.Lookup(71262))
            For Each bar As Object In brMainMenu.Items
                If bar.Caption = StringTable.Lookup(71298) Or bar.Caption = StringTable.Lookup(71289) Then
                    bar.Visible = False
                End If
            Next
            ' DNFillDisplay stays off while editing; Cancel turns it back on only when rows remain
            ' after its refresh.
            DNFillDisplay.Enabled = False
        Else
            Dim dlgresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.Lookup(1923607), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub Frmcancel() Handles Me.FrmCancelClick
        Dim pctablevalue As String = StringTable.Lookup(3706091)
        Dim tableid As String = StringTable.Lookup(3705723)
        If LD_CheckRights(pctablevalue, tableid) = False Then Exit Sub
        ' With no rows there is nothing to act on, so a message is shown and nothing is sent to
        ' the database.
        If tableseektype.Rows.Count = 0 Then
            Dim dlgresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.Lookup(1923607), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim dlgresult1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.Lookup(1895483), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.YesNo)
        If (dlgresult1 = DialogResult.Yes) Then
            strmode = StringTable.Lookup(68899)
            ' The wait form is shown while the parameters are gathered and is hidden again before
            ' the procedure call itself.
            WaitForm.Instance(StringTable.Lookup(1256281), Me) = True
            Dim arrparavalue As ArrayList
            arrparavalue = New ArrayList
            With arrparavalue
                .Add(StringTable.Lookup(68702))
                .Add(StringTable.Lookup(748119) & strmode)
                ' Each parameter is a looked-up prefix followed by a value. A combo with no value
                ' makes EditValue.ToString throw, and that exception ends up in LD_ErrorHandler in
                ' the toolbar click handler.
                .Add(StringTable.Lookup(3706126) & leage.EditValue.ToString.Trim)
                .Add(StringTable.Lookup(742134) & lebranchtype.EditValue.ToString.Trim)
                ' Each check box adds one of two looked-up flag strings depending on its state,
                ' and the procedure receives them in the order blank, then 0 through 6.
                .Add(StringTable.Lookup(3706163) & IIf(chkscoreblank.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706198) & IIf(chkscore0.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706225) & IIf(chkscore1.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706252) & IIf(chkscore2.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706279) & IIf(chkscore3.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706306) & IIf(chkscore4.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706333) & IIf(chkscore5.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706360) & IIf(chkscore6.Checked = True, StringTable.Lookup(2193), StringTable.Lookup(2134)))
                .Add(StringTable.Lookup(3706387) & leDestBranchType.EditValue.ToString.Trim)
            End With
            WaitForm.Instance(StringTable.Lookup(1213146), Nothing) = False
            ' Returns a status string whose first two characters are compared with a looked-up
            ' success code. For example, when the prefix differs, the first piece of the split
            ' result minus its first two characters is shown, and the form is left as it was.
            Dim result As String = mycon.LDExecProcedure(StringTable.Lookup(3706430), arrparavalue, PcDbUser, PcDbPassword, PcConnString(0), 1, Nothing)
            Dim StrArray() As String
            StrArray = Split(result, StringTable.Lookup(742841))
            If result.Substring(0, 2) <> StringTable.Lookup(2104) Then
                Dim dlgresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StrArray(0).Substring(2), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                DisplayData()
                If strmode = StringTable.Lookup(68899) Then
                    Dim dlgresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.Lookup(1923654), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.OK)
                End If
                mytoolbarfrm.LD_EnableDisableToolBar(brMainMenu, StringTable.Lookup(71280))
                mycommonfunc.LD_ClearControls(Me)
                mycommonfunc.LD_EnableChange(Me, False)
                ' After the refresh, the first two columns of the first row feed the memory
                ' variables and then the controls. If no rows remain, the grid is emptied instead.
                If tableseektype.Rows.Count <> 0 Then
                    AssignGridToMemoryvariables(tableseektype.Rows(0)(0).ToString, tableseektype.Rows(0)(1).ToString)
                    DisplayMemoryVariablesToControls()
                    DNFillDisplay.Enabled = True
                Else
                    GrConMain.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub FrmDirectPrint() Handles Me.FrmDirectPrintClick
        ' Sends the main grid view straight to print with the fixed option flags given here.
        LD_GridDirectPrint(GrVwMain, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub frmexit() Handles Me.FrmExitClick

        Dim dlgres1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.Lookup(1800114), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.YesNo)
        If (dlgres1 = DialogResult.Yes) Then
            Frmclosebool = True
            ' A confirmed exit re-enables these menu entries, including this form's own entry, and
            ' records the exit against that entry before the form is disposed and closed.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuCIPScoreBranchMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuCIPScoreBranchMaster)
            End With
            Me.Dispose(True)
            Me.Close()
        End If
    End Sub


End Class
