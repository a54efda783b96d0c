' A form that maintains CTCL IP address and firm number pairs stored in tblctclserver over a
' database link. One grid lists every pair. For the pair in focus, a second grid lists every firm,
' with the firms stored against that pair ticked. Toolbar clicks become private events, which the
' Add, Save, Delete, Find, Browse, Excel and Exit handlers take up. modatatable is the shared
' list: FillAndDisplay loads it, FillGrid binds it, and DisplayDetails receives its IP and firm
' columns. Save and Delete send one stored-procedure call per ticked firm, and on a reply starting
' with 99 they reload in the order FillAndDisplay, DisplayDetails, FillGrid.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Public Class FrmLdIPMaster

    ''' <summary>
    ''' Builds the toolbar in Load and switches button states in Add, Save and Delete; the Exit
    ''' handler sets it to Nothing before closing.
    ''' </summary>
    Private moLDToolbar As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Shared list of firm and IP rows. Column 0 holds cfirmnumber and column 1 holds
    ''' cctclipaddress, which is why every DisplayDetails call passes Rows(n)(1) first and
    ''' Rows(n)(0) second.
    ''' </summary>
    Dim modatatable As New DataTable
    Private moLdCommFunc As LDcommonFunctions = New LDcommonFunctions
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Each toolbar action has a private event. Only brMainMenu_ItemClick raises them, and a method
    ''' of this class handles each one through Handles MyClass or Handles Me.
    ''' </summary>
    Private Delegate Sub FrmAddEventHandler()
    Private Event FrmAdd As FrmAddEventHandler

    Private Delegate Sub FrmSaveEventHandler()
    Private Event FrmSave As FrmSaveEventHandler

    Private Delegate Sub FrmExitEventHandler()
    Private Event FrmExit As FrmExitEventHandler

    Private Delegate Sub FrmDeleteEventHandler()
    Private Event FrmDelete As FrmDeleteEventHandler


    Private Delegate Sub frmBrowseEventHandler()
    Private Event frmBrowse As frmBrowseEventHandler

    Private Delegate Sub frmExcelEventHandler()
    Private Event frmExcel As frmExcelEventHandler

    Private Delegate Sub frmSearchEventHandler()
    Private Event frmSearch As frmSearchEventHandler

    ''' <summary>
    ''' The wait form is switched on before InitializeComponent and stays up until the end of
    ''' FrmLdIPMaster_Load turns it off.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        WaitForm.Instance("Loading...", Me) = True
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' Action code sent as the icuact parameter: FrmAdd sets it to I, and FrmDelete sets it to D
    ''' before its calls.
    ''' </summary>
    Private mucat As String
    Private Sub ctxtIpAddress_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtIpAddress.KeyPress
        Try
            Dim moValidate As New clsValidate.CustomValidationRule
            Dim lbresult As Boolean
            ' The validation rule is taken from the editor's Properties.Tag, read late-bound
            ' through sender; a False result rejects only this keystroke.
            lbresult = moValidate.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)
            If lbresult = False Then
                ' Replacing the key with ChrW(0) keeps the rejected character out of the box. If
                ' Validate throws, CatchOperations gets the error and the key stays as typed.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FrmLdIPMaster_frmBrowse() Handles MyClass.frmBrowse
        Dim loBrowse As FrmCommonBrowse = New FrmCommonBrowse
        Dim lsstrsqlstring As String
        lsstrsqlstring = ""
        ' Uses the same trimmed-IP-not-null filter as FillAndDisplay, with aliases that serve as
        ' the browse grid captions.
        lsstrsqlstring = lsstrsqlstring & " select cctclipaddress as ""CTCL IP Address"",cfirmnumber as ""Firm Number"" from tblctclserver@cmldlink where trim(cctclipaddress) is not null"
        loBrowse.pcBrowseInputString = "cctclipaddress,cfirmnumber"
        Dim gstrArray() As String
        With loBrowse
            .pcBrowFormCap = Me.Text
            .Width = 400


            .grvwBrowse.OptionsView.ColumnAutoWidth = False
            .pcBrowQuery = lsstrsqlstring

            .grvwBrowse.OptionsView.ShowAutoFilterRow = True
            .StartPosition = FormStartPosition.Manual
            .Location = New Point(200, 200)
            .mbmultivalue = True
            .ShowDialog(Me)
            ' An empty return string means the dialog gave back no choice, so the form is left as
            ' it was.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            ' The returned string is split on commas: DisplayDetails takes the first piece as the
            ' IP address and the second as the firm number.
            gstrArray = Split(loBrowse.pcBrowRetString, ",")
            If gstrArray.Count > 0 Then

                Call DisplayDetails(gstrArray(0), gstrArray(1))
            End If
        End With

    End Sub

    Private Sub FrmLdIPMaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        Call moLdCommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lsToolButtons As String
        Dim loToolButton As Object

        Dim arrButtons As ArrayList = New ArrayList
        lsToolButtons = ""

        ' Each caption string goes unchanged to LD_ToolBar. The item names tested in
        ' brMainMenu_ItemClick and in the loops below must match the names it creates.
        With arrButtons
            .Add("&Add$0")
            .Add("&Delete$2")
            .Add("&Save$3")
            .Add("&Find$4")
            .Add("&Browse$5")
            .Add("Ex&cel$8")
            .Add("E&xit$6")

        End With

        ' The list is loaded before anything is displayed; when it comes back empty, neither the
        ' detail panel nor the list grid is filled.
        Call FillAndDisplay()
        If modatatable.Rows.Count > 0 Then
            Call DisplayDetails(modatatable.Rows(0)(1).ToString, modatatable.Rows(0)(0).ToString)
            Call FillGrid()
        End If

        moLDToolbar.LD_ToolBar(Me, brMainMenu, Bar1, arrButtons)

        ' Fields start read-only until FrmAdd switches them on.
        moLdCommFunc.LD_EnableChange(Me, False)

        ' Under Option Compare Text these name tests ignore case. Every item except Save is
        ' enabled, and each item's hint is set to its name.
        For Each loToolButton In brMainMenu.Items
            If loToolButton.name = "Save" Then
                loToolButton.enabled = False
            Else
                loToolButton.enabled = True
            End If
            loToolButton.hint = loToolButton.name
        Next
        ' The check editor stores 1 for ticked and 0 for unticked, grayed or null, so SEL holds
        ' integers that Save and Delete can test against 1.
        With RepositoryItemCheckEdit1
            .ValueChecked = 1
            .ValueUnchecked = 0
            .ValueGrayed = 0
            .NullStyle = 0
            .NullText = 0
            .CheckStyle = -1
        End With

        WaitForm.Instance("Loading...") = False
    End Sub
    
    ''' <summary>
    ''' Fills the IP box from an exact IP and firm match, then rebuilds the firm grid with nothing
    ''' ticked and ticks the firms the first query returned. The box is cleared first, so it stays
    ''' blank when the pair is not found.
    ''' </summary>
    Private Sub DisplayDetails(ByVal IpAddress As String, ByVal firmnumber As String)
        Dim pcFldStr As String
        Dim gstrError As String
        Dim lstbldata As New DataTable
        Dim ltbldata As DataTable
        Dim liRowCount As Integer
        pcFldStr = "" : gstrError = "" : pcFldStr = ""
        ctxtIpAddress.Text = ""

        ' Single quotes are doubled before the values go into the SQL literals, so ab'c becomes
        ' ab''c. The firm number is trimmed; the IP address is not.
        pcFldStr = pcFldStr & "select cfirmnumber,cctclipaddress from tblctclserver@cmldlink where tblctclserver.cctclipaddress='" & Replace(IpAddress, "'", "''") & "' and  tblctclserver.cfirmnumber='" & Replace(firmnumber.Trim, "'", "''") & "'"
        lstbldata = LD_DataTable(pcFldStr, gcUserId, gcUserPass, gcDataString(0), gstrError)
        If lstbldata IsNot Nothing Then
            If lstbldata.Rows.Count > 0 Then
                ctxtIpAddress.Text = lstbldata.Rows(0)("cctclipaddress").ToString.Trim
            End If
        End If
        ltbldata = New DataTable
        pcFldStr = ""
        ' Every distinct firm code comes back with SEL 0 and CSEL N, so each rebuild starts with
        ' no firm ticked.
        pcFldStr = pcFldStr & "select distinct tblfirmcreation.cuserfirmcode as ""CFIRMNUMBER"",0 AS ""SEL"",'N' AS ""CSEL""  from tblfirmcreation@cmldlink"

        ltbldata = LD_DataTable(pcFldStr, gcUserId, gcUserPass, gcDataString(0), gstrError)
        If ltbldata IsNot Nothing Then
            If ltbldata.Rows.Count > 0 Then
                grConFirm.DataSource = ltbldata.DefaultView
                grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1
                ' When the IP argument is blank and a firm number was passed, matching rows are
                ' ticked here and the method returns at once.
                If (Not (firmnumber Is Nothing) And IpAddress.Trim = "") Then
                    For liRowCount = 0 To lstbldata.Rows.Count - 1
                        ' LocateByValue searches from row handle 0 in Columns(1) for the firm
                        ' code; a negative handle means the firm is not in the grid, and that row
                        ' is skipped.
                        Dim rowHandle As Integer = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), lstbldata.Rows(liRowCount)("CFIRMNUMBER").ToString)
                        If (rowHandle >= 0) Then
                            With grvwFirmDetails
                                ' Editing is switched on only around the two writes and then off
                                ' again, so the firm grid is read-only after display.
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(rowHandle, grvwFirmDetails.Columns("SEL"), 1)
                                .SetRowCellValue(rowHandle, grvwFirmDetails.Columns("CSEL"), "Y")
                                .OptionsBehavior.Editable = False
                            End With

                        End If
                    Next
                    Exit Sub

                End If


                For liRowCount = 0 To lstbldata.Rows.Count - 1
                    Dim rowHandle As Integer = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), lstbldata.Rows(liRowCount)("CFIRMNUMBER").ToString)
                    If (rowHandle >= 0) Then
                        With grvwFirmDetails
                            .OptionsBehavior.Editable = True
                            .SetRowCellValue(rowHandle, grvwFirmDetails.Columns("SEL"), 1)
                            .SetRowCellValue(rowHandle, grvwFirmDetails.Columns("CSEL"), "Y")
                            .OptionsBehavior.Editable = False
                        End With

                    End If
                Next
            End If


        End If


    End Sub
    ''' <summary>
    ''' Binds whatever table modatatable holds at the time, so it must follow FillAndDisplay.
    ''' Captions and widths assume the firm-then-IP column order of the load query.
    ''' </summary>
    Private Sub FillGrid()

        grconIPMaster.DataSource = modatatable.DefaultView
        With grvwIPMaster
            .ColumnPanelRowHeight = 30
            .Columns(0).Caption = "Firm Number"
            .Columns(0).Width = 90
            .Columns(1).Caption = "IP Address"
            .Columns(1).Width = 145
        End With


    End Sub

    ''' <summary>
    ''' Replaces modatatable with every row that has an IP, ordered by firm number. LD_DataTable
    ''' reports through gstrError, whose first two characters are a status code.
    ''' </summary>
    Private Sub FillAndDisplay()
        Dim pcFldStr, gstrsql As String
        Dim gstrError As String

        Try
            gstrsql = "" : gstrError = "" : pcFldStr = ""
            pcFldStr = pcFldStr & "select cfirmnumber,cctclipaddress from tblctclserver@cmldlink where trim(cctclipaddress) is not null order by cfirmnumber "
            modatatable = LD_DataTable(pcFldStr, gcUserId, gcUserPass, gcDataString(0), gstrError)
            

            ' Any code other than 99 shows the text after it; for example, a reply of 01No rows
            ' shows No rows. A reply shorter than two characters makes Substring throw, and the
            ' Catch passes that to CatchOperations.
            If gstrError.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(gstrError.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try
    End Sub
    Private Sub frmLdIPMaster_FrmAdd() Handles MyClass.FrmAdd
        Dim lobutton As Object
        Dim lsMessage, lstagSuffix As String
        Dim rowcount As Integer
        Try
            lsMessage = "LDIpMasterAdd" : lstagSuffix = "LD Ip Master Add"
            ' Checkrole with this message and tag decides whether the user may add; a False result
            ' leaves the form untouched.
            If Checkrole(lsMessage, lstagSuffix) = False Then Exit Sub
            moLdCommFunc.LD_ClearControls(Me)
            moLdCommFunc.LD_EnableChange(Me, True)
            moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "New")

            grvwFirmDetails.OptionsBehavior.Editable = True
            ' The loop counter is used as the row handle to reset every SEL to 0, so the user
            ' starts with no firm ticked.
            For rowcount = 0 To grvwFirmDetails.RowCount - 1
                grvwFirmDetails.SetRowCellValue(rowcount, "SEL", 0)
            Next

            For Each lobutton In brMainMenu.Items
                ' Exit stays disabled while adding until another routine re-enables it; Clearform,
                ' reached through Escape, enables every item except Save.
                If lobutton.name = "Exit" Then
                    lobutton.enabled = False
                End If
            Next
            mucat = "I"
            ctxtIpAddress.Focus()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try


    End Sub
    Private Sub FrmLdIPMaster_FrmSave() Handles MyClass.FrmSave
        Dim gstrsql, gstrError, lserror, lsMessage As String
        Dim liRowCount, lirowcount2 As Integer
        Dim lsfirmnumber As String
        Try
            If ctxtIpAddress.Text = "" Then
                XtraMessageBox.Show("IP Address can not be left balnk", "ZENSATRO - " & Me.Text)
                ctxtIpAddress.Focus()
                Exit Sub
            End If
            ' CloseEditor and ValidateEditor commit a pending checkbox edit, so the SEL values
            ' read below include the tick the user just made.
            grvwFirmDetails.CloseEditor()

            grvwFirmDetails.ValidateEditor()
            Dim iCount As Integer = 0
            If grvwFirmDetails.RowCount > 0 Then
                ' Stops at the first row whose SEL is 1; with no ticked row, the save ends before
                ' anything is sent.
                For i As Integer = 0 To grvwFirmDetails.RowCount - 1 Step 1
                    If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                        iCount = 1 : Exit For
                    End If
                Next
            End If
            If iCount = 0 Then
                XtraMessageBox.Show("Please select firm ", Me.Text) : Exit Sub
            End If
            gstrsql = "" : gstrError = "" : lserror = "" : lsfirmnumber = ""
            Dim result As String = XtraMessageBox.Show("Do you want  to save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                'Save data

                WaitForm.Instance("Saving...", Me) = True
                Dim lsepara() As String

                Dim larrayparam As ArrayList
                Dim larrayres As ArrayList

                lsfirmnumber = ""
                If grvwFirmDetails.RowCount > 0 Then
                    ' One procedure call per ticked firm. Each call gets a new list carrying the
                    ' result slot, mucat, that firm's number and the typed IP address; larrayres
                    ' is only a second reference used to fill the list.
                    For lirowcount2 = 0 To grvwFirmDetails.RowCount - 1 Step 1

                        If grvwFirmDetails.GetRowCellValue(lirowcount2, "SEL") = 1 Then

                            lsfirmnumber = grvwFirmDetails.GetRowCellValue(lirowcount2, "CFIRMNUMBER").ToString
                            larrayparam = New ArrayList
                            larrayres = larrayparam
                            larrayres.Add("oresult¥O¥C¥")
                            larrayres.Add("icuact¥I¥C¥" & mucat)
                            larrayres.Add("icfirmnumber¥I¥C¥" & lsfirmnumber)
                            larrayres.Add("icipaddress¥I¥C¥" & ctxtIpAddress.Text)

                            larrayres = Nothing
                            ' gstrError is overwritten by every call, so the reply examined after
                            ' the loop comes from the last ticked firm.
                            gstrError = CStr(LD_ExecProcedure("ZENSATRO.sp_CtclIPServer", larrayparam, gcUserId, gcUserPass, gcDataString(0), 1))
                        End If


                    Next
                    WaitForm.Instance = False
                    lsepara = Split(gstrError, "~")
                    ' For a reply such as 05Exists~detail, lsepara(0) is 05Exists and the message
                    ' shows Exists. A reply starting with 99 shows everything after the first two
                    ' characters and leads to the reload.
                    If gstrError.Trim.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lsepara(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        XtraMessageBox.Show(gstrError.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        ' The list is reloaded and its first row is shown (IP from column 1, firm
                        ' from column 0). The grid is then rebound, and the toolbar and fields go
                        ' back to the read-only state.
                        FillAndDisplay()
                        DisplayDetails(modatatable.Rows(0)(1).ToString, modatatable.Rows(0)(0).ToString)
                        FillGrid()
                        Me.Cursor = Cursors.Arrow
                        moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                        moLdCommFunc.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                        grvwIPMaster.OptionsBehavior.Editable = False
                    End If

                End If
            Else
                Exit Sub
            End If




        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try
    End Sub
    Private Sub FrmLdIPMaster_FrmDelete() Handles MyClass.FrmDelete
        Dim gstrsql, lsMessage, lstagSuffix As String
        Dim lsseparete() As String

        Dim liRowCount As Integer
        Dim larrayparam As ArrayList
        Dim larrayres As ArrayList
        Dim lsfirmnumber As String

        Try
            lsMessage = "LDIpMasterDelete" : lstagSuffix = "LD Ip Master Delete"
            ' Deleting needs its own Checkrole grant, which is separate from the add grant.
            If Checkrole(lsMessage, lstagSuffix) = False Then Exit Sub


            gstrsql = ""
            Dim result As String = XtraMessageBox.Show("Do you want  to save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then

                Me.Cursor = Cursors.WaitCursor

                lsfirmnumber = ""

                ' The D code applies to every ticked firm. Each call pairs that firm with the IP
                ' currently in the box, and those ticks come from the last DisplayDetails unless
                ' the user changed them.
                mucat = "D"
                If grvwFirmDetails.RowCount > 0 Then
                    For liRowCount = 0 To grvwFirmDetails.RowCount - 1 Step 1


                        If grvwFirmDetails.GetRowCellValue(liRowCount, "SEL") = 1 Then

                            lsfirmnumber = grvwFirmDetails.GetRowCellValue(liRowCount, "CFIRMNUMBER").ToString

                            larrayparam = New ArrayList
                            larrayres = larrayparam
                            larrayres.Add("oresult¥O¥C¥")
                            larrayres.Add("icuact¥I¥C¥" & mucat)
                            larrayres.Add("icfirmnumber¥I¥C¥" & lsfirmnumber)
                            larrayres.Add("icipaddress¥I¥C¥" & ctxtIpAddress.Text)
                            larrayres = Nothing
                            gstrsql = CStr(LD_ExecProcedure("ZENSATRO.sp_CtclIPServer", larrayparam, gcUserId, gcUserPass, gcDataString(0), 1))
                        End If
                    Next liRowCount
                    lsseparete = Split(gstrsql, "~")
                    ' Handled like the Save reply: only the last call's reply is examined, and
                    ' here the code is read without trimming.
                    If gstrsql.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lsseparete(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        XtraMessageBox.Show(gstrsql.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        FillAndDisplay()
                        ' After the reload, the first row is shown only if the list still has
                        ' rows.
                        If modatatable.Rows.Count > 0 Then
                            DisplayDetails(modatatable.Rows(0)(1).ToString, modatatable.Rows(0)(0).ToString)
                        End If
                        FillGrid()
                        Me.Cursor = Cursors.Arrow
                        moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                        moLdCommFunc.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                    End If
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try


    End Sub

    Private Sub grvwIPMaster_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvwIPMaster.FocusedRowChanged
        Try
            Dim lirowcount As Integer
            ' GetFocusedDataSourceRowIndex returns the data-source index rather than the visual
            ' row handle, so it maps to the matching modatatable row when the grid is sorted or
            ' filtered. A negative value means no data row is focused.
            lirowcount = grvwIPMaster.GetFocusedDataSourceRowIndex
            If lirowcount < 0 Then
                Exit Sub
            End If
            Call DisplayDetails(modatatable.Rows(lirowcount)(1).ToString, modatatable.Rows(lirowcount)(0).ToString)
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's name; names not listed here do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent FrmAdd()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent FrmSave()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent FrmDelete()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent FrmExit()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()

            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try
    End Sub
    Private Sub FrmLdIPMaster_FrmExit() Handles MyClass.FrmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The frmMenu entries re-enabled below are set back before this form closes.
                IsExiting = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuIpMaster.Enabled = True
                End With

                ' Both helpers are set to Nothing before Close, and SetWorkingSet runs after the
                ' form has closed.
                moLdCommFunc = Nothing
                moLDToolbar = Nothing
                Me.Close()
                SetWorkingSet()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to its post-load state: fields cleared and locked, Save disabled and every
    ''' other item enabled, then the list reloaded. The grid is bound and the first row shown only
    ''' when rows exist.
    ''' </summary>
    Private Sub Clearform()
        Dim lobutton As Object
        Try
            moLdCommFunc.LD_ClearControls(Me)
            moLdCommFunc.LD_EnableChange(Me, False)
            For Each lobutton In brMainMenu.Items
                If lobutton.name = "Save" Then
                    lobutton.enabled = False
                Else
                    lobutton.enabled = True
                End If
            Next

            FillAndDisplay()
            If modatatable.Rows.Count > 0 Then
                FillGrid()
                Call DisplayDetails(modatatable.Rows(0)(1).ToString, modatatable.Rows(0)(0).ToString)
            End If

            Me.Cursor = Cursors.Arrow
            grvwIPMaster.OptionsBehavior.Editable = False
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try

    End Sub
    Private Sub FrmLdIPMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyClass.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape clears only after the user confirms. F1 opens the help file in the
                ' startup folder at a fixed topic.
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Call Clearform()
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3039")
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub ctxtIpAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtIpAddress.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 inside the IP box opens the same help file at a different fixed topic from the
            ' form-level F1.
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2791")
        End If

    End Sub

    Private Sub FrmLdIPMaster_frmSearch() Handles Me.frmSearch
        Dim lobjsearch As New frmCommonSearch
        Dim gstrsql As String
        Dim lSplit() As String
        gstrsql = "" : gstrsql = ""

        gstrsql = gstrsql & " select cctclipaddress as ""CTCL IP Address"",cfirmnumber as ""Firm Number"" from tblctclserver@cmldlink where trim(cctclipaddress) is not null"
        pHelpon = ""
        With lobjsearch
            .pcSearchFormCap = "Find : " & Me.Text
            .StartPosition = FormStartPosition.CenterParent
            .SearchSQL = gstrsql
            .OrderBy = " order by cctclipaddress,cfirmnumber"
            ' Each searchable field pairs a caption with its column: § separates the caption from
            ' the column, and ¥ separates the pairs.
            .SearchFiledsList = "CTCL IP Address§cctclipaddress¥Firm Number§cfirmnumber"
        End With
        lobjsearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
        lobjsearch.ShowDialog(Me)
        If lobjsearch.pcSearchRetString <> "" Then
            ' The return string is split on ¥; the first piece, trimmed, is taken as the IP
            ' address and the second as the firm number.
            lSplit = Split(lobjsearch.pcSearchRetString, "¥")
            Call DisplayDetails(lSplit(0).Trim, lSplit(1).Trim)
        End If

    End Sub

    Private Sub FrmLdIPMaster_frmExcel() Handles Me.frmExcel

        Dim lsfilename As String
        ' The timestamp uses two digits each for day, month, year, hour, minute and second, so
        ' exports made in different seconds get different file names.
        lsfilename = "CtclIPMast_" + Now.ToString("ddMMyyHHmmss") + ".xlsx"
        ' Only the IP list grid is exported. Format_GridExcelfile then reformats the saved file,
        ' using the title, range, and the grid's column and row counts.
        grvwIPMaster.ExportToXlsx(gcLocalOutPutFolder & "\" & lsfilename)
        Call Format_GridExcelfile(gcLocalOutPutFolder & "\" & lsfilename, "Ctcl IP Master", "A1:G8", grvwIPMaster.Columns.Count, grvwIPMaster.RowCount, "")
    End Sub

End Class
