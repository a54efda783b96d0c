' Shows back-office terminal records in a form with a toolbar, a grid, a navigator and a
' firm-number grid. Loading builds the toolbar, fills the data tables, then shows the first
' terminal and its firm numbers. The wait form opened in the constructor is closed on both the
' success and failure paths of Load. Toolbar clicks are turned into form events by item name. Grid
' focus changes redisplay the focused terminal unless mcuact marks an insert or update. Option
' Compare Text makes the string checks on item names and mcuact case-insensitive.
Option Compare Text

Imports System.DirectoryServices
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Data
Imports System.Data.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraLayout
Imports System.ServiceModel
Imports CCMWebClient
Imports CCMWebClient.WebClient
Imports CCMService
Imports DevExpress.XtraSplashScreen
Imports CCMService.Authentication
Imports CCMService.Common


Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim moldToolBar As New LDToolBar
    Dim moldCommonFunction As New LDcommonFunctions
    Dim moFirmGrid As New DataTable()
    Dim moDtDataNavigator As New DataTable()
    ''' <summary>
    ''' Holds the current action code; "I" or "U" stops grid focus changes from overwriting the
    ''' displayed record.
    ''' </summary>
    Dim mcuact As String = ""
    Dim moccmToolTip As New CCMToolTipCtrl
    Dim moAllFirm As New DataTable()
    Dim moDTFirmNumber As New DataTable()

    Public Sub New()
        ' The wait form is shown before the controls are built, so the whole form construction and
        ' load run behind it.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub FrmLdTerminalParameters_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The window stays open while mbFormClose is False; an exception here is passed to
            ' CatchOperations rather than allowed to end the close.
            If mbFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdBackOfficeTerminal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape only repaints the form; it neither closes it nor cancels an edit.
            Me.Refresh()
        End If
    End Sub

    Private Sub FrmLdTerminalParameters_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.Left = 0
            Me.Top = 0

            Dim lsToolbar As New ArrayList
            ' Each entry joins a caption, with "&" marking its access key, and a number after "$";
            ' LD_ToolBar receives them in this order.
            lsToolbar.Add("&Add$0")
            lsToolbar.Add("&Edit$1")
            lsToolbar.Add("&Delete$2")
            lsToolbar.Add("&Save$3")
            lsToolbar.Add("Ex&cel$4")
            lsToolbar.Add("&Find$5")
            lsToolbar.Add("&Browse$6")
            lsToolbar.Add("E&xit$7")
            moldToolBar.LD_ToolBar(Me, LDBarManager, Bar1, lsToolbar)
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            ' Order matters here. The navigator table must be loaded before row 0 is read. With no
            ' terminal rows, Rows(0) throws, and the remaining setup is skipped; the wait form is
            ' then closed in the Catch block.
            GetExchange()
            GetDataNavigator()
            GetGridDetails()
            DisplayRecords(moDtDataNavigator.Rows(0).Item("termin"))
            moldCommonFunction.LD_EnableChange(Me, False)
            CmbFirmNumber.Focus()
            GetProductCategory()
            GetFirmNumberGrid(moDtDataNavigator.Rows(0).Item("termin").ToString, moFirm)
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            ' Closing the wait form here as well keeps it from staying on screen when any setup
            ' step throws.
            WaitForm.Instance("Loading...", Nothing) = False
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' A name that matches none of these branches raises no event, so the click is ignored.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwTerminalParam_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwTerminalParam.FocusedRowChanged
        Dim strGrid As String
        Try
            ' Uses And rather than AndAlso, so both comparisons always run; with string operands
            ' this has no side effect.
            If (mcuact <> "I" And mcuact <> "U") Then
                ' The integer index is stored in a String and converted back for the comparison
                ' below; for example, index 3 becomes "3" and passes the check. A negative index
                ' is skipped.
                strGrid = grVwTerminalParam.GetFocusedDataSourceRowIndex
                If strGrid >= 0 Then
                    DisplayRecords(grVwTerminalParam.GetFocusedRowCellValue("Terminal Code"))
                    GetFirmNumberGrid(grVwTerminalParam.GetFocusedRowCellValue("Terminal Code"), grVwTerminalParam.GetFocusedRowCellValue("Firm Number"))
                    ' Keeps the navigator on the same data-source row as the grid; for example,
                    ' focusing data row 3 moves the navigator to position 3.
                    DnFillDisplay1.Position = strGrid
                End If
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

End Class
