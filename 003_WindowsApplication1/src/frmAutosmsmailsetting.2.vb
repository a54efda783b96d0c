' Lets the user review and edit the automatic SMS and email message settings held in tblsmstype,
' one grid row per message type. The toolbar starts with Save disabled and the grid locked.
' Refresh loads the table, enables Save and unlocks the grid. Save writes every row back with one
' UPDATE each and then returns the form to its locked start state. Toolbar clicks reach the
' handlers through private events raised in brMainmenu_ItemClick. Option Compare Text makes every
' string test here case-insensitive, including the toolbar item names and the "Y" flag check.
Option Compare Text
Imports System.Collections
Imports System.Windows.Forms
Imports System.Drawing.SystemIcons
Imports System.Drawing.Image
Imports Microsoft.Win32
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmAutosmsmailsetting
    Inherits DevExpress.XtraEditors.XtraForm
    Dim moLDToolBar As New LDToolBar
    Dim moGridSet As New DataTable
    Dim mcUact As String
    Dim mcfordate As Boolean
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mbFormClose As Boolean
    Dim mCucat As String
    Dim llFindEnabled As Boolean = False
    Dim Saved As Boolean = False
    Private chkdate, chkdate1 As Date
    Private count As Integer
    ''' <summary>
    ''' These private events only route toolbar clicks to this form's own handlers;
    ''' brMainmenu_ItemClick raises them and the Handles clauses below receive them.
    ''' </summary>
    Private Delegate Sub frmSaveEventHandler()
    Private Event frmSave As frmSaveEventHandler
    Private Delegate Sub frmNewEventHandler()
    Private Event frmNew As frmNewEventHandler
    Private Delegate Sub frmEditEventHandler()
    Private Event frmEdit As frmEditEventHandler
    Private Delegate Sub frmRefreshEventHandler()
    Private Event frmRefresh As frmRefreshEventHandler
    Private Delegate Sub frmDeleteEventHandler()
    Private Event frmDelete As frmDeleteEventHandler
    Private Delegate Sub frmFindEventHandler()
    Private Event frmFind As frmFindEventHandler
    Private Delegate Sub frmExcelEventHandler()
    Private Event frmExcel As frmExcelEventHandler
    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler
    
    ''' <summary>
    ''' Repository editors shared by the grid columns. They are set up in Load and attached to
    ''' columns on each Refresh.
    ''' </summary>
    Dim lochk As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim lomemoemailbody As New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit  
    Public Sub New()
        MyBase.New()
        ' The wait form is shown before InitializeComponent so it covers the time the designer
        ' controls take to build; Load hides it again.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    
    Private Sub frmAutosmsmailsetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Load sets KeyPreview, so Escape is caught here even while a grid cell or other
            ' control has focus.
            If e.KeyCode = Keys.Escape Then ' Clear Form
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then Clearform()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmAutosmsmailsetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim arrToolBarButtons As New ArrayList
        Dim arrControltoHide As New ArrayList
        Dim obj As Object
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True
        Try
            moLDToolBar = New LDToolBar
            With arrToolBarButtons
                ' Each entry joins a caption and a number with "$" in the form LD_ToolBar
                ' receives; the & marks the access key in the caption.
                .Add("&Refresh" & "$" & 0)
                .Add("&Save" & "$" & 1)
                .Add("Ex&cel" & "$" & 2)
                .Add("&Find" & "$" & 3)
                .Add("E&xit" & "$" & 4)
            End With
            moLDToolBar = New LDToolBar
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.BarMainMenu, arrToolBarButtons)
            ' Sets the toolbar's start state, with Save disabled and everything else enabled.
            ' Clearform repeats this so a cleared form looks freshly opened.
            For Each obj In brMainMenu.Items
                If obj.name = "Save" Then
                    obj.enabled = False
                Else
                    obj.enabled = True
                End If
                obj.hint = obj.name
            Next
            ' The Send column holds "Y"/"N" strings rather than booleans, so the checkbox maps to
            ' those values. A null cell shows as unchecked, and a grayed state is stored as "N".
            lochk.ValueChecked = "Y"
            lochk.ValueUnchecked = "N"
            lochk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            lochk.ValueGrayed = "N"
            ' The grid stays read-only until Refresh has loaded rows.
            grvwSMSsetting.OptionsBehavior.Editable = False
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub frmAutosmsmailsetting_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' This is the only place mbFormClose becomes True. FormClosing cancels every other
            ' close attempt, including the window's close box, so exiting always goes through this
            ' confirmation.
            mbFormClose = True
            ' Re-enables the main menu entry that opens this form, so the form can be opened
            ' again.
            frmMenu.mnuAutoSMSsetting.Enabled = True
            moLdcommFunc = Nothing : moLDToolBar = Nothing
            Me.Close()
        End If
    End Sub
    Private Sub frmAutosmsmailsetting_frmRefresh() Handles Me.frmRefresh
        Dim oButton As Object
        Dim lcFetch As String
        Dim lcErr As String
        lcFetch = ""
        On Error GoTo Err_Renamed
        lcErr = ""
        On Error GoTo Err_Renamed
        ' Disables Refresh and enables the others, Save included, so saving is only possible after
        ' data has been fetched.
        For Each oButton In brMainMenu.Items
            If oButton.name = "Refresh" Then
                oButton.enabled = False
            Else
                    oButton.enabled = True
            End If
        Next
        WaitForm.Instance("Refreshing...", Me) = True
        lcFetch = "select nsmstype,csendsms, csmsdesc, clegendvariable, "
        lcFetch += " cmessageheader,csmsmessage, cmessagefooter,cemailsubject,cemailbody, crejectemailbody from tblsmstype"
        ' Any failure jumps to Err_Renamed through On Error, which skips hiding the wait form
        ' below.
        moGridSet = LD_DataTable(lcFetch, gcUserId, gcUserPass, gcDataString(0), lcErr)
        If Not moGridSet Is Nothing Then
            ' Captions, editors and widths are applied only when rows come back. With an empty
            ' table the grid stays read-only, although Save is already enabled.
            If moGridSet.Rows.Count > 0 Then
                grvwSMSsetting.BestFitColumns()
                grConSMSsetting.DataSource = moGridSet
                grvwSMSsetting.Columns("NSMSTYPE").Visible = False
                grvwSMSsetting.Columns("CSMSDESC").Caption = "SMS/Email Type"
                grvwSMSsetting.Columns("CLEGENDVARIABLE").Caption = "Legend Variables"
                grvwSMSsetting.Columns("CSMSMESSAGE").Caption = "Message Body"
                grvwSMSsetting.Columns("CMESSAGEHEADER").Caption = "Message Header"
                grvwSMSsetting.Columns("CMESSAGEFOOTER").Caption = "SMS Footer"
                grvwSMSsetting.Columns("CEMAILSUBJECT").Caption = "Email Subject"
                grvwSMSsetting.Columns("CEMAILBODY").Caption = "Email Body"
                grvwSMSsetting.Columns("CREJECTEMAILBODY").Caption = "Reject Email Body"
                grvwSMSsetting.Columns("CSENDSMS").Caption = "Send"
                grvwSMSsetting.Columns("CSENDSMS").ColumnEdit = lochk
                grvwSMSsetting.Columns("CEMAILBODY").ColumnEdit = lomemoemailbody
                grvwSMSsetting.Columns("CSMSDESC").Width = 100
                grvwSMSsetting.Columns("CLEGENDVARIABLE").Width = 500
                grvwSMSsetting.Columns("CSMSMESSAGE").Width = 200
                grvwSMSsetting.Columns("CMESSAGEHEADER").Width = 200
                grvwSMSsetting.Columns("CMESSAGEFOOTER").Width = 200
                grvwSMSsetting.Columns("CEMAILSUBJECT").Width = 200
                grvwSMSsetting.Columns("CEMAILBODY").Width = 200
                grvwSMSsetting.Columns("CREJECTEMAILBODY").Width = 200
                grvwSMSsetting.Columns("CSENDSMS").Width = 50
                ' Description and legend columns are reference text. Only the message, header,
                ' footer, subject, body and Send columns can be edited.
                grvwSMSsetting.Columns("CSMSDESC").OptionsColumn.AllowEdit = False
                grvwSMSsetting.Columns("CLEGENDVARIABLE").OptionsColumn.AllowEdit = False
                grvwSMSsetting.OptionsBehavior.Editable = True
            End If
        End If
        WaitForm.Instance("Loading...", Nothing) = False
        Exit Sub

