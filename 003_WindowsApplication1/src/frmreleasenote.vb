' A form that lists release notes for a range of version numbers in a grid and can export that
' grid. On load it builds the toolbar, sets both version bounds from the current version number
' and fills the grid. Toolbar clicks are matched by item name and raised as private events, and
' each event is handled by one method through Handles. The form can only close after Exit sets
' formResult, because FormClosing cancels every other close.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Public Class frmreleasenote

    Private LDToolBar As New LDToolBar
    Private LDcommonFunctions As New LDcommonFunctions
    Private fileConfigurations As String

    Private Event ReportClick()
    Private Event SaveClick()
    Private Event RefreshClick()
    Private Event ExitClick()
    Private Event ExportClick()

    Private Repochkreleased As New RepositoryItemCheckEdit
    Private stcmbstatus As New RepositoryItemComboBox
    Private dtefromDatePosted As New RepositoryItemDateEdit
    ''' <summary>
    ''' Stays False until Exit_Click sets it, so FormClosing cancels every close attempt before
    ''' then.
    ''' </summary>
    Private formResult As Boolean
    ''' <summary>
    ''' The caller sets this before the form is shown, because Load reads it to decide where the
    ''' window is placed.
    ''' </summary>
    Public calledfromcheckupdate As Boolean
    Private clsutil As New TORVEDOR.clsUtility

    Private Sub frmreleasenote_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Load also disables the close button, so the toolbar's Exit item is the normal way to
        ' close the form.
        If formResult = False Then e.Cancel = True
    End Sub

    Private Sub Export_Click() Handles Me.ExportClick
        ' Export only runs when the grid has at least one row.
        If grVwUpdates.RowCount > 0 Then
            openexcel_pdf(grVwUpdates, Me, True, Nothing, Nothing, False, False, False)
        End If
    End Sub

    Private Sub Exit_Click() Handles Me.ExitClick
        formResult = True
        Me.Close()
    End Sub

    Private Sub showversiondetail() Handles Me.ReportClick
        Try
            Dim dtversion As New DataTable
            Dim cmvdt As String = ""
            ' The query text is built from the connection string, sysSettings(16), the To bound,
            ' the From bound and the user ID, in that order. fillDatatable then turns it into the
            ' grid's table.
            cmvdt = clsutil.getReleasenote(brinorasConString, 1, CStr(globalVar.sysSettings(16)), ctxtversionnoTo.Text.Trim(), ctxtversionnoFrom.Text.Trim(), globalVar.UserID)
            dtversion = fillDatatable(cmvdt, globalVar.UserID)
            grConUpdates.DataSource = dtversion
            ' The grid is read-only. Column widths are set only when rows came back, and the named
            ' columns must exist in the returned table.
            grVwUpdates.OptionsBehavior.Editable = False
            If grVwUpdates.RowCount > 0 Then
                grVwUpdates.Columns("Released").Width = 50
                grVwUpdates.Columns("Version No").Width = 75
                grVwUpdates.Columns("Released Date").Width = 200
                grVwUpdates.Columns("Description").Width = 800
            End If
            cmvdt = cmvdt & " "
        Catch ex As Exception
            showerror(ex, Me)
        End Try
    End Sub

    Private Sub frmtype1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then

            ' Escape disables every toolbar item except Exit. Option Compare Text makes the "Exit"
            ' name test case-insensitive.
            For Each itm As Object In brMainMenu.Items
                If itm.Name <> "Exit" Then itm.Enabled = False
            Next
        End If
    End Sub

    Private Sub frmreleasenote_Load(sender As Object, e As EventArgs) Handles Me.Load
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        Me.WindowState = FormWindowState.Maximized

        Me.KeyPreview = True
        ' A normal open pins the window to the top-left corner. An open from the update check
        ' centres it on the parent instead.
        If calledfromcheckupdate = False Then
            Me.Top = 0
            Me.Left = 0
        Else
            Me.StartPosition = FormStartPosition.CenterParent
        End If


        Try

            Dim BarControl As New ArrayList

            BarControl.Add("Exit")
            BarControl.Add("Export")

            Dim imgl As Integer = BarControl.Add("Report")

            ' Creates the Exit, Export and Report items by name. brMainMenu_ItemClick dispatches
            ' on these same names.
            LDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, BarControl)
            With Repochkreleased
                ' Checked maps to 1 and unchecked to 0. Grayed and null values also map to 0, and
                ' null is shown in the grayed style.
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            With stcmbstatus
                With .Items
                    .Clear()
                    .AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Active", "Active", 0),
                                            New DevExpress.XtraEditors.Controls.ImageComboBoxItem("InActive", "InActive", 1),
                                            New DevExpress.XtraEditors.Controls.ImageComboBoxItem("All", "All", 3)})

                End With
            End With

            dtefromDatePosted.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            WaitForm.Instance("ldWaitDialog", Nothing) = False
            ' Both bounds start at the first four characters of newversionno once "LORVOVAN" is
            ' removed. A shorter remainder makes Substring throw, and the Catch below shows the
            ' error before the grid is loaded.
            ctxtversionnoFrom.Text = globalVar.newversionno.ToString.Replace("LORVOVAN", "").Substring(0, 4)
            ctxtversionnoTo.Text = globalVar.newversionno.ToString.Replace("LORVOVAN", "").Substring(0, 4)
            ' The first report is loaded straight away, with both bounds set to the same version.
            showversiondetail()


        Catch ex As Exception
            showerror(ex, Me)


        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Because of Option Compare Text, item names match here regardless of case. Any name
            ' not listed does nothing.
            Select Case e.Item.Name
                Case "Report"
                    RaiseEvent ReportClick()
                Case "Exit"
                    RaiseEvent ExitClick()
                Case "Export"
                    RaiseEvent ExportClick()
            End Select
        Catch ex As Exception
            showerror(ex, Me)
        End Try
    End Sub

End Class
