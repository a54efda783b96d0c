' Sends the limit values on the screen to the server once for each firm ticked in the firm grid.
' It shows the first failed reply, or the last reply when every call succeeds. SaveRecord and
' UpdateRecord run the same loop. A save with status "A" or "E" then redisplays the first record
' of dtpopulate and locks the form, while an update or status "C" ends in Reset_Click.
' Reset_Click, the navigator buttons, Escape and Close work on dtpopulate, brMainMenu and the main
' menu form. With Option Compare Text, the string checks against "A", "E", "C", "P|", the menu
' caption and the navigator button names ignore case.
Option Compare Text

Imports CCMService.Entity

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports CCMService.Authentication
Imports System.Text.RegularExpressions

Partial Public Class FrmldBranchCtclLimit
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declaration"
    ''' <summary>
    ''' Toolbar helper: after an add or edit save it sets brMainMenu to the state keyed by
    ''' "&amp;Cancel"; CloseForm sets it to Nothing.
    ''' </summary>
    Private clstoolbar As LDToolBar
    Private ObjLDConnection As LDconnection
    ''' <summary>
    ''' Records the navigator walks through: a row's index is the navigator position, and its
    ''' columns 2 and 3 are the two keys passed to FillDisplay_Click.
    ''' </summary>
    Private dtpopulate As DataTable
    Private clsFuncs As LDcommonFunctions
    ''' <summary>
    ''' Set to True by CloseForm just before the form closes.
    ''' </summary>
    Private blnMenuFillDisplayINUse As Boolean
    ''' <summary>
    ''' Mode sent to the server as bytStatus: SaveRecord keeps "A" and "E" and turns any other
    ''' value, Nothing included, into "C"; UpdateRecord always uses "C".
    ''' </summary>
    Private strclickstatus As String

#End Region

#Region "Save"
    ''' <summary>
    ''' Runs on SaveRequested and sends one server call for each checked firm, all with the same
    ''' branch, product and amount fields.
    ''' </summary>
    Private Sub SaveRecord() Handles Me.SaveRequested
        Try
            ' Only values outside "A" and "E" change here; for example "X" or Nothing becomes "C",
            ' which later sends the save down the Reset_Click branch.
            If strclickstatus = "A" Then
                strclickstatus = "A"
            ElseIf strclickstatus = "E" Then
                strclickstatus = "E"
            Else
                strclickstatus = "C"
            End If
            ' CloseEditor commits any open cell editor, so a checkbox the user has just ticked is
            ' included in the nchecked values read below.
            grvwbranchctcllimit.CloseEditor()
            grvwFirmDetails.CloseEditor()
            Dim feeslabFee As Integer = 0
            Dim stxmlDetails As String
            Dim stResponse As String
            ' This first pass only finds out whether any row is ticked and stops at the first one
            ' it finds.
            If grvwFirmDetails.RowCount > 0 Then
                For itrckcount As Integer = 0 To (grvwFirmDetails.RowCount - 1)
                    If (grvwFirmDetails.GetRowCellValue(itrckcount, "nchecked") = 1) Then
                        feeslabFee = 1
                        Exit For
                    End If
                Next
            End If
            ' With no ticked firm nothing is sent. Because of this check, the loop below always
            ' stores at least one reply in stxmlDetails.
            If feeslabFee = 0 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please select any firm for which master is to be created!", Me.Text)
                Exit Sub
            End If
            stxmlDetails = ""
            ' Answering No leaves through the final Else without calling the server.
            stResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Try /Bypass duplicate record in selected firm(s)?", "Confirmation " & Me.Text, MessageBoxButtons.YesNo)
            If stResponse = DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' The wait form stays up for all the calls and is hidden after the loop or in the
                ' Catch, so an exception never leaves it on screen.
                WaitForm.Instance("Please wait!!!", Me) = True
                Dim stfirmcode As String = ""
                If grvwFirmDetails.RowCount > 0 Then
                    stfirmcode = ""
                    For introw As Int32 = 0 To grvwFirmDetails.RowCount - 1
                        If (grvwFirmDetails.GetRowCellValue(introw, "nchecked") = 1) Then
                            stfirmcode = (grvwFirmDetails.GetRowCellValue(introw, "ccustcd")).ToString()
                            ' The list starts with "M", followed by name~value pairs taken from
                            ' the screen controls' text; only ccustcd differs between firms.
                            Dim varConnArr = New ArrayList()
                            With varConnArr
                                .Add("M")
                                .Add("bytStatus~" & strclickstatus)
                                .Add("ccustcd~" & stfirmcode)
                                .Add("lbranchcode~" & lebranchcode.Text)
                                .Add("iproductcode~" & leproductctode.Text)
                                .Add("mctcldebitamount~" & ctxtdebitupto.Text)
                                .Add("mbranchmrgndebitamt~" & ctxtdebinetavailmargin.Text)
                                .Add("mctclcreditamount~" & ctxtcreditupto.Text)
                                .Add("mbranchmrgncreditamt~" & ctxtcreditnetavailmargin.Text)
                            End With
                            ' Each checked firm is sent in its own call. The first failed
                            ' response is kept in stxmlDetails, so it reaches the success check
                            ' even when a later firm succeeds.
                            Dim stFirmResponse As String = Send_Receive("PRO_BRANCHCTCLLIMIT_EXC", varConnArr, strLoginUser, strSessionId, arrServerUrl(0), 1)
                            ' While every reply so far starts with "P|", each new reply replaces
                            ' the stored one. For example, replies "P|a", "P|b" leave "P|b", while
                            ' "P|a", "X|e", "P|c" leave "X|e".
                            If stxmlDetails = "" OrElse stxmlDetails.StartsWith("P|", StringComparison.OrdinalIgnoreCase) Then
                                stxmlDetails = stFirmResponse
                            End If
                        End If
                    Next
                    WaitForm.Instance("", Nothing) = False
                    Dim arresponse() As String
                    ' The reply is split on carriage returns, so for a failure only its first line
                    ' is shown.
                    arresponse = Split(stxmlDetails, Chr(13))
                    ' The first two characters mark the result: "P|" (any case) is success.
                    ' Substring(2) drops the marker, so "X|text" is shown as "text". A reply
                    ' shorter than two characters throws here and is handled by the Catch.
                    If stxmlDetails.Substring(0, 2) <> "P|" Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(arresponse(0).Substring(2), "Confirmation " & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(stxmlDetails.Substring(2), "Confirmation " & Me.Text, MessageBoxButtons.OK)
                    End If


                    ' Only add and edit saves stay on the saved data: the navigator is refreshed
                    ' and the first row of dtpopulate is shown.
                    If strclickstatus <> "C" Then
                        ' Reload the existing records.
                        Filter_Navigator()
                        ''calling filldisplay to display saved record
                        FillDisplay_Click(dtpopulate.Rows(0).Item(2).ToString(), dtpopulate.Rows(0).Item(3).ToString(), Nothing)
                        ''SHOW NAVIGATOR 
                        Show_Navigator()
                        ' The toolbar and the firm grid are then locked, leaving the form in view
                        ' mode until Cancel or Reset.
                        clstoolbar.LD_EnableDisableToolBar(brMainMenu, "&Cancel")
                        clsFuncs.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                        Me.Cursor = Cursors.Arrow
                    Else
                        ' Clear the screen and show the existing records.
                        Reset_Click()
                    End If
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception
            ' Restores the wait form and cursor before logging, so a failed call does not leave
            ' the screen blocked.
            WaitForm.Instance("", Nothing) = False
            Me.Cursor = Cursors.Arrow
            LogException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Saves whenever the grid values is updated or Change to update "
    ''' <summary>
    ''' Same per-firm loop as SaveRecord, but the status is always "C" and success always ends in
    ''' Reset_Click.
    ''' </summary>
    Private Sub UpdateRecord() Handles Me.UpdateRequested
        Try
        strclickstatus = "C"

        grvwbranchctcllimit.CloseEditor()
        grvwFirmDetails.CloseEditor()
        Dim feeslabFee As Integer = 0
        Dim stxmlDetails As String
        Dim stResponse As String
        If grvwFirmDetails.RowCount > 0 Then
            For itrckcount As Integer = 0 To (grvwFirmDetails.RowCount - 1)
                If (grvwFirmDetails.GetRowCellValue(itrckcount, "nchecked") = 1) Then
                    feeslabFee = 1
                    Exit For
                End If
            Next
        End If
        If feeslabFee = 0 Then
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please select any firm for which master is to be created!", Me.Text)
            Exit Sub
        End If
        stxmlDetails = ""
        stResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Try /Bypass duplicate record in selected firm(s)?", "Confirmation " & Me.Text, MessageBoxButtons.YesNo)
        If stResponse = DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            WaitForm.Instance("Please wait!!!", Me) = True
            Dim stfirmcode As String = ""
            If grvwFirmDetails.RowCount > 0 Then
                stfirmcode = ""
                For introw As Int32 = 0 To grvwFirmDetails.RowCount - 1
                    If (grvwFirmDetails.GetRowCellValue(introw, "nchecked") = 1) Then
                        stfirmcode = (grvwFirmDetails.GetRowCellValue(introw, "ccustcd")).ToString()
                        Dim varConnArr = New ArrayList()
                        With varConnArr
                            .Add("M")
                            .Add("bytStatus~" & strclickstatus)
                            .Add("ccustcd~" & stfirmcode)
                            .Add("lbranchcode~" & lebranchcode.Text)
                            .Add("iproductcode~" & leproductctode.Text)
                            .Add("mctcldebitamount~" & ctxtdebitupto.Text)
                            .Add("mbranchmrgndebitamt~" & ctxtdebinetavailmargin.Text)
                            .Add("mctclcreditamount~" & ctxtcreditupto.Text)
                            .Add("mbranchmrgncreditamt~" & ctxtcreditnetavailmargin.Text)
                        End With
                        Dim stFirmResponse As String = Send_Receive("PRO_BRANCHCTCLLIMIT_EXC", varConnArr, strLoginUser, strSessionId, arrServerUrl(0), 1)
                        If stxmlDetails = "" OrElse stxmlDetails.StartsWith("P|", StringComparison.OrdinalIgnoreCase) Then
                            stxmlDetails = stFirmResponse
                        End If
                    End If
                Next
                WaitForm.Instance("", Nothing) = False
                Dim arresponse() As String
                arresponse = Split(stxmlDetails, Chr(13))
                If stxmlDetails.Substring(0, 2) <> "P|" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(arresponse(0).Substring(2), "Confirmation " & Me.Text, MessageBoxButtons.OK)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
                DevExpress.XtraEditors.XtraMessageBox.Show(stxmlDetails.Substring(2), "Confirmation " & Me.Text, MessageBoxButtons.OK)
                ' Reached only when the reply starts with "P|"; on failure the method returns
                ' earlier and the screen keeps the entered values.
                Reset_Click()
            End If
        Else
            Exit Sub
        End If

        Catch ex As Exception
            WaitForm.Instance("", Nothing) = False
            Me.Cursor = Cursors.Arrow
            LogException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Reset_Click"
    ''' <summary>
    ''' Returns the form to view mode: clears and locks the controls, enables every menu item except
    ''' Cancel, refreshes the navigator, and shows the first record only when dtpopulate has rows,
    ''' so an empty table is never indexed.
    ''' </summary>
    Private Sub Reset_Click()
        Try
            'Cleaing all the controls on the screen
            clsFuncs.LD_ClearControls(Me)
            clsFuncs.LD_EnableChange(Me, False)
            'Disable the Cancel button and enable the other menu items
            For Each mnuitem In brMainMenu.Items
                ' With Option Compare Text this caption match ignores case.
                If mnuitem.Caption = "&Cancel" Then
                    mnuitem.Enabled = False
                Else
                    mnuitem.Enabled = True
                End If
            Next
            ' Calling Filter_Navigator to display the existing records. 
            Filter_Navigator()
            ' Function call to display the Firm Details
            If dtpopulate.Rows.Count > 0 Then
                ''calling filldisplay to display saved record
                FillDisplay_Click(dtpopulate.Rows(0).Item(2).ToString(), dtpopulate.Rows(0).Item(3).ToString(), Nothing)
                ''SHOW NAVIGATOR 
                Show_Navigator()
            End If
            ' The cursor is reset here because both save paths call this method after setting the
            ' wait cursor.
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
#End Region

