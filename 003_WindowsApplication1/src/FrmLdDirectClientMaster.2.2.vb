' Drives a DevExpress form for direct client records. The constructor shows a wait form; Load then
' builds the toolbar, fills the lookup, navigator and grid tables, shows the first navigator
' record, calls LD_EnableChange with False, passes "Save" to LD_EnableDisableToolBar and clears
' the wait form. Escape offers a refresh, and picking a DpID copies its name into cTxtDpName.
' Option Compare Text makes string "=" here case-insensitive, including the DpID match.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports CCMService.Entity.TABLES
Imports CCMService.Authentication

Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim moldToolBar As New LDToolBar
    Dim moAllFirm As New DataTable
    Dim moDtDataNavigtor As New DataTable
    Dim moDTDpID As New DataTable
    Dim moDTClinet As New DataTable
    Dim moDTFirmNumber As New DataTable
    Dim moLDCommonFunction As New LDcommonFunctions
    Dim mcUact As String = ""

    Private moccmTooltip As New CCMToolTipCtrl
    Dim lcDeleteRow As String = ""


    Public Sub New()

        ' The wait form is raised before InitializeComponent, so it covers the designer setup too;
        ' it is cleared only at the end of a successful Load.
        WaitForm.Instance.Loading("Loading...", Me) = True
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FrmLdDirectClientMaster_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Only Yes refreshes; No and Cancel both leave the data as it is.
                If XtraMessageBox.Show("Do You want Refresh Data", "ZENSATRO -Direct Client Master", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
                    RefreshData()
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub FrmLdDirectClientMaster_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            Dim lArryTool = New ArrayList()

            With lArryTool
                ' Each entry is a caption with "&" before its access key, then "$" and a number
                ' running 0 to 7 in list order, all handed to LD_ToolBar as written.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moldToolBar.LD_ToolBar(Me, LDBarManager, MainBar, lArryTool)
            Me.Left = 0
            Me.Top = 0

            GetAllFirmNumber()
            GetDpID()
            GetMainClientCode()
            FillDataNavigator()
            GetAllDataGrid()
            ' Rows(0) needs FillDataNavigator to return at least one row. With an empty table no
            ' record is shown and the later steps, including clearing the wait form, still run.
            If moDtDataNavigtor.Rows.Count > 0 Then
                DisplayRecord(moDtDataNavigtor.Rows(0)("oowncode").ToString)
                GetFirmNumberGrid(moDtDataNavigtor.Rows(0)("oowncode").ToString, Nothing)
            End If
            moLDCommonFunction.LD_EnableChange(Me, False)
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            WaitForm.Instance.Loading = False
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub leDpId_EditValueChanged(sender As Object, e As EventArgs) Handles leDpId.EditValueChanged
        Try
            ' If no DpID row matches, cTxtDpName keeps its previous text.
            If moDTDpID.Rows.Count > 0 Then
                Dim laSelectNominee = From lrow In moDTDpID
                                      Where lrow("DpID").ToString() = leDpId.EditValue
                                      Select lrow("DpName")

                ' The query runs twice, once for Count and once for First. With duplicate DpIDs,
                ' only the first row's DpName is used.
                If laSelectNominee.Count > 0 Then
                    cTxtDpName.Text = laSelectNominee.First().ToString()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
End Class
