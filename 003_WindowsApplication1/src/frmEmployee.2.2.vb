' Maintains employee master records through toolbar events raised by the form: add, edit, save,
' delete, refresh, browse, search and exit. They share the mode string mCucat: add sets "I", edit
' "U", delete "D", refresh and cancel "R", and a successful save clears it. Save and delete send
' mCucat as the second entry of an ArrayList of ¥-separated strings built from the controls, call
' LD_ExecProcedure, and treat a reply starting with "99" as success; they then reload the
' navigator and grid and show a record. FormClosing refuses to close until the exit handler sets
' mbFormClose. Option Compare Text makes every string comparison here case-insensitive, including
' the toolbar item names and mode letters.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports WindowsApplication1.generalmodule
Imports WindowsApplication1.ModDataCall
Imports CCMService

Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    '
    ' FORM NAME		=frmEmployee
    ' FORM CAPTION 	=Employee Master
    '
    ' **************************************************************
    ' Declaration for Controlling Main Menu Items
    ' **************************************************************
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Connection helper created with the form.
    ''' </summary>
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Holds the grid rows read after FillGridDetails. Delete, refresh and cancel use its row count
    ''' to decide whether to show a record, and pass the first column of row 0 to DisplayRecords.
    ''' </summary>
    Dim moGridSet As New DataTable
    ''' <summary>
    ''' Shared helper used to clear the controls and to lock or unlock them for editing.
    ''' </summary>
    Dim moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' Raises the wait form against this form before the designer builds any controls.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance.Loading("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Cancels every close request, including the window close box, while mbFormClose is False, so
    ''' the form only closes through the exit confirmation.
    ''' </summary>
    Private Sub frmEmployee_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not (mbFormClose) Then
                e.Cancel = True
            End If
        Catch loEx As Exception
            ' Errors here are passed to CatchOperations, and the close request stays cancelled.
            CatchOperations(loEx, Me)
        End Try
    End Sub