#Region "CANCEL "
    ''' <summary>
    ''' Runs on CloseRequested. Nothing changes unless the user confirms; on Yes it re-enables the
    ''' menu entries on frmMenu before the form closes.
    ''' </summary>
    Private Sub CloseForm() Handles Me.CloseRequested
        Try
            'Ask the user whether to close the window
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close this window ?", "Confirmation " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                blnMenuFillDisplayINUse = True
                'Enable the main menu items again
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnubranchctclmaster.Enabled = True
                End With
                ' The helpers are set to Nothing before Close, so no later code in this method can
                ' use them.
                clsFuncs = Nothing
                ObjLDConnection = Nothing
                clstoolbar = Nothing
                Me.Close()
                ' EndCurrentForm runs after Me.Close, once the form has started closing.
                EndCurrentForm()
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Display "

    ''' <summary>
    ''' Maps a navigator button to a row index in dtpopulate and shows that row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim intLine As Integer
        Try
            Dim extension As Integer
            Dim btnType As String
            grvwbranchctcllimit.OptionsSelection.MultiSelect = False
            ' get the current datarecord on Navigator click
            ' display the result on shortcut key click
            extension = DNFillDisplay.Position
            ' The button type's name, such as "First" or "PageDown", picks the case below.
            btnType = e.Button.ButtonType.ToString
            ' Buttons not listed here keep the navigator's current Position.
            Select Case btnType
                ' code for SHORTCUT key pressed
                Case "First"
                    extension = 0
                Case "Last"
                    extension = dtpopulate.Rows.Count - 1
                Case "PageDown"
                    ' move to the next record
                    extension = extension + 1
                Case "PageUp"
                    ' move to the previous record
                    extension = extension - 1
            End Select
            ' check the index of table to confirm that not retrieving data greater than record in table
            If extension >= 0 And extension <= dtpopulate.Rows.Count - 1 Then
                ' Reached only for an index inside the table. With 5 rows at position 4, PageDown
                ' gives 5, so nothing is audited or shown.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnubranchctclmaster)
                FillDisplay_Click(dtpopulate.Rows(extension).Item(2).ToString(), dtpopulate.Rows(extension).Item(3).ToString(), Nothing)
            End If
        Catch ex As Exception
            ' The line number is taken from the stack trace text, which carries ":line n" only
            ' when line information is present.
            If Regex.IsMatch(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    ' Only the digits after the first ":line " are read. intLine stays 0 when the
                    ' stack trace has no line information.
                    intLine = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value))
                End If
            End If
            ' The message names this handler through reflection and gives the line found above.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error : " & ex.Message & " in " & System.Reflection.MethodBase.GetCurrentMethod().Name & " at line " & intLine, "Error")
        Finally
        End Try
    End Sub


