' Shows the rows of TBLCCMUPDATE for the current company and the shared code '0000' in a read-only
' grid, newest version first, filtered by a version range the user types. Load builds the Refresh,
' Excel and Exit toolbar, fills both version boxes from gclocalver and runs the first refresh.
' Toolbar clicks raise private events that this same class handles. The form closes only after the
' Exit handler sets IsExiting, because FormClosing cancels every other close. Option Compare Text
' makes the toolbar name tests below case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Public Class frmreleasenote
    Dim moLDToolBar As New LDToolBar
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mCucat As String
    Private Event frmRefresh()
    Private Event frmEdit()
    Private Event frmSave()
    Private Event frmExit()
    Private Event frmExcel()
    Private repchkedit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private repocmbType As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private repodateedit As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    ''' <summary>
    ''' Stays False until the Exit handler runs, so FormClosing cancels any other close.
    ''' </summary>
    Private IsExiting As Boolean
    ''' <summary>
    ''' When True, Load centres the form on its parent instead of pinning it to the top-left corner.
    ''' </summary>
    Public calledfromcheckupdate As Boolean
    Private Sub frmreleasenote_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmreleasenote_frmExcel() Handles Me.frmExcel
        ' With no rows there is nothing to export, so the call is skipped.
        If grVwUpdates.RowCount > 0 Then
            FrmSpreadSheet.ShowDocument(grVwUpdates, Me, True, Nothing, Nothing, False, False, False)
        End If
    End Sub

    Private Sub frmreleasenote_frmExit() Handles Me.frmExit
        IsExiting = True
        Me.Close()
    End Sub

    Private Sub frmreleasenote_frmRefresh() Handles Me.frmRefresh
        Dim strSQLQuery As String
        Dim dtbgrselect As DataTable
        Try
            dtbgrselect = New DataTable
            strSQLQuery = ""
            ' The quoted aliases become the grid column captions, and the width settings below
            ' look columns up by them.
            strSQLQuery = "select rownum as ""Serial"",A.NVERSIONNO as ""Version No."",A.COPTION as ""Option"",A.CDESCRIPTION as ""Description"","
            strSQLQuery = strSQLQuery + " A.CTYPE as ""Type"",A.DDATE as ""Date"" from TBLCCMUPDATE A"

            strSQLQuery &= " where ccompcd in ('0000', '" & gCompanyinfo(16) & "') "

            ' Val turns the typed text into a number, so "12a" gives 12 and non-numeric text gives
            ' 0. With both boxes filled the filter is an inclusive range. With only From filled,
            ' for example From "1203" and To empty, it becomes NVERSIONNO=1203. With From empty,
            ' no version filter is added.
            If ctxtversionnoFrom.Text.Trim <> "" And ctxtversionnoTo.Text.Trim <> "" Then
                strSQLQuery = strSQLQuery + " And  A.NVERSIONNO>=" + CStr(Val(ctxtversionnoFrom.Text.Trim))
                strSQLQuery = strSQLQuery + " And A.NVERSIONNO<=" + CStr(Val(ctxtversionnoTo.Text.Trim))
            ElseIf ctxtversionnoFrom.Text.Trim <> "" And ctxtversionnoTo.Text.Trim = "" Then
                strSQLQuery = strSQLQuery + " And  A.NVERSIONNO=" + CStr(Val(ctxtversionnoFrom.Text.Trim))
            End If

            strSQLQuery = strSQLQuery + " Order by A.NVERSIONNO desc "


            dtbgrselect = GetDataTable(strSQLQuery)
            grConUpdates.DataSource = dtbgrselect
            grVwUpdates.OptionsBehavior.Editable = False
            ' Widths are set only when rows came back.
            If grVwUpdates.RowCount > 0 Then
                grVwUpdates.Columns("Serial").Width = 50
                grVwUpdates.Columns("Version No.").Width = 75
                grVwUpdates.Columns("Option").Width = 200
                grVwUpdates.Columns("Description").Width = 800
            End If
            strSQLQuery = strSQLQuery + " order "

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmreleasenote_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim moBarItems As Object

        ' KeyPreview, set in Load, lets Escape reach this handler even when a child control has
        ' focus. Every toolbar item except Exit is then disabled.
        If e.KeyCode = Keys.Escape Then

            For Each moBarItems In brMainMenu.Items
                If moBarItems.name <> "Exit" Then
                    moBarItems.enabled = False
                End If
            Next

        End If
    End Sub

    Private Sub frmreleasenote_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Vtoolbar As ArrayList
        moLdcommFunc.LD_DisableCloseButton(Handle)
        Me.WindowState = FormWindowState.Maximized
        Me.KeyPreview = True
        ' WindowState is already Maximized at this point. The position settings only decide where
        ' the form sits if it is restored.
        If calledfromcheckupdate = False Then
            Me.Top = 0
            Me.Left = 0
        Else
            Me.StartPosition = FormStartPosition.CenterParent
        End If

        Try
            Vtoolbar = New ArrayList
            Vtoolbar.Add("&Refresh")
            Vtoolbar.Add("Ex&cel")
            Vtoolbar.Add("E&xit")
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, Vtoolbar)

            With repchkedit
                .ValueChecked = 1
                .ValueUnchecked = 0
                .ValueGrayed = 0
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = "0"
                .ValueGrayed = 0
            End With

            With repocmbType
                .Items.Clear()
                .Items.AddRange(New Object() {
                                    New DevExpress.XtraEditors.Controls.ImageComboBoxItem("New Change", "New Change", 0),
                                    New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Error", "Error", 1),
                                    New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bug", "Bug", 3)})
            End With
            repodateedit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime

            WaitForm.Instance.Status = "Loading..."
            WaitForm.Instance.Visible = False
            ctxtversionnoFrom.Text = gclocalver.ToString.Replace(".", "").Substring(0, 4)
            ctxtversionnoTo.Text = gclocalver.ToString.Replace(".", "").Substring(0, 4)
            ' The handler is called directly rather than raised, so the grid is filled before the
            ' form first shows.
            frmreleasenote_frmRefresh()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' The names tested here must match the toolbar items that LD_ToolBar creates from the
            ' captions in Load.
            If e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