#Region "Control Menu Function"

    ''' <summary>
    ''' Opens the common browse dialog over all employees and loads the chosen one.
    ''' </summary>
    Private Sub frmEmployee_frmBrowse() Handles Me.frmBrowse
        ' **************************************************
        ' Purpose:To Browse Back Through Records
        ' Input  :None
        ' Output :None
        ' **************************************************
        Try
            ' Browsing needs a record already on screen; an empty code field is reported as no
            ' data.
            If ctxtEmployeecode.Text.Trim <> ("") Then
                Dim loBrow As New FrmCommonBrowse()
                Dim lcCitySQL As String
                lcCitySQL = ""
                ' Sixteen columns are listed, with the employee code first, ordered by employee
                ' name.
                lcCitySQL &= " Select tblEmpmaster.cEmpcode as ""Emp Code"","
                lcCitySQL &= " tblEmpmaster.cEmpname as ""Employee Name"","
                lcCitySQL &= " tblEmpmaster.cPannumber as ""PAN Number"","
                lcCitySQL &= " tblEmpmaster.cBranchname as ""Branch Name"","
                lcCitySQL &= " tblEmpmaster.cZone as ""Zone"","
                lcCitySQL &= " tblEmpmaster.dJoiningdate as ""Joining Date"","
                lcCitySQL &= " tblEmpmaster.dReleiveddate as ""Releived Date"","
                lcCitySQL &= " tblEmpmaster.cDepartment as ""Department"","
                lcCitySQL &= " tblEmpmaster.cEmpgrade as ""Employee Type"","
                lcCitySQL &= " tblEmpmaster.cckycempcode as ""CKYC Employee Code"","
                lcCitySQL &= " tblEmpmaster.cckycBranchcode as ""CKYC Branch Code"","
                lcCitySQL &= " tblEmpmaster.cckycregioncode as ""CKYC Region Code"","
                lcCitySQL &= " tblEmpmaster.cckycficode as ""CKYC FI Code"","
                lcCitySQL &= " tblEmpmaster.cdesignation as ""Designation"","
                lcCitySQL &= " tblEmpmaster.Cckycorgname as ""Organization Name"","
                lcCitySQL &= " tblempmaster.cckycipvempcode as ""IPV Emp Code"""
                lcCitySQL &= " From tblEmpmaster tblEmpmaster "
                lcCitySQL &= " Order by tblEmpmaster.cEmpname"

                With loBrow
                    .pcBrowFormCap = "Browse :Employee Details"
                    .pcColWidth = "100,200,150,150,150,100,100,100,100"
                    .pcBrowQuery = lcCitySQL
                    .pcBrowseInputString = "CEMPNAME"
                    .ShowDialog(Me)
                    ' An empty return string means no row was picked, so the current record,
                    ' navigator and grid are left as they were.
                    If .pcBrowRetString = String.Empty Then
                        Exit Sub
                    End If

                    ' Loads the picked record, then moves both the navigator and the grid's
                    ' focused row to the same index that the dialog returns.
                    DisplayRecords(loBrow.pcBrowRetString)
                    dnFillDisplay.Position = .pnNetPosition
                    grvwEmployee.FocusedRowHandle = .pnNetPosition
                End With

            Else
                XtraMessageBox.Show("Data does not Exists", "Browse Data Problem", MessageBoxButtons.OK)
            End If
        Catch loEx As Exception
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the stored procedure to remove the displayed employee by sending mode "D" with every
    ''' field value.
    ''' </summary>
    Private Sub frmEmployee_frmDelete() Handles Me.frmDelete
        ' **************************************************
        ' Purpose:To DeleteRecords() for Record
        ' Input  : None
        ' Output :None
        ' **************************************************
        If Not Checkrole("EMPLOYEEEDIT", "Employee") Then Exit Sub
        ' The role check sits before Try, so an exception from Checkrole is not caught by this
        ' handler.
        Try
            If ctxtEmployeecode.Text.Trim <> ("") Then
                If XtraMessageBox.Show("Do You Want To Delete", "Employee Details", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    mCucat = "D"
                    ' The wait form is shown only while the input list is built and is hidden
                    ' before the procedure call, so it is not visible during the database round
                    ' trip.
                    WaitForm.Instance.Loading("Deleting...", Me) = True
                    Dim lcRetVal As String
                    Dim larrInputData As New ArrayList


                    With larrInputData
                        ' The first entry is the output slot for the procedure's reply, and the
                        ' mode letter follows it. Save builds its list in the same order.
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" & mCucat)
                        .Add("icEmployeecode¥I¥C¥" & ctxtEmployeecode.Text)
                        .Add("icEmployeename¥I¥C¥" & ctxtEmployeename.Text)
                        .Add("icPannumber¥I¥C¥" & ctxtPannumber.Text)
                        .Add("icBranchname¥I¥C¥" & leBranch.Text)
                        .Add("icZone¥I¥C¥" & leZonalCode.Text)
                        .Add("idJoiningdate¥I¥C¥" & dtxtJoiningdate.Text.ToString)
                        .Add("idReleivingdate¥I¥C¥" & dtxtRelievingdate.Text.ToString)
                        .Add("icDepartment¥I¥C¥" & ctxtDepartment.Text)
                        .Add("icEmployeetype¥I¥C¥" & ccboEmployeetype.Text)
                        .Add("icckycEmpcode¥I¥C¥" & ctxtckycEmpcode.Text)
                        .Add("icckycBrcode¥I¥C¥" & ctxtckycBrcode.Text)
                        .Add("icckycRegcode¥I¥C¥" & ctxtckycRegcode.Text)
                        .Add("icckycFIcode¥I¥C¥" & ctxtCkycFICode.Text)
                        .Add("icdesignation¥I¥C¥" & ctxtDesignation.Text)
                        .Add("iCckycorgname¥I¥C¥" & cTxtckycOrgname.Text)
                        .Add("icckycIPVEmpCode¥I¥C¥" & ctxtIPVEmpCode.Text)
                    End With

                    WaitForm.Instance.Loading = False
                    ' The reply is a string. Its first two characters are a status code and the
                    ' rest is the message shown to the user.
                    lcRetVal = LD_ExecProcedure("ZENSATRO.SP_Employee", larrInputData, gcUserId, gcUserPass, gcDataString(0), 1)

                    ' Only "99" counts as success; for example, "99Deleted" shows "Deleted" and
                    ' reloads the form. Any other prefix shows the message and leaves the form
                    ' unchanged. A reply shorter than two characters makes Substring throw, and
                    ' that error goes to CatchOperations.
                    If lcRetVal.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Trim(lcRetVal.Substring(2)), "Employee Master Delete", MessageBoxButtons.OK)
                    Else
                        XtraMessageBox.Show(Trim(lcRetVal.Substring(2)), "Employee Master Delete", MessageBoxButtons.OK)
                        ' After success, the navigator and grid are reloaded, the toolbar returns
                        ' to its saved state, and the form is cleared and locked. The first
                        ' remaining row is shown, or the form stays blank if the table is empty.
                        ' mCucat is left as "D", so the P and N keys keep navigating.
                        FillDNFillDisplay()
                        FillGridDetails()
                        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                        moLdcommFunc.LD_ClearControls(Me)
                        moLdcommFunc.LD_EnableChange(Me, False)
                        If moGridSet.Rows.Count <> 0 Then
                            DisplayRecords(moGridSet.Rows(0)(0).ToString)
                        End If
                        dnFillDisplay.Enabled = True
                    End If
                End If
            Else
                XtraMessageBox.Show("Data does not Exists for Deletion", "Delete Data Problem", MessageBoxButtons.OK)
            End If

        Catch loEx As Exception
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the displayed record into update mode ("U") after the role check.
    ''' </summary>
    Private Sub frmEmployee_frmEdit() Handles Me.frmEdit
        ' **************************************************
        ' Purpose:To Edit Existing Records
        ' Input  : None
        ' Output :None
        ' **************************************************
        If Not Checkrole("EMPLOYEEEDIT", "Employee") Then Exit Sub
        Try
            If ctxtEmployeecode.Text.Trim <> ("") Then
                ' The employee type list is filled before the controls are unlocked, so the combo
                ' has its items when editing starts.
                Call Me.FillEmployeeType()
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                ' The code stays locked for the whole update, and the No branches of save and
                ' refresh lock it again. The navigator is disabled so the record on screen cannot
                ' change during the edit.
                ctxtEmployeecode.Enabled = False
                dnFillDisplay.Enabled = False
                ctxtEmployeename.Focus()

                Dim loObj As Object
                ' Overrides the "Edit" toolbar state so that only the item named Save stays
                ' enabled.
                For Each loObj In brMainMenu.Items
                    If loObj.name = "Save" Then
                        loObj.enabled = True
                    Else
                        loObj.enabled = False
                    End If
                Next
            Else

                XtraMessageBox.Show("Data does not Exists for Edit", "Edit Data Problem", MessageBoxButtons.OK)

            End If

        Catch loEx As Exception
            ' *** Error Handling
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form only after the user confirms.
    ''' </summary>
    Private Sub frmEmployee_frmExit() Handles Me.frmExit
        ' **************************************************
        ' Purpose:To Exit The Form
        ' Input  : None
        ' Output : None
        ' **************************************************
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "Employee Details", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Must be set before Close, or FormClosing would cancel it.
                mbFormClose = True

                ' Enables these four items on frmMenu's default instance again before the form
                ' goes away.
                With frmMenu

                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuEmployee.Enabled = True

                End With

                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                Me.Close()
            End If
        Catch loEx As Exception
            ' *** Error Handling
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts insert mode on a cleared form after the role check.
    ''' </summary>
    Private Sub frmEmployee_frmAdd() Handles Me.frmAdd
        ' **************************************************
        ' Purpose:To Add New Records
        ' Input  : None
        ' Output :None
        ' **************************************************

        If Not Checkrole("EMPLOYEEADD", "Employee") Then Exit Sub

        Try
            ' Clearing happens before the type list is filled, so the freshly loaded list is not
            ' wiped.
            moLdcommFunc.LD_ClearControls(Me)
            Call Me.FillEmployeeType()
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            Dim loObj As Object
            ' On top of the "New" toolbar state, only the item named Exit is disabled. Leaving
            ' insert mode therefore goes through save or refresh.
            For Each loObj In brMainMenu.Items
                If loObj.name = "Exit" Then
                    loObj.enabled = False
                End If
            Next
            dnFillDisplay.Enabled = False
            ctxtEmployeecode.Focus()
            ' The joining date defaults to gcSystemdate.
            dtxtJoiningdate.DateTime = gcSystemdate

        Catch loEx As Exception
            ' *** Error Handling
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Discards any edit and reloads the form; Escape also lands here through KeyDown.
    ''' </summary>
    Private Sub frmEmployee_frmRefresh() Handles Me.frmRefresh
        ' **************************************************
        ' Purpose:To Refresh The Form
        ' Input  : None
        ' Output : None
        ' **************************************************


        Try
            If XtraMessageBox.Show("Do You Want To Refresh", "Employee Details", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' On Yes, the form is cleared and locked, every toolbar item except Save is
                ' enabled, the data is reloaded, and the first grid row is shown when one exists.
                mCucat = "R"


                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                Dim loObj As Object
                For Each loObj In brMainMenu.Items
                    If loObj.name = "Save" Then
                        loObj.enabled = False
                    Else
                        loObj.enabled = True
                    End If
                Next


                FillDNFillDisplay()
                FillGridDetails()
                dnFillDisplay.Enabled = True
                If moGridSet.Rows.Count <> 0 Then
                    DisplayRecords(moGridSet.Rows(0)(0).ToString)
                    Exit Sub
                End If
            Else
                ' On No, insert and update resume with the controls unlocked, and in update mode
                ' the code is locked again. In any other mode nothing changes.
                If mCucat = "I" Then
                    mCucat = "I"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    ctxtEmployeecode.Focus()
                Else
                    If mCucat = "U" Then
                        mCucat = "U"
                        moLdcommFunc.LD_EnableChange(Me, True)
                        ctxtEmployeecode.Enabled = False
                    End If
                End If
            End If

        Catch loEx As Exception
            ' *** Error Handling
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the current mode and field values to the stored procedure, or on No or Cancel resumes
    ''' or abandons editing.
    ''' </summary>
    Private Sub frmEmployee_frmSave() Handles Me.frmSave
        ' **************************************************
        ' Purpose:Save Records
        ' Input  : None
        ' Output :None
        ' *************************************************
        Try
            '*** Submit The Record Against Authentication
            '*** If Authenction Succeds
            '    Throws a Return value 99 concat with Success Message
            '    else Throws a Return value 99 concat with Fail Message
            '*** If Authenction Fail
            '    Throws a Return value 1 concat with Fail Message

            Dim lnChoice As String
            ' Yes, No and Cancel lead to three different outcomes; closing the box with its close
            ' button counts as Cancel.
            lnChoice = XtraMessageBox.Show("Do You Want To Save", "Employee Details", Windows.Forms.MessageBoxButtons.YesNoCancel)
            If lnChoice = vbYes Then
                WaitForm.Instance.Loading("Loading...", Me) = True
                Dim larrInputData As New ArrayList
                Dim lcRetVal As String
                With larrInputData
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" & mCucat)
                    ' Text fields up to the employee type are trimmed, while the dates and the
                    ' later fields go as typed. Dates are sent as the editors' display text.
                    .Add("icEmployeecode¥I¥C¥" & ctxtEmployeecode.Text.Trim)
                    .Add("icEmployeename¥I¥C¥" & ctxtEmployeename.Text.Trim)
                    .Add("icPannumber¥I¥C¥" & ctxtPannumber.Text.Trim)
                    .Add("icBranchname¥I¥C¥" & leBranch.Text.Trim)
                    .Add("icZone¥I¥C¥" & leZonalCode.Text.Trim)
                    .Add("idJoiningdate¥I¥C¥" & dtxtJoiningdate.Text.ToString)
                    .Add("idReleivingdate¥I¥C¥" & dtxtRelievingdate.Text.ToString)
                    .Add("icDepartment¥I¥C¥" & ctxtDepartment.Text.Trim)
                    .Add("icEmployeetype¥I¥C¥" & ccboEmployeetype.Text.Trim)
                    .Add("icckycEmpcode¥I¥C¥" & ctxtckycEmpcode.Text)
                    .Add("icckycBrcode¥I¥C¥" & ctxtckycBrcode.Text)
                    .Add("icckycRegcode¥I¥C¥" & ctxtckycRegcode.Text)
                    .Add("icckycFIcode¥I¥C¥" & ctxtCkycFICode.Text)
                    .Add("icdesignation¥I¥C¥" & ctxtDesignation.Text)
                    .Add("icckycorgname¥I¥C¥" & cTxtckycOrgname.Text)
                    .Add("icckycIPVEmpCode¥I¥C¥" & ctxtIPVEmpCode.Text)
                End With

                WaitForm.Instance.Loading = False
                lcRetVal = LD_ExecProcedure("ZENSATRO.SP_Employee", larrInputData, gcUserId, gcUserPass, gcDataString(0), 1)

                ' Uses the same "99" success rule as delete. On success, the record is shown again
                ' by the code just entered, the form is locked, and mCucat is cleared so
                ' navigation keys work again.
                If lcRetVal.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcRetVal.Substring(2), "Employee Master Save", MessageBoxButtons.OK)
                Else
                    XtraMessageBox.Show(lcRetVal.Substring(2), "Employee Master Save", MessageBoxButtons.OK)
                    FillDNFillDisplay()
                    FillGridDetails()
                    DisplayRecords(ctxtEmployeecode.Text.ToString)
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdcommFunc.LD_EnableChange(Me, False)
                    dnFillDisplay.Enabled = True
                    mCucat = ""
                End If
            ElseIf lnChoice = vbNo Then
                ' After No, editing continues in the current mode, and in update mode the employee
                ' code is locked.
                moLdcommFunc.LD_EnableChange(Me, True)
                If mCucat = "U" Then
                    ctxtEmployeecode.Enabled = False
                End If
            ElseIf lnChoice = vbCancel Then
                ' Cancel abandons the edit. It locks the form, enables every toolbar item but
                ' Save, reloads, and shows the first grid row, or clears the form when there are
                ' none.
                mCucat = "R"
                moLdcommFunc.LD_EnableChange(Me, False)

                Dim loObj As Object
                For Each loObj In brMainMenu.Items
                    If loObj.name = "Save" Then
                        loObj.enabled = False
                    Else
                        loObj.enabled = True
                    End If
                Next

                FillDNFillDisplay()
                FillGridDetails()

                If moGridSet.Rows.Count <> 0 Then
                    DisplayRecords(moGridSet.Rows(0)(0).ToString)
                Else
                    moLdcommFunc.LD_ClearControls(Me)
                End If
                dnFillDisplay.Enabled = True
            End If

        Catch loEx As Exception
            ' *** Error Handling
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the common search dialog over employee code and name and loads the chosen record.
    ''' </summary>
    Private Sub frmEmployee_frmSearch() Handles Me.frmSearch
        ' **************************************************
        ' Purpose:To Search the Data if avilable in grid
        ' Input  : None
        ' Output : None
        ' ***************************************************
        Dim lsSQL As String
        Try
            ' Like browse, search needs a record on screen first.
            If ctxtEmployeecode.Text.Trim <> ("") Then
                Dim loSearch As New frmCommonSearch()
                Dim larrSearch() As String


                lsSQL = ""
                lsSQL &= " Select tblEmpmaster.cEmpcode as ""Employee Code"","
                lsSQL &= " tblEmpmaster.cEmpname as ""Employee Name"" From tblEmpmaster tblEmpmaster "

                With loSearch

                    pHelpon = ""

                    .Text = "Find : Employee Master Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each searchable field is written as a caption and a column joined by §, and
                    ' the fields are separated by ¥.
                    .SearchFiledsList = "Employee Code§tblEmpmaster.cEmpcode¥Employee Name§tblEmpmaster.cEmpname"
                    .SearchSQL = lsSQL
                    .ctxtSreachText.Text.ToUpper()

                    .OrderBy = " Order by tblEmpmaster.cEmpname "

                    .ShowDialog()


                    ' An empty result list means nothing was chosen, so the form is left
                    ' unchanged.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' The first ¥-separated part of the returned string is taken as the employee
                    ' code to display.
                    larrSearch = Split(loSearch.pcSearchRetString, "¥")

                    DisplayRecords(CStr(larrSearch(0).ToString))
                    dnFillDisplay.Position = loSearch.pnNetPosition

                End With

            Else
                XtraMessageBox.Show("Data does not Exists", "Search Data Problem", MessageBoxButtons.OK)
            End If

        Catch loEx As Exception
            ' *** Error Handling
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts for the form.
    ''' </summary>
    Private Sub frmEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape goes through the refresh handler, including its confirmation prompt.
                RaiseEvent frmRefresh()
            ElseIf e.KeyCode = Keys.F1 Then
                ' Opens topic 3005 of ZENSATRO.chm in the application's startup folder.
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3005")

            End If

            ' P and N press the navigator's Prev and Next buttons only when the form is neither
            ' inserting nor updating, so those letters are not captured while the user is editing.
            If mCucat <> "I" And mCucat <> "U" Then
                If e.KeyCode = Keys.P Then

                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)

                ElseIf e.KeyCode = Keys.N Then

                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)

                End If

            End If


        Catch loEx As Exception
            ' *** Error Handling
            CatchOperations(loEx, Me)
        End Try
    End Sub

#End Region
#Region "CODING FOR FORM EVENTS"

#End Region
    ' Joined from frmEmployee.7.vb, which repeats the designer's Dispose: the mode and the close flag.
    Private mCucat As String
    ''' <summary>
    ''' Starts as False; the exit handler sets it to True just before calling Close.
    ''' </summary>
    Private mbFormClose As Boolean
End Class
