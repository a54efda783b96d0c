' Validates and navigates the employee master form, and opens F1 help for its fields. The
' Validating handlers check the code, name, PAN and relieving date whenever the mode string
' currEditSave is not "VIEW". Uniqueness of the code and PAN is checked by calling getEmployee and
' turning its string result into a DataTable with PopulateDT. fillGrid loads the employee list
' into dtSchemeList and binds it to the grid. The click and arrow-key handlers map a grid row back
' to a dtSchemeList row, pass its first column to FillGridDisplay and move dnFillDisplay to the
' same index, so fillGrid must have run before they find rows. Option Compare Text makes every
' string comparison here case-insensitive, including the mode and help-topic checks.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data
Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Filled only by fillGrid. The grid handlers index its Rows with grid data-source row indexes,
    ''' so it must stay the same table the grid is bound to, or those indexes would point at the
    ''' wrong employee.
    ''' </summary>
    Private dtSchemeList As DataTable
    ''' <summary>
    ''' Holds the form's mode. It is compared with "VIEW", ADD_RECORD and EDIT_RECORD, and the
    ''' comparison ignores case under Option Compare Text.
    ''' </summary>
    Private currEditSave As String
    ''' <summary>
    ''' Every lookup here goes through getEmployee on this object. The second argument selects the
    ''' query: 1 lists all employees for the grid, 3 looks up by employee code and 4 looks up by
    ''' PAN.
    ''' </summary>
    Dim objcompspemast As clsCompanySpecificMaster

    ''' <summary>
    ''' One F1 handler serves six controls. It picks the help topic by the sender's
    ''' AccessibleDescription, which is read late-bound from an Object. A description with no
    ''' matching Case opens no help.
    ''' </summary>
    Private Sub ctxtDepartment_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtDepartment.KeyDown, ctxtPannumber.KeyDown, ctxtEmployeecode.KeyDown, dtxtJoiningdate.KeyDown, dtxtRelievingdate.KeyDown, ccboEmployeetype.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.AccessibleDescription()
                    Case "Employee Code"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Employee_Code")
                    Case "Employee Name"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Employee_Name")
                    Case "Employee Type"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Employee_Type")
                    Case "Department"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Department")
                    Case "Designation"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Designation")
                    Case "PAN Number"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#PAN_Number")
                    Case "Joining Date"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Joining_Date")
                    Case "Relieving Date"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Relieving_Date")
                    Case "Superior"
                        Help.ShowHelp(Me, Application.StartupPath & "\HTM\ZENSATRO.chm", HelpNavigator.TopicId, "Employee_Master.htm#Superior")
                End Select
            End If
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Cancel to True keeps focus in the code box until the value passes. A blank code is
    ''' rejected before any lookup is made. Otherwise the code is queried with mode 3, and any
    ''' returned row counts as a clash.
    ''' </summary>
    Private Sub ctxtEmployeecode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtEmployeecode.Validating
        Try
            Dim tempMsg As String = ""

            e.Cancel = False
            If currEditSave <> "VIEW" Then

                If ctxtEmployeecode.Text = "" Then
                    Dim n_msg As DialogResult
                    n_msg = XtraMessageBox.Show("Employee Code is blank. Please provide Employee Code", "Employee Code", MessageBoxButtons.OK)
                    e.Cancel = True
                Else
                    Dim dsResult As String
                    ' The PAN argument is passed empty, so only the code drives this lookup.
                    dsResult = objcompspemast.getEmployee(gCompanyCode, 3, ctxtEmployeecode.Text, "", gUserContext)
                    Dim dtResult As DataTable = PopulateDT(dsResult, gResultTableIndex, gResultFormat, gResultMessages(0), tempMsg, gUserContext)
                    If dtResult.Rows.Count > 0 Then
                        Dim n_msg As DialogResult
                        n_msg = XtraMessageBox.Show("Employee Code is already exists. Please try another", "Employee Code", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only blankness is checked here. Unlike the code and PAN checks, there is no lookup against
    ''' stored employees.
    ''' </summary>
    Private Sub ctxtEmployeename_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtEmployeename.Validating
        Try
            e.Cancel = False
            If currEditSave <> "VIEW" Then

                If ctxtEmployeename.Text = "" Then
                    Dim n_msg As DialogResult
                    n_msg = XtraMessageBox.Show("Employee Name is blank. Please provide Employee Name", "Employee Name", MessageBoxButtons.OK)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A blank box or the untouched mask text "__/__/____" skips the check. Equal dates pass and
    ''' only a joining date later than the relieving date cancels. For example, joining 10/05 and
    ''' relieving 05/05 is rejected, while 10/05 and 10/05 is accepted.
    ''' </summary>
    Private Sub dtxtRelievingdate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtxtRelievingdate.Validating
        Try
            e.Cancel = False
            If dtxtRelievingdate.Text.Trim = "" Then
                'Relieving Date Empty
            Else
                If currEditSave <> "VIEW" Then
                    If dtxtRelievingdate.Text <> "__/__/____" Then
                        If dtxtJoiningdate.DateTime > dtxtRelievingdate.DateTime Then
                            Dim n_msg As DialogResult
                            n_msg = XtraMessageBox.Show("Please Check Relieving date", "Joining/Relieving date", MessageBoxButtons.OK)
                            e.Cancel = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the trimmed PAN one character at a time for positions 1 to 10. Positions 1 to 5 and
    ''' 10 must be ASCII 65 to 90 (A to Z), and positions 6 to 9 must be ASCII 48 to 57 (0 to 9).
    ''' Lowercase letters fail, because Asc is unaffected by Option Compare Text. "ABCDE1234F"
    ''' passes. "ABCD51234F" fails at position 5, where '5' is 53.
    ''' </summary>
    Private Sub ctxtPannumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPannumber.Validating
        Try
            e.Cancel = False
            If currEditSave <> "VIEW" Then
                If Trim(ctxtPannumber.Text) <> "" Then
                    Dim prefix As Integer = 0
                    ' The counter is incremented before use, so the first position read is 1.
                    Do Until prefix > 10
                        prefix = prefix + 1
                        Dim sChar As String = Mid(Trim(ctxtPannumber.Text), prefix, 1)
                        ' Mid returns an empty string past the end of the text, so a short PAN
                        ' lands here. For "ABCDE123", position 9 is empty and the PAN is rejected.
                        ' An inner space is also caught here, because it trims to empty.
                        If sChar.Trim = "" Then
                            If prefix <= 5 Then
                                Dim n_msg As DialogResult
                                n_msg = XtraMessageBox.Show("Invalid PAN Number. First five characters are alphabets. Sixth to ninth characters are numeric values. The tenth character is an alphabet", "PAN Number", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            ElseIf prefix > 5 And prefix < 10 Then
                                XtraMessageBox.Show("Invalid PAN Number. First five characters are alphabets. Sixth to ninth characters are numeric values. The tenth character is an alphabet", "PAN Number", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            ElseIf prefix = 10 Then
                                XtraMessageBox.Show("Invalid PAN Number. First five characters are alphabets. Sixth to ninth characters are numeric values. The tenth character is an alphabet", "PAN Number", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If

                        Else
                            If prefix <= 5 Then
                                If (Asc(sChar) < 65 Or Asc(sChar) > 90) Then
                                    Dim n_msg As DialogResult
                                    n_msg = XtraMessageBox.Show("Invalid PAN Number. First five characters are alphabets. Sixth to ninth characters are numeric values. The tenth character is an alphabet", "PAN Number", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            ElseIf prefix > 5 And prefix < 10 Then
                                If (Asc(sChar) < 48 Or Asc(sChar) > 57) Then
                                    Dim n_msg As DialogResult
                                    n_msg = XtraMessageBox.Show("Invalid PAN Number. First five characters are alphabets. Sixth to ninth characters are numeric values. The tenth character is an alphabet", "PAN Number", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            ElseIf prefix = 10 Then
                                If (Asc(sChar) < 65 Or Asc(sChar) > 90) Then
                                    Dim n_msg As DialogResult
                                    n_msg = XtraMessageBox.Show("Invalid PAN Number. First five characters are alphabets. Sixth to ninth characters are numeric values. The tenth character is an alphabet", "PAN Number", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            End If
                        End If
                    Loop
                End If
                ' The uniqueness lookup below still runs after a format failure, and also when the
                ' PAN box is empty. The user can therefore see a second message after the format
                ' one.
                Dim tempMsg As String = ""
                Dim dsResult As String
                If currEditSave = ADD_RECORD Then
                    dsResult = objcompspemast.getEmployee(gCompanyCode, 4, "", ctxtPannumber.Text, gUserContext)
                    Dim dtResult As DataTable = PopulateDT(dsResult, gResultTableIndex, gResultFormat, gResultMessages(0), tempMsg, gUserContext)
                    If dtResult.Rows.Count > 0 Then
                        Dim n_msg As DialogResult
                        n_msg = XtraMessageBox.Show("PAN Number is already exists. Please try another", "PAN Number", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                ElseIf currEditSave = EDIT_RECORD Then
                    ' Unlike the ADD lookup, the current employee code is passed along with the
                    ' PAN. Any returned row still cancels the edit.
                    dsResult = objcompspemast.getEmployee(gCompanyCode, 4, ctxtEmployeecode.Text, ctxtPannumber.Text, gUserContext)
                    Dim dtResult As DataTable = PopulateDT(dsResult, gResultTableIndex, gResultFormat, gResultMessages(0), tempMsg, gUserContext)
                    If dtResult.Rows.Count > 0 Then
                        XtraMessageBox.Show("PAN Number is already exists. Please try another", "PAN Number", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If

            End If
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

#Region "Core module"

    ''' <summary>
    ''' Queries the full list with mode 1 and blank code and PAN.
    ''' </summary>
    Private Sub fillGrid()
        Try
            Dim tempMsg As String = ""
            Dim dsResult As String
            dsResult = objcompspemast.getEmployee(gCompanyCode, 1, "", "", gUserContext)
            dtSchemeList = PopulateDT(dsResult, gResultTableIndex, gResultFormat, gResultMessages(0), tempMsg, gUserContext)
            ' A missing result leaves the grid's current data source as it was. An empty result
            ' is still bound, so the grid shows no rows. dtSchemeList is still replaced.
            If Not dtSchemeList Is Nothing Then
                grEmployeeDetails.DataSource = dtSchemeList.DefaultView
                If dtSchemeList.Rows.Count > 0 Then
                    ' Column sizing and AdjustGridDisplay are applied only when the table has
                    ' rows. An empty list keeps whatever layout the grid already had.
                    grvwEmployee.OptionsView.ColumnAutoWidth = True
                    grvwEmployee.BestFitColumns()
                    AdjustGridDisplay(grvwEmployee)
                End If
            End If
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub grvwEmployee_Click(sender As Object, e As EventArgs) Handles grEmployeeDetails.Click
        Try
            ' The index is negative when no data row is focused, for example after a click on
            ' empty grid space. In that case nothing is filled.
            Dim indx As Integer = grvwEmployee.GetFocusedDataSourceRowIndex()
            If indx < 0 Then
                Exit Sub
            End If
            ' The first column of the row is taken as the key passed to FillGridDisplay. The
            ' navigator is then moved to the same index so both views show one employee.
            FillGridDisplay(dtSchemeList.Rows(indx)(0).ToString)
            dnFillDisplay.Position = indx
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub grvwEmployee_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grEmployeeDetails.ProcessGridKey
        Try
            ' The key is seen before the grid moves focus, so the focused row is still the old
            ' one and the next or previous visible row is the row being entered. The IsLastRow
            ' and IsFirstRow guards keep that row inside the view.
            Dim indx As Integer = grvwEmployee.GetFocusedDataSourceRowIndex()
            If e.KeyCode = Keys.Down Then
                If grvwEmployee.IsLastRow = False Then
                    ' Steps through visible order, not data order. For example, if the focused row
                    ' is at visible index 3, Down takes visible index 4, converts it to a row
                    ' handle, then to a data-source index. With sorting or filtering, that index
                    ' can differ from 4.
                    indx = grvwEmployee.GetDataSourceRowIndex(grvwEmployee.GetVisibleRowHandle(grvwEmployee.GetVisibleIndex(grvwEmployee.FocusedRowHandle) + 1))
                    FillGridDisplay(dtSchemeList.Rows(indx)(0).ToString)
                    dnFillDisplay.Position = indx
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If grvwEmployee.IsFirstRow = False Then
                    ' This mirrors the Down branch with visible index minus one. The same
                    ' data-source index drives FillGridDisplay and dnFillDisplay.
                    indx = grvwEmployee.GetDataSourceRowIndex(grvwEmployee.GetVisibleRowHandle(grvwEmployee.GetVisibleIndex(grvwEmployee.FocusedRowHandle) - 1))
                    FillGridDisplay(dtSchemeList.Rows(indx)(0).ToString)
                    dnFillDisplay.Position = indx
                End If
            End If
        Catch ex As Exception
            CatchExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub Menu_AddingAddtionalTabs_Click() Handles Me.ccba037e9dbc9c6663ba76c3da3835d59
        ' Passes the grid view and this form to objCore.AddMdiTab along with fixed flag arguments.
        ' There is no Try block here, so an exception from the call is not routed to
        ' CatchExceptionDialog.
        objCore.AddMdiTab(grvwEmployee, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on every SizeChanged of the form.
    ''' </summary>
    Private Sub Menu_ClosingAddtionalTabs_Click(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                ' When this form is maximized, four frmMenu controls are sent to the back of their
                ' container's z-order. A form size change is the only trigger for this.
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

#End Region

End Class
