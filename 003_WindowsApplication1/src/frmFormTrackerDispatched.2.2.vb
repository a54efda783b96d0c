' Manages the add and edit entry points for dispatched form-tracker records shown in a DevExpress
' grid. Each handler checks a role through generalmodule.Checkrole and returns early when it is
' denied. It then sets the shared action flag mcUact ("I" for add, "U" for edit), switches the
' toolbar state and disables its Refresh and Exit buttons. Add binds the grid to an empty table
' and resets the counters. Edit needs a focused row with a transaction number and a loaded
' moDataTable. Closing is cancelled while mbFormClose is False.
Option Compare Text

Imports CARD.BL
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    Dim moLDToolBar As New LDToolBar

    ''' <summary>
    ''' Holds the loaded tracker rows; edit is refused while this table has no rows.
    ''' </summary>
    Dim moDataTable As New DataTable
    ''' <summary>
    ''' Never filled here, so binding it on add leaves the grid with no rows.
    ''' </summary>
    Dim moblanktable As New DataTable
    Dim moExcelExp As New DataTable
    Dim moViewGrid As New DataTable
    Dim loRs As New DataTable
    Dim loRs1 As New DataTable
    Dim loRs2 As New DataTable
    Dim loRs3 As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim lnselcount As Integer = 0
    Dim lFileCourier1 As String = ""
    Dim lFileCourier As String = ""
    Dim lcgeneratefile As String = ""
    Dim repochkclient As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim repotxtremark As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repodateedit As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private mnrecpos As Int16 = 0
    Public ltmstring As String = ""

    Public Sub New()

        MyBase.New()
        WaitForm.Instance("Loading...", Me) = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmFormTrackerDispatched_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormClose = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmFormTrackerDispatched_frmAdd() Handles Me.frmAdd
        Dim lcFormName As String = "FORMTRACKERDISPATCHEDADD"
        Dim lcFriendlyName As String = "Form Tracker Dispatched"
        If generalmodule.Checkrole(lcFormName, lcFriendlyName) = False Then
            Exit Sub
        End If

        Try
            moLdcommFunc.LD_ClearControls(Me)
            ' "I" marks insert mode in the shared mcUact flag, which edit later overwrites with
            ' "U".
            mcUact = "I"
            moLDToolBar.LD_EnableDisableToolBar(brmainmenu, "New")

            ' Refresh and Exit stay disabled while an entry is in progress; under Option Compare
            ' Text the name match ignores case.
            For Each btn As Object In brmainmenu.Items
                If btn.name = "Refresh" Or btn.name = "Exit" Then
                    btn.enabled = False
                End If
            Next

            ctxtDocType.Text = "Account Opening Form"
            ctxtOperator.Text = gcUserId
            dtRecgivDate.DateTime = Now.Date

            ctxtBranch.Enabled = True
            cmdAccept.Visible = True
            cmdrefresh.Visible = True
            ctxtBranch.Focus()
            cmbIOFlag.SelectedIndex = 1
            grConSelectedCourier.DataSource = moblanktable.DefaultView
            grvwSelectedCourier.OptionsBehavior.Editable = True
            ' Clearing filters and disabling sort, filter and grouping keeps the grid rows in
            ' their bound order during entry.
            With grvwSelectedCourier
                .ActiveFilter.Clear()
                .ClearSorting()
                .OptionsView.ShowAutoFilterRow = False
                .OptionsCustomization.AllowSort = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
            End With

            settranno()
            ' The selection count and subtransaction number start over for each new entry, with
            ' the subtransaction beginning at 1.
            lnselcount = 0
            mnSubtransaction = 1
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmFormTrackerDispatched_frmEdit() Handles Me.frmEdit
        Dim lcFormName As String = "FORMTRACKERDISPATCHEDEDIT"
        Dim lcFriendlyName As String = "Form Tracker Dispatched"
        If generalmodule.Checkrole(lcFormName, lcFriendlyName) = False Then
            Exit Sub
        End If

        Try
            ' A null or DBNull TranNo becomes an empty string through Convert.ToString, so a blank
            ' or missing value leads to the "select the record first" message instead of an
            ' exception.
            Dim rowhandle As Integer = grvwSelectedCourier.FocusedRowHandle
            If Convert.ToString(grvwSelectedCourier.GetRowCellValue(rowhandle, "TranNo")).Trim <> "" Then
                ' A focused row with a TranNo is not enough on its own; moDataTable must also hold
                ' rows, otherwise the "No Form Tracker Exist" message is shown.
                If moDataTable.Rows.Count > 0 Then
                    mcUact = "U"
                    lecourieredit.Enabled = True
                    ctxtrefcode.Enabled = True
                    dtRecgivDate.Enabled = True
                    cmdAddnew.Visible = True
                    cmdAddnew.Enabled = True
                    With grvwSelectedCourier
                        .OptionsBehavior.Editable = True
                        ' Only Flag, I/O and Operator stay locked while the other columns become
                        ' editable; these column names must exist in the grid, or the lookup
                        ' yields Nothing and the error goes to CatchOperations.
                        .Columns("Flag").OptionsColumn.ReadOnly = True
                        .Columns("I/O").OptionsColumn.ReadOnly = True
                        .Columns("Operator").OptionsColumn.ReadOnly = True
                    End With

                    With grvwSelectedCourier
                        .ActiveFilter.Clear()
                        .ClearSorting()
                        .OptionsView.ShowAutoFilterRow = False
                        .OptionsCustomization.AllowSort = False
                        .OptionsCustomization.AllowFilter = False
                        .OptionsCustomization.AllowGroup = False
                    End With
                    moLDToolBar.LD_EnableDisableToolBar(brmainmenu, "Edit")

                    For Each btn As Object In brmainmenu.Items
                        If btn.name = "Refresh" Or btn.name = "Exit" Then
                            btn.enabled = False
                        End If
                    Next
                Else
                    XtraMessageBox.Show("No Form Tracker Exist", "ZENSATRO -" + Me.Text, MessageBoxButtons.OK)
                End If
            Else
                XtraMessageBox.Show("Please select the record first", "ZENSATRO -" + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

End Class