#End Region

#Region "KEY PRESS"

    ''' <summary>
    ''' Shared by the four amount boxes; a key the validator rejects never reaches the box.
    ''' </summary>
    Private Sub NumericText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtcreditnetavailmargin.KeyPress, ctxtcreditupto.KeyPress, ctxtdebinetavailmargin.KeyPress, ctxtdebitupto.KeyPress
        Try
            Dim objValidate As clsValidate.CustomValidationRule
            Dim blnvalidate As Boolean
            objValidate = New clsValidate.CustomValidationRule
            ' Each box's Tag is passed as the validation setting; a box with no Tag throws here,
            ' and the error is logged.
            blnvalidate = objValidate.Validate(sender, e.KeyChar, sender.Tag.ToString(), "numeric", False)
            If Not blnvalidate Then
                ' Assigning an empty string turns the key into a null character, so the rejected
                ' character is not inserted.
                e.KeyChar = ""
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

#End Region

#Region "Key Down Event"
    ''' <summary>
    ''' Form-level key handling: Escape asks for confirmation before resetting, and F1 opens help.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            'Ask for confirmation and reset the screen on pressing Escape
            If e.KeyCode = Keys.Escape Then
                ' A No answer leaves the screen and any entered values unchanged.
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Cancel", "Confirmation " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Reset_Click()
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                ' Help.chm is looked for in the application's startup folder and opened at this
                ' form's topic id.
                Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "frmLimit_Branch_Ctcl_master")
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
#End Region

End Class
