' Drives part of a received-forms tracking screen: starting a new receipt, browsing receipt dates
' in a grid, opening a report window and tidying the parent menu on resize. The add-new handler
' checks that a branch is chosen and sets the screen mode held in RecGenerationScreen. It then
' binds the selected-courier grid to m_dtRecGeneration and computes the next count ID from a
' database query. The date grid's click and key handlers load a receipt only when the mode is
' neither of two resource-string values, so the add-new step turns them off. Option Compare Text
' makes every string comparison here case-insensitive, including the caption and mode checks.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports System.ServiceModel
Imports TORVEDOR
Imports System.Data.OleDb
Imports LDComFun
Imports TORVEDOR.clsMasterother
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.Utils
Imports LDComRes
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports System.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    Dim lstbutton As LDToolBar
    Dim m_dtRecGeneration As DataTable
    Dim RecGenerationScreen As String
    Dim grvwReceivedingDetails As Boolean
    Dim mROwhandleDate As Boolean
    Dim mBranchId As Integer
    Dim mCountID As Integer
    Dim mAllCout As Integer
    Dim mobjmasterother As clsMasterother

    ''' <summary>
    ''' Despite its name, this runs on cmdAddnew.Click, not on form load. A branch must be entered
    ''' first; if ctxtBranch is empty, a message is shown and no state changes.
    ''' </summary>
    Private Sub frmFormTrackerReceived_Load(sender As Object, e As EventArgs) Handles cmdAddnew.Click
        Try
            GC.Collect()
            '----
            If ctxtBranch.Text = "" Then
                Dim res As DialogResult = XtraMessageBox.Show(LoadResString(532), LoadResString(8227), MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Setting the mode to resource 135 makes grvwDate_KeyDown and grvwDate_RowCellClick
            ' ignore row selection while a new receipt is being generated.
            RecGenerationScreen = LoadResString(135)
            lstbutton.LD_EnableDisableToolBar(brmainmenu, LoadResString(578))
            '---------------------------------------
            For Each mnuItem In brmainmenu.Items
                If mnuItem.Caption = LoadResString(637) Or mnuItem.Caption = LoadResString(639) Then
                    mnuItem.Enabled = False
                End If
            Next
            '---------------------------------------
            ctxtDocType.Text = LoadResString(196)
            ctxtOperator.Text = r_strOperatorName
            dtRecgivDate.DateTime = Now.Date
            cmdAccept.Visible = True
            cmdrefresh.Visible = True
            cmdAccept.Enabled = True
            cmdrefresh.Enabled = True
            '--------------------------------------
            Dim selectedRowforlookup As Integer
            selectedRowforlookup = grvwcourierDetails.FocusedRowHandle
            ' The branch id comes from the focused courier row and is the key for the count query
            ' below.
            mBranchId = grvwcourierDetails.GetRowCellValue(selectedRowforlookup, LoadResString(380))
            '------------------------------
            grvwReceivedingDetails = True

            Call Cleardgvwcourier()
            grConSelectedCourier.DataSource = m_dtRecGeneration.DefaultView

            grvwSelectedCourier.OptionsBehavior.Editable = True

            '-------------------------------------
            mAllCout = 0
            Dim dt As New DataTable
            Dim strSql As String = ""
            Dim strReturn As String = ""
            ' Query type 8 is built for the chosen branch, and the first result row's column 757
            ' holds the last count. mCountID becomes that value plus one, for example 14 gives 15.
            ' With no rows it is 1, and a stored 0 also gives 1 because 0 equals Nothing for an
            ' Integer.
            strSql = mobjmasterother.getformTrackerReceived(r_DBName, 8, mBranchId, "", "", "", "", "", r_Connection)
            dt = clsADO.GetDataTable(strSql, r_strOperatorName, r_strPassword, r_strServer(0), strReturn, r_Connection)
            If dt.Rows.Count > 0 Then
                mCountID = dt.Rows(0)(LoadResString(757)).ToString.Trim
                If mCountID = Nothing Then
                    mCountID = 1
                Else
                    mCountID = mCountID + 1
                End If
            Else
                mCountID = 1
            End If
            ' This is reached only after setup succeeds, so an exception earlier leaves the button
            ' enabled for a retry.
            cmdAddnew.Enabled = False
        Catch ex As Exception
            clsMain.OCSErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub lbl_DispatchIssue_Click() Handles Me.DispatchIssueClick
        Try
            ' Opens the report form as an MDI child of frmMenu with menu index 23. Clearing the
            ' local variable afterwards only drops this reference; the shown form stays open.
            Dim frmHistory As frmcomrpt = frmcomrpt
            frmHistory.MdiParent = frmMenu
            frmHistory.pnMenuIndex = 23
            frmHistory.Show()
            frmHistory = Nothing
        Catch ex As Exception
            clsMain.OCSErrorHandler(ex, Me)
        End Try

    End Sub

    Private Sub grvwDate_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwDate.KeyDown
        Try
            ' Tab only moves focus to the courier grid. Any other key loads the focused date row,
            ' but only when the screen mode allows it.
            If e.KeyCode = Keys.Tab Then
                grvwcourierDetails.Focus()

            ElseIf RecGenerationScreen <> LoadResString(135) And RecGenerationScreen <> LoadResString(140) Then

                Dim selectedRowforlookup As Integer
                selectedRowforlookup = grvwDate.FocusedRowHandle
                mROwhandleDate = False


                ' Rows with a blank date cell are skipped. Otherwise the date is passed to
                ' uspSelectedReceivingDate_Grid and shown as the mnudate caption.
                If grvwDate.GetRowCellValue(selectedRowforlookup, LoadResString(1110)).ToString.Trim <> "" Then


                    Dim ReceivingGenerate As String
                    ReceivingGenerate = grvwDate.GetRowCellValue(selectedRowforlookup, LoadResString(1110))
                    Call uspSelectedReceivingDate_Grid(grvwDate.GetRowCellValue(selectedRowforlookup, LoadResString(1110)))


                    mnudate.Caption = ReceivingGenerate
                Else
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            clsMain.OCSErrorHandler(ex, Me)

        End Try
    End Sub

    Private Sub grvwDate_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvwDate.RowCellClick
        Try
            ' This is the mouse counterpart of the KeyDown logic without the Tab case. Both reset
            ' mROwhandleDate to False before loading a row.
            If RecGenerationScreen <> LoadResString(135) And RecGenerationScreen <> LoadResString(140) Then
                Dim selectedRowforlookup As Integer
                selectedRowforlookup = grvwDate.FocusedRowHandle
                mROwhandleDate = False
                If grvwDate.GetRowCellValue(selectedRowforlookup, LoadResString(1110)).ToString.Trim <> "" Then
                    Dim ReceivingGenerate As String
                    ReceivingGenerate = grvwDate.GetRowCellValue(selectedRowforlookup, LoadResString(1110))
                    Call uspSelectedReceivingDate_Grid(grvwDate.GetRowCellValue(selectedRowforlookup, LoadResString(1110)))
                    mnudate.Caption = ReceivingGenerate
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            clsMain.OCSErrorHandler(ex, Me)

        End Try
    End Sub

    Private Sub frmFormTrackerReceived_Resize(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the parent's logo and motto controls are sent behind other controls.
            ' The Normal and Minimized branch currently does nothing.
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
        Catch ex As Exception
            clsMain.OCSErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtBranch_LostFocus(sender As Object, e As EventArgs) Handles ctxtBranch.LostFocus
        ' Leaving the branch box clears the status-bar help text.
        stbarHelp.Caption = ""
    End Sub

    Private Delegate Sub ProgressShow()
    Private Delegate Sub ProgressClose()
    Private Delegate Sub ProgressCloseLoadData()
    Private Delegate Sub ProgressShowLoadData()
    Private Delegate Sub ProgressShowSave()
    Private Delegate Sub ProgressCloseSave()
    Private Delegate Sub ProgressShowPrint()
    Private Delegate Sub ProgressClosePrint()
    Private Delegate Sub ProgressShowRefresh()
End Class