Err_Renamed:
        CatchOperations(Err, Me)
    End Sub
    ''' <summary>
    ''' The toolbar's Excel, whose event no version handled: the SMS types listed, as the grid shows them, in the
    ''' spreadsheet window.
    ''' </summary>
    Private Sub frmAutosmsmailsetting_frmExcel() Handles Me.frmExcel
        Try
            ' Passes the grid view itself, so the spreadsheet gets the rows as currently
            ' displayed.
            FrmSpreadSheet.ShowDocument(grvwSMSsetting, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainmenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatch is by item name. Under Option Compare Text, "save" and "Save" match alike.
            If e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmAutosmsmailsetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormClose = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Puts the toolbar and grid back in their start state, so the user must Refresh before editing
    ''' again.
    ''' </summary>
    Private Sub Clearform()
        Dim obj As Object
        For Each obj In brMainMenu.Items
            If obj.name = "Save" Then
                obj.enabled = False
            Else
                obj.enabled = True
            End If
        Next
        grvwSMSsetting.OptionsBehavior.Editable = False
        count = 0
        mcUact = ""
    End Sub
   
    Private Sub frmAutosmsmailsetting_frmSave() Handles Me.frmSave
        Dim lcInsExec As String
        Dim lnExec As Integer
        Dim Iloop As Integer
        Try

            ' Commits any cell still being edited, so the loop below reads the typed value rather
            ' than the previous one.
            grvwSMSsetting.CloseEditor()
            grvwSMSsetting.ValidateEditor()
            For Iloop = 0 To grvwSMSsetting.RowCount - 1
                ' A row marked for sending must have a message body. The check runs row by row
                ' inside the same loop as the updates, so rows before the failing one have already
                ' been written when the loop stops here.
                If grvwSMSsetting.GetRowCellValue(Iloop, "CSENDSMS") = "Y" Then
                    If grvwSMSsetting.GetRowCellValue(Iloop, "CSMSMESSAGE").ToString.Trim() = "" Then
                        grvwSMSsetting.FocusedRowHandle = Iloop
                        grvwSMSsetting.FocusedColumn = grvwSMSsetting.Columns("CSMSMESSAGE")
                        XtraMessageBox.Show("Please Specify Message Body", Me.Text)
                        Exit Sub
                    End If
                End If
                ' Values are built into SQL text with single quotes doubled. For example, a body
                ' of Don't becomes 'Don''t'. For the Send flag, quotes are simply removed. A
                ' DBNull cell turns into an empty string through ToString.
                lcInsExec = ""
                ' Rows are matched on both nsmstype and csmsdesc. nsmstype is inserted unquoted,
                ' as a number.
                lcInsExec = " update tblsmstype set  csmsmessage='" & grvwSMSsetting.GetRowCellValue(Iloop, "CSMSMESSAGE").ToString().Trim().Replace("'", "''") & "'," & _
                            " cmessageheader='" & grvwSMSsetting.GetRowCellValue(Iloop, "CMESSAGEHEADER").ToString.Trim().Replace("'", "''") & "'," & _
                            " cmessagefooter='" & grvwSMSsetting.GetRowCellValue(Iloop, "CMESSAGEFOOTER").ToString.Trim().Replace("'", "''") & "'," & _
                            " csendsms='" & grvwSMSsetting.GetRowCellValue(Iloop, "CSENDSMS").ToString.Trim().Replace("'", "") & "'," & _
                            " cemailsubject='" & grvwSMSsetting.GetRowCellValue(Iloop, "CEMAILSUBJECT").ToString.Trim().Replace("'", "''") & "'," & _
                            " cemailbody='" & grvwSMSsetting.GetRowCellValue(Iloop, "CEMAILBODY").ToString.Trim().Replace("'", "''") & "'," & _
                            " crejectemailbody='" & grvwSMSsetting.GetRowCellValue(Iloop, "CREJECTEMAILBODY").ToString.Trim().Replace("'", "''") & "'" & _
                            " where nsmstype=" & grvwSMSsetting.GetRowCellValue(Iloop, "NSMSTYPE") & " and csmsdesc ='" & grvwSMSsetting.GetRowCellValue(Iloop, "CSMSDESC").ToString().Replace("'", "''") & "'"
                Try
                    ' On a failed update the error is reported and saving stops. Earlier rows stay
                    ' written, and Clearform is not run, so the grid stays editable for another
                    ' try.
                    lnExec = LD_Execute(lcInsExec)
                Catch ex As Exception
                    CatchOperations(ex, Nothing)
                    Exit Sub
                End Try
            Next
            XtraMessageBox.Show("Setting Updated Successfully", Me.Text)
            ' After a full save the grid is locked again and Save disabled.
            Clearform()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    
    Private Sub frmAutosmsmailsetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the main menu's logo and motto controls are pushed behind
        ' other controls so they do not show over it.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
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
End Class
