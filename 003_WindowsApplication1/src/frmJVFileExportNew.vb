' Partial form code for the journal-voucher file export screen: it wires keyboard shortcuts, sets
' up the screen on load, and handles confirmed exit. Ctrl shortcuts call PerformClick on the
' matching buttons so they run the same handlers as mouse clicks. Escape and Load both put the
' filters back to default values, and both reset or rely on the select-all counter cSelAllActive.
' Exit is the route out because Load disables the window close button; it re-enables the menu
' entry and clears the shared helper references before closing.
Imports System.Drawing
Imports System.IO
Imports DevExpress.Spreadsheet
Imports DevExpress.Spreadsheet.Model
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports CCMDLL.LDCCMBS
Imports WindowsApplication1.CommonFunctions
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity
Imports CCMDLL

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    Dim _FilePath As String
    Dim _CFilename As String
    Dim dtJVExptStatus As DataTable

    Private varConnection As LDToolBar
    Private Cdb As LDcommonFunctions
    Dim fOverWrite, fClose_frmasc As Boolean
    Private repChkEdit As RepositoryItemCheckEdit
    Dim cSelAllActive As Integer

    ''' <summary>
    ''' Exposed as Object but stored in a String field, so any value assigned is converted to String
    ''' when stored.
    ''' </summary>
    Private Property FilePath As Object
        Get
            Return _FilePath
        End Get
        Set(value As Object)
            _FilePath = value
        End Set
    End Property

    Private Property CFilename As Object
        Get
            Return _CFilename
        End Get
        Set(value As Object)
            _CFilename = value
        End Set
    End Property

    ''' <summary>
    ''' A missing path is a no-op; failures such as a locked file throw to the caller.
    ''' </summary>
    Private Sub DeleteIfExists(ByVal sFilePath As String)
        If File.Exists(sFilePath) Then File.Delete(sFilePath)
    End Sub

#Region "Form Events"

    Private Sub frmJVFileExport_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each shortcut needs Control held; the Ctrl checks use non-short-circuit And, which is
        ' harmless here because both sides are Boolean.
        If e.KeyCode = Keys.R And e.Control = True Then
            btnRefresh.PerformClick()
        ElseIf e.KeyCode = Keys.X And e.Control = True Then
            btnExit.PerformClick()
        ElseIf e.KeyCode = Keys.E And e.Control = True Then
            btnExport.PerformClick()
        ElseIf e.KeyCode = Keys.S And e.Control = True Then
            btnSave.PerformClick()
        ElseIf e.KeyCode = Keys.T And e.Control = True Then
            btnExcel.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Only on Yes: clears both grids and returns dates, firm, series, narrations and
            ' export type to the defaults Load sets, and zeroes cSelAllActive.
            If XtraMessageBox.Show("ESC Pressed ?", "Refresh " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Me.GrConJVFileimp.DataSource = Nothing
                Me.GrConReject.DataSource = Nothing
                Me.chkSelectAL.Enabled = True
                Me.chkSelectAL.Checked = False
                Me.dStartdate.Text = Date.Today
                Me.dEnddate.Text = Date.Today
                Me.leFirm.ItemIndex = 0
                Me.leServiceState.EditValue = Nothing
                Me.leJVSeries.EditValue = Nothing
                Me.ctxtNaration1.Text = ""
                Me.ctxtNaration2.Text = ""
                Me.ctxtNaration3.Text = ""
                Me.ctxtNaration4.Text = ""
                Me.cmbNarrCode.Text = ""
                Me.cmbJVexporttype.Text = "ALL"
                Me.lePaymentSeries.EditValue = Nothing
                cSelAllActive = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Places the form at the top-left and disables its close button, so exit runs through
    ''' btnExit_Click.
    ''' </summary>
    Private Sub frmJVFileExport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        commFUnctions.LD_DisableCloseButton(Me.Handle)
        Me.TabControl.SelectedTabPage = Me.tabClientDet
        Me.tabClientDet.PageVisible = True
        Me.tabFileStatus.PageVisible = True
        Me.leFirm.ItemIndex = 0
        Me.leFirm.Focus()
        Me.leJVSeries.SelectedText = 0
        Me.lePaymentSeries.ReadOnly = True
        ' LoadControls runs before the dates and export type are set, so these defaults win over
        ' anything it assigns to them.
        LoadControls()
        Me.dStartdate.DateTime = Date.Today
        Me.dEnddate.DateTime = Date.Today
        Me.cmbJVexporttype.Text = "ALL"
        Me.btnExport.Enabled = False
        ' Checked maps to 1 and unchecked, grayed or null to 0, so the bound column only ever sees
        ' Decimal 1 or 0.
        With selectedCheckbox
            .ValueChecked = CDec(1)
            .ValueUnchecked = CDec(0)
            .ValueGrayed = CDec(0)
            .NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
            .NullText = CDec(0)
            .ValueGrayed = CDec(0)
        End With
    End Sub

    Private Sub btnExit_Click(sender As Object, e As System.EventArgs) Handles btnExit.Click
        Try
            ' Declining leaves the form open and its state untouched; any exception goes to
            ' HandleError with this form.
            If XtraMessageBox.Show("Do you want to exit ?", "Exit " + Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                fOverWrite = True
                fClose_frmasc = True
                With My.Forms.frmMenu
                    .mnuJVfileExport.Enabled = True
                End With
                Cdb = Nothing
                varConnection = Nothing
                dtJVExptStatus = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

#End Region


End Class
