' Handles the branch master form's grid and branch lookups: the grid selection, the F2 search
' popups, the Validating checks against the master lookups and the delete command. Option Compare
' Text makes every string comparison here ignore case, including the blank-text checks and the
' Select Case on a control's name. pDataDisplaystatus gates the handlers: grid clicks do nothing
' while a record is new or being edited, and the search keys do nothing in View mode. The grid and
' the navigator stay in step through pDS_fillDisplay, where column 0 of each row is the key passed
' to Em_FILLDisplay. The depository ID chosen in leCDSLDPID feeds the CDSL branch check through
' intdepid, so that ID must be picked first.
Option Compare Text

Partial Public Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Helper used to clear the form's controls and to switch their editing on or off.
    ''' </summary>
    Private pEditVarOne As LDcommonFunctions
    ''' <summary>
    ''' Rows shown in the grid; the grid click handlers and the delete path read column 0 of a row
    ''' as the key for Em_FILLDisplay.
    ''' </summary>
    Private pDS_fillDisplay As DataTable
    ''' <summary>
    ''' Current display mode, compared against TagVB.EnumDisplayStatus values to decide which
    ''' handlers act.
    ''' </summary>
    Private pDataDisplaystatus As String
    ''' <summary>
    ''' Source of the lookup strings the Validating handlers check the typed branch codes against.
    ''' </summary>
    Private oCmnMasterother As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Runs only after the user confirms the delete prompt. It enters delete mode, clears and locks
    ''' the controls, and disables the toolbar item named TagVB.ToolBarName while enabling every
    ''' other item. It then calls LoadBranchmasterData and, if pDS_fillDisplay has rows, enables the
    ''' navigator and shows the first row's key.
    ''' </summary>
    Private Sub cmdDelete_Click() Handles Me.DeleteClicked

        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.CONFIRM_TO_DELETE, My.Resources.DELETE + Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                pDataDisplaystatus = TagVB.EnumDisplayStatus.EditModeDelete
                pEditVarOne.LD_ClearControls(Me)
                pEditVarOne.LD_EnableChange(Me, False)

                For Each tbarItem As Object In brMainMenu.Items
                    If tbarItem.Name = TagVB.ToolBarName Then
                        tbarItem.Enabled = False
                    Else
                        tbarItem.Enabled = True
                    End If
                Next

                LoadBranchmasterData()

                If pDS_fillDisplay.Rows.Count > 0 Then
                    DNFillDisplay.Enabled = True
                    Em_FILLDisplay(pDS_fillDisplay.Rows(0).Item(0).ToString)
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' pDS_fillDisplay must be set before this runs, or the DefaultView access throws; the grid is
    ''' made read-only, so clicks only select rows.
    ''' </summary>
    Private Sub com_Branchmaster_FILL()

        grConCommonBranch.DataSource = pDS_fillDisplay.DefaultView

        '//Grid View ;-
        grVwCommonBranch.OptionsBehavior.Editable = False

    End Sub


    Private Sub grConCommonBranch_Click(sender As Object, e As System.EventArgs) Handles grConCommonBranch.Click

        Try
            ' A record being added or edited keeps the grid from replacing its values.
            If pDataDisplaystatus = TagVB.EnumDisplayStatus.EditModeNew Or pDataDisplaystatus = TagVB.EnumDisplayStatus.EditModeEdit Then
                Exit Sub
            End If


            grVwCommonBranch.OptionsSelection.MultiSelect = True


            ' Only View mode loads the clicked row; other modes stop here after MultiSelect is
            ' turned on.
            If pDataDisplaystatus = TagVB.EnumDisplayStatus.View Then
                '//Grid View
                Dim intMaxVwCountRow As Integer
                intMaxVwCountRow = grVwCommonBranch.GetFocusedDataSourceRowIndex
                ' A negative index means no data row has focus, for example a click on empty grid
                ' space, so there is nothing to show.
                If intMaxVwCountRow < 0 Then
                    Exit Sub
                End If

                ' The navigator is moved to the same index so it stays in step with the grid.
                DNFillDisplay.Position = grVwCommonBranch.GetFocusedDataSourceRowIndex()
                Em_FILLDisplay(pDS_fillDisplay.Rows(intMaxVwCountRow).Item(0).ToString)

            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Acts in every mode except new and edit, unlike the control-level click, which also needs
    ''' View mode; it shows the focused row and then moves the navigator to it.
    ''' </summary>
    Private Sub grVwCommonBranch_Click(sender As Object, e As System.EventArgs) Handles grVwCommonBranch.Click
        Try
            If pDataDisplaystatus = TagVB.EnumDisplayStatus.EditModeNew Or pDataDisplaystatus = TagVB.EnumDisplayStatus.EditModeEdit Then
                Exit Sub
            End If

            Dim intRowCnt As Integer
            intRowCnt = grVwCommonBranch.GetFocusedDataSourceRowIndex

            If intRowCnt < 0 Then
                Exit Sub
            End If


            Em_FILLDisplay(pDS_fillDisplay.Rows(intRowCnt).Item(0))
            DNFillDisplay.Position = intRowCnt


        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored in View mode. F2 opens the shared search form and F1 opens the help file at a fixed
    ''' topic.
    ''' </summary>
    Private Sub ctxtCDSLBranch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtCDSLBranch.KeyDown
        Dim _frmSearchtext As New frmCommonSearch

        Try

            If pDataDisplaystatus = TagVB.EnumDisplayStatus.View Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                ' frmCommonSearch takes its query and its starting text from these shared
                ' variables, so they are set before the dialog opens; the text is uppercased.
                cpublicQueryID = TagVB.NoLead_Common_branch_products_search
                cpublicQueryString = UCase(ctxtCDSLBranch.Text)
                _frmSearchtext.ShowDialog(Me)

                ''// Clear the Public QueryID value;-
                cpublicQueryID = ""

                If Not _frmSearchtext.pcSearchRetString = "" Then
                    ' The returned string is split on TagVB.DelimitedString and the second field
                    ' goes into the box; a return of key, delimiter, code puts the code in the
                    ' box.
                    Dim ArrProdct() As String = Split(_frmSearchtext.pcSearchRetString, TagVB.DelimitedString)
                    ctxtCDSLBranch.Text = ArrProdct(1).ToString
                End If

            ElseIf e.KeyCode = Keys.F1 Then

                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & TagVB.HelpFileLink, HelpNavigator.TopicId, "755")

            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
            ' Disposed in Finally, so the form is released on every path inside the Try.
            _frmSearchtext.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Blank text passes without a lookup. Otherwise lookup option 6 runs with intdepid and the
    ''' typed text, and GetRecord reduces the result to a flag, where empty means no match. A miss
    ''' shows a message, cancels the focus change, clears the box and refocuses it; because the box
    ''' is now blank, the next focus change passes, so the user is not trapped.
    ''' </summary>
    Private Sub ctxtCDSLBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtCDSLBranch.Validating
        Dim String_Value As String = ""
        Dim DtClientAddr As New clsValidate
        Dim strOutFlag As String = ""
        Try

            If sender.Text = "" Then
                '//Blank no need to check for DB;-
                Exit Sub
            End If

            String_Value = oCmnMasterother.getCommonBranchmaster( _
                                LDintOption, 6, LDcLiteral1, LDcLiteral2, _
                                CStr(intdepid), ctxtCDSLBranch.Text, LDcLiteral4, _
                                LDintLimitRecords)


            strOutFlag = DtClientAddr.GetRecord(String_Value, LDintLimitRecords)


            If strOutFlag = "" Then
                ''// If Record key value is present not allows blankness; - 
                DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.ENTER_VALID, My.Resources.WRONG_HEADER)
                e.Cancel = True
                ctxtCDSLBranch.Text = ""
                ctxtCDSLBranch.Focus()
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Same F2 search and F1 help flow as the CDSL box, with its own query ID and help topic.
    ''' </summary>
    Private Sub ctxtNSDLBranch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtNSDLBranch.KeyDown

        Dim _frmSearchtext As New frmCommonSearch

        Try

            If pDataDisplaystatus = TagVB.EnumDisplayStatus.View Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                cpublicQueryID = TagVB.NSE_Common_branch_products_search
                cpublicQueryString = UCase(ctxtNSDLBranch.Text)
                _frmSearchtext.ShowDialog(Me)

                ''// Clear the Public QueryID value;-
                cpublicQueryID = ""

                If Not _frmSearchtext.pcSearchRetString = "" Then
                    Dim ArrProdct() As String = Split(_frmSearchtext.pcSearchRetString, TagVB.DelimitedString)
                    ctxtNSDLBranch.Text = ArrProdct(1).ToString
                End If

            ElseIf e.KeyCode = Keys.F1 Then

                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & TagVB.HelpFileLink, HelpNavigator.TopicId, "812")

            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
            _frmSearchtext.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Same check as the CDSL box but with lookup option 7; here the typed text goes in a later
    ''' argument and the depository ID is not sent.
    ''' </summary>
    Private Sub ctxtNSDLBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtNSDLBranch.Validating
        Dim String_Value As String = ""
        Dim DtClientAddr As New clsValidate
        Dim strOutFlag As String = ""
        Try

            If sender.Text = "" Then
                '//Blank no need to check for DB;-
                Exit Sub
            End If


            String_Value = oCmnMasterother.getCommonBranchmaster( _
                                LDintOption, 7, LDcLiteral1, LDcLiteral2, LDcLiteral3, LDcLiteral4, _
                                ctxtNSDLBranch.Text, LDintLimitRecords)

            strOutFlag = DtClientAddr.GetRecord(String_Value, LDintLimitRecords)


            If strOutFlag = "" Then
                ''// If Record key value is present not allows blankness; - 
                Dim dlgResuslt As System.Windows.Forms.DialogResult

                dlgResuslt = DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.ENTER_VALID, My.Resources.WRONG_HEADER)
                e.Cancel = True
                ctxtNSDLBranch.Text = ""
                ctxtNSDLBranch.Focus()
            End If


        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Besides the query and the text, F2 also passes the firm selected in leLDFirmName; if that
    ''' editor has no value, ToString throws and the catch shows the error.
    ''' </summary>
    Private Sub ctxtLDBranch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtLDBranch.KeyDown
        Dim _frmSearchtext As New frmCommonSearch

        If pDataDisplaystatus = TagVB.EnumDisplayStatus.View Then
            Exit Sub
        End If

        Try
            If e.KeyCode = Keys.F2 Then


                cpublicQueryID = TagVB.SQL_Common_branch_products_search
                cpublicfirmName = leLDFirmName.EditValue.ToString
                cpublicQueryString = UCase(ctxtLDBranch.Text)

                Dim dlgResult As DialogResult = _frmSearchtext.ShowDialog(Me)
                cpublicQueryID = ""


                If Not _frmSearchtext.pcSearchRetString = "" Then
                    Dim arrStr() As String = Split(_frmSearchtext.pcSearchRetString, TagVB.DelimitedString)
                    ctxtLDBranch.Text = arrStr(1).ToString
                End If

            ElseIf e.KeyCode = Keys.F1 Then

                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & TagVB.HelpFileLink, HelpNavigator.TopicId, "822")

            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
            _frmSearchtext.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' The lookup sends the trimmed firm and the typed branch to lookup option 28. A miss shows the
    ''' message and returns, without cancelling or clearing.
    ''' </summary>
    Private Sub ctxtLDBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtLDBranch.Validating

        Dim String_Value As String = ""
        Dim strOutFlag As String = ""
        Dim DtClientAddr As New clsValidate
        Try

            If sender.Text = "" Then
                '//Blank no need to check for DB;-
                Exit Sub
            End If


            ' This check sends the text of this field together with the selected firm.
            String_Value = oCmnMasterother.getInstitutionalClientMast( _
                                LDintOption, 28, LDcLiteral1, LDcLiteral2, leLDFirmName.EditValue.ToString.Trim, _
                                LDcLiteral3, LDcLiteral4, LDcLiteral5, LDcLiteral6, LDcLiteral7, ctxtLDBranch.Text, _
                                LDcLiteral8, gblNumericLiterals.NumericValue2, LDintLimitRecords)

            strOutFlag = DtClientAddr.GetRecord(String_Value, LDintLimitRecords)


            ' The flag is trimmed, so a result of only spaces also counts as no match.
            If strOutFlag.Trim = "" Then
                Dim dlgResult As DialogResult
                ''// If Record key value is present not allows blankness; - 
                dlgResult = DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.ENTER_VALID, My.Resources.WRONG_HEADER)
                Exit Sub
            End If


        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the picked depository ID in CDSLDPID and intdepid; the CDSL branch check reads
    ''' intdepid. Text that CLng cannot convert throws, and the catch shows the error.
    ''' </summary>
    Private Sub leCDSLDPID_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leCDSLDPID.Validating
        Try
            If sender.Text <> "" Then
                CDSLDPID = CLng(leCDSLDPID.Text.Trim)
                intdepid = leCDSLDPID.EditValue

            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F1 picks a help topic by the sender control's Name, compared without regard to case; a name
    ''' that matches no case shows no help.
    ''' </summary>
    Private Sub leNSDLDPID_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles leNSDLDPID.KeyDown
        Try

            If e.KeyCode = Keys.F1 Then
                '// Select the help menu support form helpfile view; - 
                Select Case sender.Name

                    Case "NORTHWIND BROKING CO"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & TagVB.HelpFileLink, HelpNavigator.TopicId, "4966")

                    Case "BLUEHARBOR TRADERS"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & TagVB.HelpFileLink, HelpNavigator.TopicId, "4974")

                    Case "REDSTONE STOCKBROKERS"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & TagVB.HelpFileLink, HelpNavigator.TopicId, "4983")

                    Case "SILVERLEAF EQUITIES"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & TagVB.HelpFileLink, HelpNavigator.TopicId, "1218")

                End Select
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

End Class
