' Fills the two branch-type lookup editors on first handle creation and handles form-level keys.
' In add or edit mode, Escape asks for confirmation and then resets the toolbar and clears and
' locks the controls. In other modes, P and N page through records via the navigator. Option
' Compare Text makes string comparisons, including the Mode checks, case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmcipscorebranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ToolBar As LDToolBar
    Dim LD As LDcommonFunctions
    Dim Mode As String
    Dim FSD As TORVEDOR.clsCompanySpecificMaster

    ''' <summary>
    ''' One handler serves both editors, and sender is late-bound, so Properties is resolved at
    ''' runtime on whichever editor raised the event.
    ''' </summary>
    Private Sub lebranchtype_HandleCreated(sender As Object, e As EventArgs) Handles lebranchtype.HandleCreated, leDestBranchType.HandleCreated

        Dim str As String = ""
        Dim StrDesc As String = ""

        Try
            ' The setup runs only while the editor has no data source, so a recreated handle does
            ' not add the two columns a second time.
            If sender.Properties.DataSource Is Nothing Then
                ' The text returned for selector 5 is handed to LD_LookUp, which supplies the
                ' rows; StrDesc is passed empty.
                str = FSD.getCipscorebranchmaster(CompanyCode, 5, "", "", ClientSubLevel_Connstr)
                With sender
                    .Properties.DataSource = LD_LookUp(str, LoginUser, LoginBranch, ClientLevel(0), StrDesc, ClientSubLevel_Connstr).DefaultView
                    .Properties.AcceptEditorTextAsNewValue = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.AcceptCurrentDefault = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Def_Branch_type", 20, "Branch Type"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("branch_type", 20, "Description"))
                    ' Value and display both use the code column, so the description appears only
                    ' as a dropdown column.
                    .Properties.ValueMember = "Def_Branch_type"
                    .Properties.DisplayMember = "Def_Branch_type"
                    .Properties.TextStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                End With
            End If
        Catch ex As Exception
            LD_errHandler(ex, Me)
        End Try
    End Sub
    Private Sub frmcipscorebranchmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If Mode = "AddND" Or Mode = "EDIT" Then
                If e.KeyCode = Keys.Escape Then
                    If XtraMessageBox.Show("Are you sure to Cancel this? ", "Cancel " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        If e.KeyCode = Keys.Escape Then
                            ToolBar.LD_EnableDisableToolBar(brMainMenu, "CANCEL")
                            LD.LD_ClearControls(Me)
                            LD.LD_EnableChange(Me, False)
                        End If
                    Else
                        ' Answering No leaves the form unchanged and skips the P/N handling below.
                        Exit Sub
                    End If
                End If
            End If

            ' While adding or editing, P and N stay ordinary keystrokes instead of moving between
            ' records.
            If Mode = "AddND" Or Mode = "EDIT" Then Exit Sub

            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Catch ex As Exception
            LD_errHandler(ex, Me)
        End Try

    End Sub

End Class
