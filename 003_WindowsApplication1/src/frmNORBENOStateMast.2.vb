' Keeps the state master table (code and name) in a form that shows one record in two text boxes,
' all rows in a grid, and a navigator over the same rows. On load, the session's database roles
' decide which toolbar buttons are built. Toolbar clicks are turned into private events, and their
' handlers switch mCucat and the editing state. moDataTable holds the whole list ordered by code
' and is shared by the grid, the navigator and every handler that picks a row by index, so
' FillDNFillDisplay reloads it after each save, delete, refresh or cancel. Saves and deletes go
' through one stored procedure. A reply starting with "99" means success; any other reply is shown
' from its third character on.
Option Compare Text
Option Explicit On
#Region " Options "

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports Oracle.ManagedDataAccess.Client
Imports System.Reflection
Imports LDSchil.GeneralApplication
Imports DevExpress.XtraEditors.DXErrorProvider
#End Region

''' <summary>
''' Maintenance form for state code and name. mCucat holds the mode: "I" insert, "U" update, "D"
''' delete, "R" after refresh, "X" after a cancelled save. The same value is sent to
''' SP_IDBISTATEMAST as iuact.
''' </summary>
Public Class frmNORBENOStateMast

    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Shows the wait form before the controls are built. Load hides it at the end of its Try or in
    ''' its Catch, so every load path must reach one of the two.
    ''' </summary>
    Public Sub New()

        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
#Region " Variables "
    ''' <summary>
    ''' Builds the toolbar from the button specs in Load, and later switches between its "New",
    ''' "Edit" and "Save" button sets.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Used here only for data readers (the role query and the code-existence check); the table
    ''' queries and procedure calls go through ModDataCall.
    ''' </summary>
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Ordered by cStateCode and bound through its DefaultView to both the navigator and the grid,
    ''' so a row index here is the same as the navigator position and the grid's data-source row
    ''' index.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Stays empty until Add, Edit, Delete, Refresh or a cancelled save sets it, so the Leave
    ''' validations do nothing before Add or Edit is chosen.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Set only by a confirmed Exit. While it is false, FormClosing cancels every close. Once it is
    ''' true, the Leave handlers skip their checks, so closing the form does not raise validation
    ''' messages.
    ''' </summary>
    Dim IsExiting As Boolean
#End Region

