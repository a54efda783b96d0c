' Event handlers for the branch master form. They move address text up when a middle address line
' is left blank, keep the detail panel in step with the focused grid row, and enable the DP ID
' combo only while the CDSL box is ticked. They also fill two lookup editors the first time their
' handles are created, and open a help topic on F1 chosen by each control's Tag. Grid-driven
' display expects dtbrstatus rows to be in the same order as the grid's data source. Option
' Compare Text makes the string tests below, including the Tag checks, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls


Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the lookup query strings; it must be set before the lookup editors' handles are
    ''' created, or the handlers fail and the error is shown through ShowErrorMessage.
    ''' </summary>
    Dim obj As clsLdmasterdetails
    ''' <summary>
    ''' Rows are read by the grid's data-source row index, and column 0 of the matching row is
    ''' handed to FillDisplay as the record key.
    ''' </summary>
    Dim dtbrstatus As DataTable
    ''' <summary>
    ''' While this is empty, both address shifting and click-driven display do nothing.
    ''' </summary>
    Dim _formName As String

    Private Sub ctxtbranchaddress3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtbranchaddress3.Validating
        If _formName = "" Then
        Else
            ' Keeps addresses free of gaps: with address2 "" and address3 "Main Road", address2
            ' becomes "Main Road" and address3 is cleared.
            If ctxtbranchaddress2.Text.Trim = "" Then
                Dim r As DialogResult = XtraMessageBox.Show("No data in branch address2. Fill automatically from branch address3", "" + Me.Text)
                ctxtbranchaddress2.Text = ctxtbranchaddress3.Text
                ctxtbranchaddress3.Text = ""
                ' Focus goes back to address2 so the user continues from the line that now holds
                ' the text.
                ctxtbranchaddress2.Focus()
            End If
        End If
    End Sub

    Private Sub chkdefaultbranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkdefaultbranch.Validating
        ' Whenever this checkbox validates, focus jumps to the branch name editor, so leaving the
        ' checkbox always lands there.
        ctxtbranchname.Focus()
    End Sub

    Private Sub grvwldbranchdetails_Click(sender As Object, e As System.EventArgs) Handles grvwldbranchdetails.Click
        Try

            ' Both sides of the Or test the same empty value, so a click is ignored only while
            ' _formName is empty.
            If _formName = "" Or _formName = "" Then
                Exit Sub
            Else
                Dim lgIndex As Integer = 0
                ' The data-source index stays tied to the record even when the grid is sorted or
                ' filtered. A negative value, as when no data row is focused, skips the update.
                lgIndex = grvwldbranchdetails.GetFocusedDataSourceRowIndex()
                If lgIndex >= 0 Then
                    ' The navigator is moved first so bound controls show the same record, then
                    ' FillDisplay gets the key from dtbrstatus at that same index.
                    DNFillDisplay.Position = grvwldbranchdetails.GetFocusedDataSourceRowIndex()
                    FillDisplay(dtbrstatus.Rows(lgIndex).Item(0).ToString(), Nothing)
                End If

            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)

        End Try


    End Sub

    ''' <summary>
    ''' Though named KeyDown, this runs on KeyUp, after arrow keys have moved the focus, so it picks
    ''' up the newly focused row. Unlike the click handler, it does not check _formName.
    ''' </summary>
    Private Sub grvwldbranchdetails_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwldbranchdetails.KeyUp
        Try

            Dim lgIndex As Integer = 0
            lgIndex = grvwldbranchdetails.GetFocusedDataSourceRowIndex()
            If lgIndex >= 0 Then
                DNFillDisplay.Position = grvwldbranchdetails.GetFocusedDataSourceRowIndex()
                FillDisplay(dtbrstatus.Rows(lgIndex).Item(0).ToString(), Nothing)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)

        End Try
    End Sub

    Private Sub chkSaveToCDSL_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSaveToCDSL.CheckedChanged
        If chkSaveToCDSL.Checked Then
            ccboDPID.Enabled = True
        Else
            ccboDPID.Enabled = False
        End If
    End Sub

    Private Sub lebranchcmsyes_HandleCreated(sender As System.Object, e As System.EventArgs) Handles lebranchcmsyes.HandleCreated
        Try
            ' A handle can be created more than once. Without this early exit, each re-creation
            ' would add another "cms" column and rebuild the list.
            If Not lebranchcmsyes.Properties.DataSource Is Nothing Then Exit Sub
            Dim dsstr As String = ""
            Dim errstr As String = ""
            ' Variant 1 with "cms" selects the query for this list. createLookup runs it with the
            ' global connection details, and its table's DefaultView becomes the source.
            dsstr = obj.getLDBranchMaster(objGlobal.userbranch, 1, "", "cms", "", "", objGlobal.LogOutTime)

            With lebranchcmsyes.Properties
                .DataSource = FinanceModule.createLookup(dsstr, objGlobal.GlobalConnectionString, objGlobal.GlobalCCMCompany, objGlobal.GlobalDefaultDatabase(0), errstr, objGlobal.LogOutTime).DefaultView
                .SearchMode = SearchMode.AutoComplete
                ' With AutoComplete and no drop-down, typing completes from the list without
                ' opening a popup, and Space is set as the close-up key.
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New LookUpColumnInfo("cms", 20, "cms"))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Display and value members are the same column, so the editor's value is exactly
                ' the text shown.
                .DisplayMember = "cms"
                .ValueMember = "cms"

            End With

        Catch ex As Exception
            ShowErrorMessage(ex, Me)

        End Try
    End Sub

    Private Sub leBranchSubType_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leBranchSubType.HandleCreated
        Try
            ' Same build-once rule as the CMS lookup, so the Sub Branch Type column is not added
            ' twice.
            If Not leBranchSubType.Properties.DataSource Is Nothing Then Exit Sub
            Dim dsstr As String = ""
            Dim errstr As String = ""
            ' Variant 4 with no text filters returns the sub-branch type names used for both
            ' display and value.
            dsstr = obj.getLDBranchMaster(objGlobal.userbranch, 4, "", "", "", "", objGlobal.LogOutTime)

            With leBranchSubType.Properties
                .DataSource = FinanceModule.createLookup(dsstr, objGlobal.GlobalConnectionString, objGlobal.GlobalCCMCompany, objGlobal.GlobalDefaultDatabase(0), errstr, objGlobal.LogOutTime).DefaultView
                .SearchMode = SearchMode.AutoComplete
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New LookUpColumnInfo("BranchSub_Name", 20, "Sub Branch Type"))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = "BranchSub_Name"
                .ValueMember = "BranchSub_Name"

            End With

        Catch ex As Exception
            ShowErrorMessage(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every data-entry control. Only F1 is acted on, and the help topic is
    ''' chosen by the sender's Tag.
    ''' </summary>
    Private Sub Controls_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkbranchstatusactive.KeyDown, lebranchcmsicici.KeyDown, lebranchcmsscb.KeyDown, lebranchcmsuti.KeyDown, lebranchcmsciti.KeyDown, lebranchcmshdfc.KeyDown, lebranchtype.KeyDown, lebranchcmsidbi.KeyDown, leregionalcode.KeyDown, ctxtbranchaddress3.KeyDown, ctxtbranchaddress2.KeyDown, ctxtbranchaddress1.KeyDown, ctxtmobileno.KeyDown, ctxttelephoneno.KeyDown, ctxtipaddress.KeyDown, ctxtctclbranch.KeyDown, ctxtctcldealercode.KeyDown, ctxtftpdiretory.KeyDown, ctxtbranchcontactperson.KeyDown, ctxtbranchemailaddress.KeyDown, chkdefaultbranch.KeyDown, ctxtbranchname.KeyDown, ctxtbranchcode.KeyDown, ddpbranchclosedate.KeyDown, ddpbranchopendate.KeyDown, chkSaveToNSDL.KeyDown, chkSaveToCDSL.KeyDown, ccboDPID.KeyDown, lebranchcmsyes.KeyDown, leBranchSubType.KeyDown, ctxtServiceBranch.KeyDown, lebranchkotak.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Tag is an Object compared late-bound with strings. A Tag of Nothing compares as an
            ' empty string, matches no branch and opens nothing. Because of Option Compare Text,
            ' "HR" matches "hr".
            Dim objhelp As Object = sender.Tag
            If objhelp = "A" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "frmLDBranchmaster_1.htm")
            ElseIf objhelp = "M" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "frmLDBranchmaster_2.htm")
            ElseIf objhelp = "E" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "frmLDBranchmaster_4.htm")
            ElseIf objhelp = "D" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "frmLDBranchmaster_5.htm")
            ElseIf objhelp = "V" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "frmLDBranchmaster_6.htm")
            ElseIf objhelp = "L" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "frmLDBranchmaster_7.htm")
            ElseIf objhelp = "P" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "frmLDBranchmaster_8.htm")
            ElseIf objhelp = "hr" Then
                ' The "hr" tag passes "Hr.chm" as a topic name inside CcmERP.chm, not as a
                ' separate help file.
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "Hr.chm")
            ElseIf objhelp = "3" Then
                ' Numeric tags map to topics of the same name, so Tag "9" opens "9.htm". Tags not
                ' listed, such as "1" or "13", open no help.
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "3.htm")
            ElseIf objhelp = "4" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "4.htm")
            ElseIf objhelp = "5" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "5.htm")
            ElseIf objhelp = "6" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "6.htm")
            ElseIf objhelp = "7" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "7.htm")
            ElseIf objhelp = "8" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "8.htm")
            ElseIf objhelp = "9" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "9.htm")
            ElseIf objhelp = "10" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "10.htm")
            ElseIf objhelp = "11" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "11.htm")
            ElseIf objhelp = "12" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "12.htm")
            ElseIf objhelp = "17" Then
                Help.ShowHelp(Me, Application.StartupPath + "\" + "CcmERP.chm", HelpNavigator.Topic, "17.htm")
            End If
        End If
    End Sub
End Class
