' Sets up the branch master form's editors. Each lookup box fills itself once from a query when
' its window handle is created. Text boxes filter keystrokes and validate the email and address
' lines, and the branch grid sends its focused row to the detail display. The shared mode field
' mcUact gates this behaviour: validations run only when it is non-empty, and grid navigation is
' ignored while it is "I" or "U". Ticking a firm in the firm grid runs CheckFirm and
' CheckRegionCode and stores the result in CSEL. Option Compare Text makes every string comparison
' here ignore case, including the mode tests and the control-name Select Case.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Fills the branch type lookup with fixed choices. HandleCreated can fire again when a handle
    ''' is recreated, and the DataSource test on the next line stops a second run from adding the
    ''' display column again.
    ''' </summary>
    Private Sub lebranchtype_HandleCreated(sender As Object, e As EventArgs) Handles lebranchtype.HandleCreated
        Try
            If Not lebranchtype.Properties.DataSource Is Nothing Then Exit Sub
            Dim lcquery3 As String = "" : Dim lcerror3 As String = ""
            ' The four choices are built as UNION ALL selects from DUAL, so they come back as a
            ' DataTable in the order written, like the queried lookups.
            lcquery3 += "SELECT 'SELF'  AS  ""BRANCHTYPE"" FROM DUAL UNION ALL SELECT  'SUB-BROKER'  AS  ""BRANCHTYPE"" FROM DUAL UNION ALL  "
            lcquery3 += "SELECT  'BRANCH'  AS  ""BRANCHTYPE"" FROM DUAL UNION ALL SELECT  'JT.VENTURE'  AS  ""BRANCHTYPE"" FROM DUAL  "
            With lebranchtype.Properties
                .DataSource = LD_DataTable(lcquery3, gcUserId, gcUserPass, gcDataString(0), lcerror3).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Together with AutoComplete, a value is picked by typing, which completes against
                ' the list, and the popup does not open by itself; Space closes it.
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCHTYPE", 20, "BRANCH TYPE"))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Display and value use the same column, so EditValue is the shown text itself,
                ' for example "SUB-BROKER".
                .DisplayMember = "BRANCHTYPE"
                .ValueMember = "BRANCHTYPE"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the regional code lookup from a table read over a database link, sorted by code. The
    ''' same once-only guard on DataSource applies.
    ''' </summary>
    Private Sub leregionalcode_HandleCreated(sender As Object, e As EventArgs) Handles leregionalcode.HandleCreated
        Try
            If Not leregionalcode.Properties.DataSource Is Nothing Then Exit Sub
            Dim lcquery3 As String = "" : Dim lcerror3 As String = ""
            lcquery3 += "SELECT CROCODE FROM LDBO.TBLREGIONMASTER@CMLDLINK ORDER BY CROCODE "
            With leregionalcode.Properties
                .DataSource = LD_DataTable(lcquery3, gcUserId, gcUserPass, gcDataString(0), lcerror3).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CROCODE", 20, "RO CODE"))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = "CROCODE"
                .ValueMember = "CROCODE"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Checks the branch email when focus leaves the box. An empty box passes, so the email is
    ''' optional.
    ''' </summary>
    Private Sub ctxtbranchemailaddress_Validating(sender As Object, e As CancelEventArgs) Handles ctxtbranchemailaddress.Validating
        Try
            ' With no mode set, the form is only being browsed, so focus may leave without any
            ' check.
            If mcUact = "" Then
                Return
            End If
            If sender.text = "" Then
                Return
            End If
            Dim lo_comm As New LDcommonFunctions

            ' The trimmed text is checked, so text made only of spaces is not skipped and reaches
            ' the check as empty. Failure refocuses the box and sets e.Cancel.
            If lo_comm.LD_EmailCheck(sender.text.TRIM, False) = False Then
                XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                e.Cancel = True
                sender.Focus()
                lo_comm = Nothing
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when grid focus moves from one column to another. It acts only when the column just
    ''' left is SEL, so the tick is judged after the user moves off it.
    ''' </summary>
    Private Sub grvwldfirmname_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldfirmname.FocusedColumnChanged
        Dim lcfirm As String
        If mcUact = "" Then
            Exit Sub
        End If
        Try
            If ctxtbranchcode.Text.Trim = "" Then
                Exit Sub
            End If
            If e.PrevFocusedColumn.FieldName = "SEL" Then
                ' Only a ticked row (SEL = 1) is checked. Unticking leaves CSEL at whatever value
                ' it had before.
                If grvwldfirmname.GetRowCellValue(grvwldfirmname.FocusedRowHandle, "SEL") = 1 Then
                    lcfirm = grvwldfirmname.GetRowCellValue(grvwldfirmname.FocusedRowHandle, "CUSERFIRMCODE")
                    ' CheckFirm returning False marks the firm as selectable (CSEL "Y"). True
                    ' shows the firm code and marks it "N", but SEL stays ticked.
                    If CheckFirm(grvwldfirmname.GetRowCellValue(grvwldfirmname.FocusedRowHandle, "CUSERFIRMCODE")) = False Then
                        grvwldfirmname.SetRowCellValue(grvwldfirmname.FocusedRowHandle, "CSEL", "Y")
                    Else
                        Dim lcexistfirm As String = grvwldfirmname.GetRowCellValue(grvwldfirmname.FocusedRowHandle, "CUSERFIRMCODE")
                        XtraMessageBox.Show("Branch already exists in firm " & lcexistfirm, "ZENSATRO - " & Me.Text)
                        grvwldfirmname.SetRowCellValue(grvwldfirmname.FocusedRowHandle, "CSEL", "N")
                    End If

                    ' This runs whatever the first check decided. Example: CheckFirm returns
                    ' False, so CSEL becomes "Y"; then CheckRegionCode returns True, so SEL is
                    ' reset to 0 and CSEL to "N", undoing the tick.
                    If CheckRegionCode(lcfirm) = True Then
                        XtraMessageBox.Show("Region code not exists in LD for Firm '" & lcfirm, "ZENSATRO - " & Me.Text)
                        grvwldfirmname.SetRowCellValue(grvwldfirmname.FocusedRowHandle, "SEL", 0)
                        grvwldfirmname.SetRowCellValue(grvwldfirmname.FocusedRowHandle, "CSEL", "N")
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all these text boxes. Each box's Properties.Tag holds the rule passed to
    ''' Validate. A rejected key is replaced by ChrW(0), so the character never reaches the box.
    ''' </summary>
    Private Sub ctxtbranchcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtbranchcode.KeyPress, ctxtbranchname.KeyPress, ctxtbranchemailaddress.KeyPress, ctxtbranchcontactperson.KeyPress, ctxtftpdiretory.KeyPress, ctxtctcldealercode.KeyPress, ctxtctclbranch.KeyPress, ctxtipaddress.KeyPress, ctxttelephoneno.KeyPress, ctxtmobileno.KeyPress, ctxtbranchaddress1.KeyPress, ctxtbranchaddress2.KeyPress, ctxtbranchaddress3.KeyPress, ctxtauthorisedsign1.KeyPress, ctxtauthorisedsign2.KeyPress
        'Adding The Validation Through Validations
        Try
            ' A new rule object is created for every keystroke; no state carries over between
            ' keys.
            Dim lovalidation As New clsValidate.CustomValidationRule

            If lovalidation.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False) = False Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtbranchaddress3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtbranchaddress3.Validating
        If mcUact = "" Then
            Exit Sub
        End If
        If ctxtbranchaddress2.Text.Trim = "" Then
            XtraMessageBox.Show("Address line2 can not be blank", "ZENSATRO - " & Me.Text)
            ctxtbranchaddress2.Text = ctxtbranchaddress3.Text
            ctxtbranchaddress3.Text = ""
            ctxtbranchaddress2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the default-branch check box always moves focus to the branch name, in any mode.
    ''' </summary>
    Private Sub chkdefaultbranch_Validating(sender As Object, e As CancelEventArgs) Handles chkdefaultbranch.Validating
        ctxtbranchname.Focus()
    End Sub

    ''' <summary>
    ''' Shows the clicked branch in the detail controls. The index is the data-source row, not the
    ''' visible row, so sorting the grid does not shift it.
    ''' </summary>
    Private Sub grvwldbranchdetails_Click(sender As Object, e As EventArgs) Handles grvwldbranchdetails.Click
        Try
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            Dim other As Integer
            ' Returns a negative value when no data row is focused, for example on an empty grid,
            ' and the display is then left unchanged.
            other = grvwldbranchdetails.GetFocusedDataSourceRowIndex()
            If other >= 0 Then
                ' The binding position and moDataTable are both indexed by the same data-source
                ' row. Column 0 of that row is the key passed to DisplayRecords, so moDataTable
                ' must be the grid's source in the same row order.
                DNFillDisplay.Position = grvwldbranchdetails.GetFocusedDataSourceRowIndex()
                DisplayRecords(moDataTable.Rows(other).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Wired to KeyUp, so by the time it runs, arrow or paging keys have already moved the focused
    ''' row and the new row is displayed.
    ''' </summary>
    Private Sub grvwldbranchdetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwldbranchdetails.KeyUp
        Try
            ' Like the click handler, keys are ignored during insert ("I") or update ("U").
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            Dim other As Integer
            other = grvwldbranchdetails.GetFocusedDataSourceRowIndex
            If other >= 0 Then
                DNFillDisplay.Position = grvwldbranchdetails.GetFocusedDataSourceRowIndex
                DisplayRecords(moDataTable.Rows(other).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The DP ID combo is editable only while CDSL saving is ticked, and unticking disables it
    ''' again. Its selected value is not cleared.
    ''' </summary>
    Private Sub chkSaveToCDSL_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveToCDSL.CheckedChanged
        If chkSaveToCDSL.Checked = True Then
            ccboDPID.Enabled = True
        Else
            ccboDPID.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the location lookup from rows whose bank code, trimmed, equals 'YES'. The aliases give
    ''' the column names that the column, DisplayMember and ValueMember below refer to.
    ''' </summary>
    Private Sub lebranchcmsyes_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcmsyes.HandleCreated
        Try
            If Not lebranchcmsyes.Properties.DataSource Is Nothing Then Exit Sub
            Dim lcquery3 As String = "" : Dim lcerror3 As String = ""
            lcquery3 += "SELECT CLOCATIONCODE AS ""CICICIPRINTLOCATION"" , CLOCATIONNAME AS  ""CICICILOCATIONNAME"" FROM LDBO.TBLEPAYLOOKUP@CMLDLINK "
            lcquery3 += "WHERE trim(CBANKCODE)='YES' "
            lcquery3 += "ORDER BY CLOCATIONNAME"
            With lebranchcmsyes.Properties
                .DataSource = LD_DataTable(lcquery3, gcUserId, gcUserPass, gcDataString(0), lcerror3).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                ' Only the location code is shown as a column. The location name is fetched and
                ' sorts the list but is not displayed.
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CICICIPRINTLOCATION", 20, "YES"))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = "CICICIPRINTLOCATION"
                .ValueMember = "CICICIPRINTLOCATION"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the branch sub type lookup with nine fixed choices built from DUAL the same way as the
    ''' branch type list, in the order written, and guarded the same way against a second fill.
    ''' </summary>
    Private Sub leBranchSubType_HandleCreated(sender As Object, e As EventArgs) Handles leBranchSubType.HandleCreated
        Try
            If Not leBranchSubType.Properties.DataSource Is Nothing Then Exit Sub
            Dim lcquery3 As String = "" : Dim lcerror3 As String = ""
            lcquery3 += "SELECT 'PCG'  AS  ""BRANCHSUBTYPE"" FROM DUAL UNION ALL SELECT  'CCG'  AS  ""BRANCHSUBTYPE"" FROM DUAL  "
            lcquery3 += "UNION ALL SELECT  'NORMAL'  AS  ""BRANCHSUBTYPE"" FROM DUAL UNION ALL SELECT  'BANK-INVEST'  AS  ""BRANCHSUBTYPE"" FROM DUAL  "
            lcquery3 += "UNION ALL SELECT  'PLATINUM'  AS  ""BRANCHSUBTYPE"" FROM DUAL UNION ALL SELECT  'GOLD'  AS  ""BRANCHSUBTYPE"" FROM DUAL  "
            lcquery3 += "UNION ALL SELECT  'SILVER'  AS  ""BRANCHSUBTYPE"" FROM DUAL UNION ALL SELECT  'NON-BROKING'  AS  ""BRANCHSUBTYPE"" FROM DUAL  "
            lcquery3 += "UNION ALL SELECT  'NONE'  AS  ""BRANCHSUBTYPE"" FROM DUAL "
            With leBranchSubType.Properties
                .DataSource = LD_DataTable(lcquery3, gcUserId, gcUserPass, gcDataString(0), lcerror3).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCHSUBTYPE", 20, "BRANCH SUB TYPE"))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = "BRANCHSUBTYPE"
                .ValueMember = "BRANCHSUBTYPE"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' On F1, opens the help file beside the executable at the topic matching the control's name.
    ''' Controls that share this handler but have no Case, such as the lookup boxes for the bank
    ''' locations, do nothing on F1.
    ''' </summary>
    Private Sub ctxtbranchcode_KeyDown(sender As Object, e As KeyEventArgs) Handles chkbranchstatusactive.KeyDown, ctxtbranchcode.KeyDown, ctxtbranchname.KeyDown, ctxtbranchemailaddress.KeyDown, ctxtbranchcontactperson.KeyDown, ctxtftpdiretory.KeyDown, ctxtctcldealercode.KeyDown, ctxtctclbranch.KeyDown, ctxtipaddress.KeyDown, ctxttelephoneno.KeyDown, ctxtmobileno.KeyDown, ctxtbranchaddress1.KeyDown, ctxtbranchaddress2.KeyDown, ctxtbranchaddress3.KeyDown, leBranchSubType.KeyDown, ddpbranchopendate.KeyDown, ddpbranchclosedate.KeyDown, chkSaveToCDSL.KeyDown, chkSaveToNSDL.KeyDown, chkdefaultbranch.KeyDown, ccboDPID.KeyDown, lebranchcmsicici.KeyDown, lebranchcmshdfc.KeyDown, lebranchcmsscb.KeyDown, lebranchcmsuti.KeyDown, lebranchcmsciti.KeyDown, lebranchcmsidbi.KeyDown, lebranchcmsyes.KeyDown, lebranchtype.KeyDown, leregionalcode.KeyDown, ctxtServiceBranch.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Because of Option Compare Text, a name differing only in case still matches its
            ' Case.
            Select Case sender.name
                Case "ctxtbranchcode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2766")
                Case "chkdefaultbranch"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2767")
                Case "ctxtbranchname"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2768")
                Case "ctxtbranchemailaddress"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2769")
                Case "ctxtipaddress"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2770")
                Case "lebranchtype"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2771")
                Case "ctxtctclbranch"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2772")
                Case "leregionalcode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2773")
                Case "ddpbranchopendate"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2774")
                Case "ddpbranchclosedate"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2775")
                Case "ctxttelephoneno"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2776")
                Case "ctxtmobileno"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2777")
                Case "ctxtbranchaddress1"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2778")
                Case "ctxtbranchaddress2"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2779")
                Case "ctxtbranchaddress3"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2780")
                Case "ctxtctcldealercode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2781")
                Case "chkbranchstatusactive"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2782")
                Case "ctxtbranchcontactperson"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2783")
                Case "ctxtftpdiretory"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2784")
            End Select
        End If
    End Sub


End Class