#Region " Add Function "

    ''' <summary>
    ''' These events are raised only inside this class, from BarManager_ItemClick (and frmRefresh
    ''' also from the Escape key). Each one is handled by the matching frmNORBENOStateMast_ handler
    ''' below.
    ''' </summary>
    Private Event frmAdd()
#End Region

#Region " Browse Function "

    Private Event frmBrowse()
#End Region

#Region " Delete Function "

    Private Event frmDelete()
#End Region

#Region " Edit Function "

    Private Event frmEdit()
#End Region

#Region " Exit Function "

    Private Event frmExit()
#End Region

#Region " Find Function "

    Private Event frmFind()
#End Region

#Region " Refresh Function "

    Private Event frmRefresh()
#End Region

#Region " Save Function "

    Private Event frmSave()
#End Region

#Region " Other Events "

    Private Sub frmNORBENOStateMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close that does not come through frmExit (Alt+F4, a close from the owner) is
        ' cancelled. The close box itself is disabled in Load.
        If Not IsExiting Then e.Cancel = True
    End Sub

    Private Sub frmNORBENOStateMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            ' During insert or update the mode is kept, so if the user answers No to the clear
            ' prompt, editing goes on in the same mode. A Yes sets "R" in any case.
            If mCucat <> "I" AndAlso mCucat <> "U" Then mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmNORBENOStateMast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Together with the FormClosing check, this leaves the Exit button as the only way to
        ' close the form.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Dim blnBRANCHMASTERADD As Boolean
        Dim LcErrStr As String

        Try
            Dim loDr As OracleDataReader
            Dim laButtons As New ArrayList
            Dim lcStr As String

            lcStr = ""
            ' Decode sorts DBA ahead of the other roles. For example, with DBA and BRANCHMASTERADD
            ' the first row read is DBA, which adds Add, Edit, Delete and Save and then leaves the
            ' loop, so Add is never added twice.
            lcStr += " Select Role From Session_roles Where Role In ('DBA','BRANCHMASTERADD','BRANCHMASTEREDIT','BRANCHMASTERDELETE') Order By Decode(Role, 'DBA', 0, 1) "
            loDr = moLdconn.LD_DataReader(lcStr, gcUserId, gcUserPass, gcDataString(0), LcErrStr, Nothing)
            Do While loDr.Read
                If loDr(0).ToString.Trim = "DBA" Then
                    ' The number after $ matches an index in imgNORBENOStateMaster.
                    ' BarManager_ItemClick and the Save, Refresh and Exit loops find items by
                    ' Name, so the names must stay "Add", "Edit", "Save" and so on.
                    laButtons.Add("&Add$0")
                    laButtons.Add("&Edit$1")
                    laButtons.Add("&Delete$2")
                    laButtons.Add("&Save$3")
                    Exit Do
                ElseIf loDr(0).ToString.Trim = "BRANCHMASTERADD" Then
                    laButtons.Add("&Add$0")
                    ' Set by any of the three separate grants, and used only to decide whether
                    ' Save is added after the loop.
                    blnBRANCHMASTERADD = True
                ElseIf loDr(0).ToString.Trim = "BRANCHMASTEREDIT" Then
                    laButtons.Add("&Edit$1")
                    blnBRANCHMASTERADD = True
                ElseIf loDr(0).ToString.Trim = "BRANCHMASTERDELETE" Then
                    laButtons.Add("&Delete$2")
                    blnBRANCHMASTERADD = True
                End If
            Loop
            loDr.Close()
            ' Added once, after the loop, even if several grants set the flag. On the DBA path the
            ' flag stays False, so Save is not added a second time. Example: BRANCHMASTEREDIT
            ' alone gives Edit, Save, Find, Browse, Exit.
            If blnBRANCHMASTERADD Then laButtons.Add("&Save$3")
            laButtons.Add("&Find$4")
            laButtons.Add("&Browse$5")
            laButtons.Add("E&xit$6")

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, laButtons)
            ' Loads moDataTable before it is used to show the first record.
            FillDNFillDisplay()

            ' With no rows, the text boxes and the grid stay empty and unbound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            ' Starts in browse mode: the fields are locked, Save is disabled and every other
            ' button is enabled.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loButton As Object In brMainMenu.Items
                If loButton.name = "Save" Then
                    loButton.enabled = False
                Else
                    loButton.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False

        Catch Ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            Dim lnLineNo As Integer
            ' Reads the number after ":line " in the stack trace. lnLineNo stays 0 when the trace
            ' has no line information.
            If System.Text.RegularExpressions.Regex.IsMatch(Ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = CInt(Val(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " + Ex.Message + vbNewLine + _
            "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbNewLine + _
            "Line No : " & lnLineNo, "ZENSATRO Error")
        Finally
        End Try

    End Sub
#End Region

#Region " Grid Functions "
    Private Sub FillDNFillDisplay()

        Dim LcErrStr As String = ""
        Try
            Dim lcSQL As String

            lcSQL = ""
            ' The code column is selected twice. Other handlers read it by position with Item(0),
            ' while Find looks up a grid column named CSTATECODE.
            lcSQL += " Select tblNORBENOState.cStateCode As cStateCode, tblNORBENOState.cStateCode As CSTATECODE,tblNORBENOState.cStatename As CSTATENAME "
            lcSQL += " From tblNORBENOState tblNORBENOState Order by tblNORBENOState.cStateCode "

            moDataTable = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), LcErrStr)
            ' LD_DataTable signals success with an error string that starts with "99". On any
            ' other value the rest of the string is shown and binding is skipped, but moDataTable
            ' has already been replaced by the returned table.
            If Not LcErrStr.Trim.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LcErrStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' An empty result leaves the navigator on whatever DataSource it had before.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If

        Catch Ex As Exception
            Dim lnLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(Ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index) > 0 Then
                    ' Same line-number report as in Load, here taking the text that follows
                    ' ":line".
                    lnLineNo = CInt(Ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " + Ex.Message + vbNewLine + _
              "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbNewLine + _
              "Line No : " & lnLineNo, "ZENSATRO Error")
        Finally
        End Try
    End Sub
#End Region

#Region " Display Record "
    ''' <summary>
    ''' Reads the one row again from the database by trimmed code instead of taking it from
    ''' moDataTable, so the text boxes show the stored values. Quotes are doubled: a code O'X is
    ''' sent as 'O''X'.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim LcErrStr As String
        Dim LoDataSet As DataTable
        Dim LcSQL As String
        Try
            LcSQL = ""
            LcErrStr = ""
            ' Under VB string rules an empty string equals Nothing, so both an empty and a missing
            ' code return without querying.
            If Lcstr = Nothing Then Exit Sub
            LcSQL = " "
            LcSQL += " Select tblNORBENOState.cStateCode As cStateCode,tblNORBENOState.cStatename As cStatename "
            LcSQL += " From tblNORBENOState tblNORBENOState Where Trim(tblNORBENOState.cStateCode) =  '" & Lcstr.Trim.Replace("'", "''") & "' "
            LoDataSet = ModDataCall.LD_DataTable(LcSQL, gcUserId, gcUserPass, gcDataString(0), LcErrStr)
            If Not LcErrStr.Trim.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LcErrStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' If no row matches, the text boxes keep their earlier contents.
            If LoDataSet.Rows.Count > 0 Then
                ctxtStateCode.Text = Trim(LoDataSet.Rows(0)("cStateCode").ToString)
                ctxtStateName.Text = Trim(LoDataSet.Rows(0)("cStatename").ToString)
            End If

        Catch Ex As Exception
            Dim lnLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(Ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = CInt(Ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " + Ex.Message + vbNewLine + _
              "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbNewLine + _
            "Line No : " & lnLineNo, "ZENSATRO Error")
        Finally
        End Try

    End Sub
#End Region

#Region " Bar Manager "

    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Because of Option Compare Text, these name tests ignore case.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            End If

        Catch Ex As Exception
            Dim lnLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(Ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = CInt(Ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " + Ex.Message + vbNewLine + _
              "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbNewLine + _
            "Line No : " & lnLineNo, "ZENSATRO Error")
        Finally
        End Try

    End Sub

#End Region

#Region " Add Event "
    ''' <summary>
    ''' Starts an insert: clears and unlocks the fields, loads the "New" toolbar set and turns off
    ''' Refresh and Exit. Disabling the navigator also stops grid clicks and focus changes from
    ''' loading another record over the new entry, since both handlers check DNFillDisplay.Enabled.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmAdd() Handles Me.frmAdd

        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each loButton As Object In brMainMenu.Items
            If loButton.name = "Refresh" Or loButton.name = "Exit" Then loButton.enabled = False
        Next
        DNFillDisplay.Enabled = False
        ctxtStateName.Text = ""
        ctxtStateCode.Focus()

    End Sub
#End Region

#Region " Browse Event "
    ''' <summary>
    ''' Opens the shared browse dialog over the same code-ordered query as moDataTable. An empty
    ''' return string means nothing was picked. Otherwise pnNetPosition is used directly as both the
    ''' navigator position and the grid row, which depends on the two lists having the same order.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmBrowse() Handles Me.frmBrowse
        Dim Lcstr As String
        Dim FrmBrowseObj As New FrmCommonBrowse

        Lcstr = ""
        Lcstr += " Select tblNORBENOState.cStateCode as ""State-Code"",tblNORBENOState.cStateName as ""State Name"" "
        Lcstr += " from tblNORBENOState tblNORBENOState Order by tblNORBENOState.cStateCode "
        FrmBrowseObj.pcBrowFormCap = "Browse : State Master Details"
        FrmBrowseObj.pcColWidth = "100,200"
        FrmBrowseObj.pcBrowQuery = Lcstr
        FrmBrowseObj.pcBrowseInputString = "cStateCode"
        FrmBrowseObj.ShowDialog(Me)

        If FrmBrowseObj.pcBrowRetString = String.Empty Then
        Else
            DisplayRecords(FrmBrowseObj.pcBrowRetString)
            DNFillDisplay.Position = CInt(FrmBrowseObj.pnNetPosition)
            grVwNORBENOStateMaster.FocusedRowHandle = CInt(FrmBrowseObj.pnNetPosition)
        End If

    End Sub

#End Region

#Region " Delete Event "
    ''' <summary>
    ''' Deletes the record shown in the text boxes after a Yes. The procedure gets mode "D" together
    ''' with the trimmed code and name. On success the table is reloaded, the "Save" toolbar set is
    ''' restored, and the form shows the first remaining row, or unbinds the grid when no rows are
    ''' left.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmDelete() Handles Me.frmDelete
        Dim LaMessage() As String
        Dim LcParmeterList As ArrayList
        Dim LcSPRetStr As String

        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            WaitForm.Instance("Saving...", Me) = True
            LcParmeterList = New ArrayList()
            LcParmeterList.Add("oresult¥O¥C¥")
            LcParmeterList.Add(String.Concat("iuact¥I¥C¥", mCucat))
            LcParmeterList.Add(String.Concat("icStateCode¥I¥C¥", ctxtStateCode.Text.Trim()))
            LcParmeterList.Add(String.Concat("icstatename¥I¥C¥", ctxtStateName.Text.Trim()))
            WaitForm.Instance("Loading...", Nothing) = False
            LcSPRetStr = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_IDBISTATEMAST", LcParmeterList, gcUserId, gcUserPass, gcDataString(0), 1L))

            ' The reply may hold several parts separated by "~". On failure only the first part is
            ' shown, without its two-character status prefix.
            LaMessage = Split(LcSPRetStr, "~", -1, CompareMethod.Text)
            If LcSPRetStr.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LaMessage(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            FillDNFillDisplay()

            If mCucat = "D" Then DevExpress.XtraEditors.XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOStateMaster.DataSource = Nothing
            End If

        End If

    End Sub
#End Region

#Region " Edit Event "
    ''' <summary>
    ''' Starts an update only if rows exist. The code box is locked so the key cannot change, the
    ''' name box gets focus, and Refresh, Exit and the navigator are disabled as in Add.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmEdit() Handles Me.frmEdit

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

            For Each loButton As Object In brMainMenu.Items
                If loButton.name = "Refresh" Or loButton.name = "Exit" Then loButton.enabled = False
            Next

            ctxtStateCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtStateName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If

    End Sub
#End Region

#Region " Exit Event "
    ''' <summary>
    ''' The only place that sets IsExiting, which FormClosing needs before it lets the form close.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            Me.Close()
        End If
    End Sub
#End Region

#Region " Refresh Event "

    ''' <summary>
    ''' On Yes, drops any edits, locks the fields, reloads the table and the grid, and shows the
    ''' first row. On No nothing changes, including mCucat.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmRefresh() Handles Me.frmRefresh
        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loButton As Object In brMainMenu.Items
                If loButton.name = "Save" Then
                    loButton.enabled = False
                Else
                    loButton.enabled = True
                End If
            Next
            FillDNFillDisplay()
            FillGrid()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub

#End Region

#Region " Save Event "
    ''' <summary>
    ''' Yes validates the fields and sends mCucat ("I" or "U") as iuact to the procedure. No goes
    ''' back to editing. Cancel throws the edits away and shows the record focused in the grid.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmSave() Handles Me.frmSave
        Dim LcResult As String
        Dim LaErrorMsg() As String
        Dim LcSPRetStr As String
        Dim LcParmeterList As ArrayList
        Dim lnCurrentRow As Integer

        ' The DialogResult is compared with vbYes, vbNo and vbCancel, whose values are the same as
        ' DialogResult.Yes, No and Cancel.
        LcResult = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.YesNoCancel))
        If LcResult = vbYes Then
            ' Code_NoJunk returns True when the text contains characters that are not allowed.
            If Code_NoJunk(ctxtStateCode.Text) Then
                XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStateCode.Focus()
                Exit Sub
            End If
            ' The start-with-number check runs only on a non-blank name, because Substring(0, 1)
            ' needs at least one character.
            If ctxtStateName.Text.Trim() <> Nothing Then
                If IsNumeric(ctxtStateName.Text.Trim().Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtStateName.Text) Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStateName.Focus()
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True
            LcParmeterList = New ArrayList()
            LcParmeterList.Add("oresult¥O¥C¥")
            LcParmeterList.Add(String.Concat("iuact¥I¥C¥", mCucat))
            LcParmeterList.Add(String.Concat("icStateCode¥I¥C¥", ctxtStateCode.Text.Trim()))
            LcParmeterList.Add(String.Concat("icstatename¥I¥C¥", ctxtStateName.Text.Trim()))
            WaitForm.Instance("Loading...", Nothing) = False
            LcSPRetStr = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_IDBISTATEMAST", LcParmeterList, gcUserId, gcUserPass, gcDataString(0), 1L))

            LaErrorMsg = Split(LcSPRetStr, "~", -1, CompareMethod.Text)
            If LcSPRetStr.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LaErrorMsg(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the procedure's own message is shown, without the "99" prefix.
            DevExpress.XtraEditors.XtraMessageBox.Show(LcSPRetStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            ' Shows the saved row by the code still in the text box; this is the new code after an
            ' insert.
            DisplayRecords(ctxtStateCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True


        ElseIf LcResult = vbNo Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The code box is unlocked only while inserting, matching the lock that Edit applies.
            ctxtStateCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf LcResult = vbCancel Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loButton As Object In brMainMenu.Items
                If loButton.name = "Save" Then
                    loButton.enabled = False
                Else
                    loButton.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' The result is -1 when no grid row is focused, and then the first row is shown
                ' instead.
                lnCurrentRow = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex
                If lnCurrentRow >= 0 Then
                    DNFillDisplay.Position = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lnCurrentRow).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

#End Region

#Region " Find Event "
    ''' <summary>
    ''' Opens the shared search dialog. SearchFiledsList pairs a caption with a column using "§",
    ''' and the pairs are separated by "¥". The returned string is split on "¥", and its first field
    ''' is the code.
    ''' </summary>
    Private Sub frmNORBENOStateMast_frmFind() Handles Me.frmFind

        Dim LcSearchRetArray() As String
        Dim FrmCommonSearchObj As New frmCommonSearch
        Dim Lcstr As String

        FrmCommonSearchObj.pcSearchFormCap = "Search : State Master Details "
        Lcstr = ""
        Lcstr += " Select tblNORBENOState.cStateCode as ""State-Code"",tblNORBENOState.cStateName as ""State Name"" "
        Lcstr += " From tblNORBENOState tblNORBENOState "
        FrmCommonSearchObj.pcColWidth = "100,200"
        FrmCommonSearchObj.Height = 348
        FrmCommonSearchObj.SearchSQL = Lcstr
        FrmCommonSearchObj.OrderBy = "Order by tblNORBENOState.cStateCode "
        FrmCommonSearchObj.SearchFiledsList = "State Code§tblNORBENOState.cStateCode¥State Name§tblNORBENOState.cStateName"
        FrmCommonSearchObj.ShowDialog(Me)
        LcSearchRetArray = Split(FrmCommonSearchObj.pcSearchRetString, "¥", -1, CompareMethod.Text)
        ' If the search returns an empty string, the split gives one empty element and
        ' DisplayRecords returns without querying.
        DisplayRecords(LcSearchRetArray(0))

        ' A position of 0 makes the code find the grid row by its CSTATECODE value, with
        ' Integer.MinValue treated as not found. Any other position is used directly as the
        ' navigator position and the row handle.
        If FrmCommonSearchObj.pnNetPosition = 0 Then
            Dim lnRowHandle As Integer
            lnRowHandle = GetRowHandleByColumnValue(grVwNORBENOStateMaster, "CSTATECODE", LcSearchRetArray(0))
            If lnRowHandle <> Integer.MinValue Then
                grVwNORBENOStateMaster.FocusedRowHandle = lnRowHandle
            End If
        Else
            DNFillDisplay.Position = FrmCommonSearchObj.pnNetPosition
            grVwNORBENOStateMaster.FocusedRowHandle = FrmCommonSearchObj.pnNetPosition
        End If

    End Sub
#End Region

#Region " DNFillDisplay ButtonClick "
    ''' <summary>
    ''' Works out the target index from the navigator's current Position, then shows that row and
    ''' focuses it in the grid. Example: Position 3 with Next gives 4; Last gives Rows.Count - 1.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)

        Try
            Dim LnCurrentRow As Integer

            LnCurrentRow = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First" : LnCurrentRow = 0
                Case "Last" : LnCurrentRow = moDataTable.Rows.Count - 1
                Case "Next" : LnCurrentRow += 1
                Case "Prev" : LnCurrentRow -= 1
            End Select
            DisplayRecords(moDataTable.Rows(LnCurrentRow).Item(0).ToString)
            grVwNORBENOStateMaster.FocusedRowHandle = LnCurrentRow

        Catch Ex As Exception
            Dim lnLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(Ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = CInt(Ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(Ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " + Ex.Message + vbNewLine + _
                       "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbNewLine + _
                       "Line No : " & lnLineNo, "LCCM Error")
        Finally
        End Try

    End Sub
#End Region

#Region " Leave Events "
    ''' <summary>
    ''' While inserting or updating, a blank name, a name starting with a digit, or junk characters
    ''' each show a message and send focus back to the name box.
    ''' </summary>
    Private Sub ctxtStateName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtStateName.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If ctxtStateName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStateName.Focus()
            Else
                If IsNumeric(ctxtStateName.Text.Trim().Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()
                Else
                    If Code_NoJunk(ctxtStateName.Text) Then
                        XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtStateName.Focus()
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only during insert, since Edit locks the code. The checks run in order: blank, then
    ''' junk characters, then whether the code already exists.
    ''' </summary>
    Private Sub ctxtStateCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtStateCode.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Then
            If ctxtStateCode.Text.Trim = "" Then
                XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStateCode.Focus()
            Else
                If Code_NoJunk(ctxtStateCode.Text) Then
                    XtraMessageBox.Show("Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateCode.Focus()
                Else
                    ' StateCodeExist returns 0 when the code is taken, after it has already shown
                    ' its message.
                    If StateCodeExist(ctxtStateCode.Text) = 0 Then
                        ctxtStateCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 if a row with the same trimmed code exists and -1 if not. In both cases the reader
    ''' is closed before returning.
    ''' </summary>
    Function StateCodeExist(ByVal cStateCode As String) As Integer
        Dim LcErrstr As String = ""
        Dim LcSQL As String = ""
        Dim cDataReader As OracleDataReader

        LcErrstr = ""
        LcSQL = ""
        LcSQL += " Select tblNORBENOState.cStateCode as cStateCode from tblNORBENOState tblNORBENOState "
        LcSQL += " Where Trim(tblNORBENOState.cStateCode) = '" & cStateCode.Trim.Replace("'", "''") & "' "
        cDataReader = moLdconn.LD_DataReader(LcSQL, gcUserId, gcUserPass, gcDataString(0), LcErrstr, Nothing)

        If cDataReader.HasRows Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cDataReader.Close()
            ctxtStateCode.Focus()
            Return 0
        Else
            cDataReader.Close()
            Return -1
        End If
    End Function
#End Region

    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator, so both follow moDataTable, and
    ''' makes the grid read-only.
    ''' </summary>
    Private Sub FillGrid()
        grConNORBENOStateMaster.DataSource = moDataTable.DefaultView
        grVwNORBENOStateMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Uses the data-source row index, not the visible row handle, so a sorted grid still maps to
    ''' the right row in moDataTable. Nothing happens while the navigator is disabled during insert
    ''' or edit.
    ''' </summary>
    Private Sub grConNORBENOStateMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConNORBENOStateMaster.Click
        Dim LnCurrentRow As Integer
        LnCurrentRow = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()
        If LnCurrentRow >= 0 AndAlso DNFillDisplay.Enabled Then
            DNFillDisplay.Position = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(LnCurrentRow).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the navigator and the text boxes in step with grid focus, under the same
    ''' navigator-enabled condition as a grid click.
    ''' </summary>
    Private Sub grVwNORBENOStateMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOStateMaster.FocusedRowChanged
        Dim LnCurrentRow As Integer
        LnCurrentRow = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()
        If LnCurrentRow >= 0 AndAlso DNFillDisplay.Enabled Then
            DNFillDisplay.Position = LnCurrentRow
            DisplayRecords(moDataTable.Rows(LnCurrentRow).Item(0).ToString)
        End If
    End Sub
End Class
