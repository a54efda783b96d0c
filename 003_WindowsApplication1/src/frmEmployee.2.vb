' Handles the employee form's toolbar actions for browsing and saving, and controls whether the
' form may close. Browse needs a non-empty employee code; it opens a common browse dialog on a
' query from rnd, then moves the grid and navigator to the chosen row. Save asks for confirmation
' and packs the fields into a list of "name=value" strings for cmbQuery. It then reads a
' two-character status from the reply, and on success reloads the records and returns the form to
' read mode. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim lToolBar As LDToolBar
    Dim mFillRecords As DataTable
    Dim lClearControls As LDcommonFunctions
    Dim flgHeadervalue As String
    Dim cancelFlag As Boolean
    Dim rnd As TORVEDOR.clsCompanySpecificMaster

    ''' <summary>
    ''' These private events are raised within this class; BrowseClicked and SaveClicked are handled
    ''' by the methods below.
    ''' </summary>
    Private Event MenuAction1 As MenuAction1EventHandler
    Private Event MenuAction2 As MenuAction2EventHandler
    Private Event MenuAction3 As MenuAction3EventHandler
    Private Event MenuAction4 As MenuAction4EventHandler
    Private Event SaveClicked As SaveClickedEventHandler
    Private Event MenuAction6 As MenuAction6EventHandler
    Private Event MenuAction7 As MenuAction7EventHandler
    Private Event BrowseClicked As BrowseClickedEventHandler
    Private Event MenuAction9 As MenuAction9EventHandler

#Region "Menu Declarations"

    Private Sub frmEmployee_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' cancelFlag starts False, so every close attempt is cancelled until the flag is set
            ' True.
            If Not cancelFlag Then
                e.Cancel = True
            End If
        Catch ex As Exception
            gEx(ex, Me)
        End Try
    End Sub
    Private Sub getEmpDetls() Handles Me.BrowseClicked
        Try
            If ctxtEmployeecode.Text.Trim <> "" Then
                Dim crBrowser As New FrmCommonBrowse
                Dim Query As String = rnd.getEmployee(flgDepartmentname, 1, "", "", PopupMessege)
                With crBrowser
                    .pcBrowFormCap = "Employee Browser"
                    .pcColWidth = "100,100,100,100,100,100,100"
                    .pcBrowQuery = Query

                    .pcBrowseInputString = ""
                    Dim dg As DialogResult = .ShowDialog(Me)
                    ' An empty return string ends the method before the grid or navigator is
                    ' touched.
                    If .pcBrowRetString = String.Empty Then
                        Exit Sub
                    End If
                    ShowRecordsInGrid(crBrowser.pcBrowRetString)
                    ' The navigator position and the focused grid row are both set from
                    ' pnNetPosition, so the two stay in step.
                    dnFillDisplay.Position = CInt(.pnNetPosition)
                    grvwEmployee.FocusedRowHandle = CInt(.pnNetPosition)
                End With
            Else
                Dim dg As DialogResult = XtraMessageBox.Show("Please enter Employee code to browse", "Browse", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            gEx(ex, Me)
        End Try
    End Sub

    Private Sub SaveEmployee() Handles Me.SaveClicked
        ' This check sits outside the Try, so an exception thrown here is not passed to gEx.
        If Not ValidateChildWinClose("ADDNEWSAVE", "Employee Master") Then Exit Sub
        Try
            If ctxtEmployeecode.Text.Trim <> "" Then
                If XtraMessageBox.Show("Do U Want To Add The Employee", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' Clearing the flag makes the second list entry exactly "pgSelectOne".
                    flgHeadervalue = ""

                    WaitForm.Instance("Please Wait", Me) = True
                    Dim lcolcol As New ArrayList
                    Dim lcRetvalue As String
                    With lcolcol
                        .Add("1")
                        .Add("pgSelectOne" & flgHeadervalue)
                        .Add("ctxtEmployeecode=" & ctxtEmployeecode.Text)
                        .Add("ctxtEmployeename=" & ctxtEmployeename.Text)
                        .Add("ctxtPannumber=" & ctxtPannumber.Text)
                        .Add("leBranch=" & leBranch.Text)
                        .Add("leZonalCode=" & leZonalCode.Text)
                        .Add("dtxtJoiningdate=" & dtxtJoiningdate.Text.ToString)
                        .Add("dtxtRelievingdate=" & dtxtRelievingdate.Text.ToString)
                        .Add("ctxtDepartment=" & ctxtDepartment.Text)
                        .Add("ccboEmployeetype=" & ccboEmployeetype.Text)
                        .Add("ctxtckycEmpcode=" & ctxtckycEmpcode.Text)
                        .Add("ctxtckycBrcode=" & ctxtckycBrcode.Text)
                        .Add("ctxtckycRegcode=" & ctxtckycRegcode.Text)
                        .Add("ctxtCkycFICode=" & ctxtCkycFICode.Text)
                        .Add("ctxtDesignation=" & ctxtDesignation.Text)
                        .Add("cTxtckycOrgname=" & cTxtckycOrgname.Text)
                        .Add("ctxtIPVEmpCode=" & ctxtIPVEmpCode.Text)

                    End With
                    ' The wait form is hidden as soon as the list is built, before the query runs.
                    WaitForm.Instance("Please Wait", Nothing) = False
                    lcRetvalue = CStr(cmbQuery(Package + "INSRTEMPMST", lcolcol, pcType, pcTrace, pcMsg(0), 1))
                    ' The reply's first two characters are a status code. Anything other than "SC"
                    ' is shown and stops the save; for example, "SCSaved" passes and displays
                    ' "Saved". A reply shorter than two characters makes Substring throw, and the
                    ' Catch hands that to gEx.
                    If lcRetvalue.Substring(0, 2) <> "SC" Then
                        Dim dg As DialogResult = XtraMessageBox.Show(Trim(lcRetvalue.Substring(2)), "Information", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim dg2 As DialogResult = XtraMessageBox.Show(Trim(lcRetvalue.Substring(2)), "Information", MessageBoxButtons.OK)
                    lcolcol.Clear()
                    ' After reloading, the toolbar switches to "Read" and the controls are cleared
                    ' and locked.
                    ShowRecords()
                    ClearToolBar()
                    lToolBar.LD_EnableDisableToolBar(brMainMenu, "Read")
                    lClearControls.LD_ClearControls(Me)
                    lClearControls.LD_EnableChange(Me, False)
                    ' The first column of the first row of mFillRecords is used as the key to
                    ' display. If the table is empty, the controls stay blank.
                    If mFillRecords.Rows.Count <> 0 Then
                        ShowRecordsInGrid(mFillRecords.Rows(0)(0).ToString)
                    End If
                    dnFillDisplay.Enabled = True
                End If
            Else
                Dim dg As DialogResult = XtraMessageBox.Show("Please fill the Employee Code", "Information", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            gEx(ex, Me)
        End Try
    End Sub
#End Region
End Class
