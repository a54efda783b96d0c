' Runs a bulk client search from either typed input or an imported text file and shows the matches
' in a grid. BtnSearch_Click collects a PAN number, client names or file contents, passes them to
' ClientMaster.getcytavikBulkSearch to build a query string, runs that query and binds the result
' to the grid. RadioGroup1 picks which text boxes are enabled, and editing the client name
' unchecks the import option. The toolbar built on load offers Export of the grid and Close, which
' re-enables menu items on frmMenu. Option Compare Text makes the string comparisons in this file
' case-insensitive.
Option Compare Text
Imports TORVEDOR
Imports System.IO
Imports DevExpress.XtraEditors
Public Class FrmDalvezoBulkSearch
    Dim objLDToolBar As New LDToolBar
    Dim ClientMaster As New clsClientMaster

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            Dim strClient As String = ""
            Dim strclientsplit As String = ""
            Dim dt_SearchName As New DataTable
            Dim ss() As String
            ' An empty box leaves ss as Nothing; otherwise the upper-cased text is split on commas
            ' without trimming, so "abc, def" gives "ABC" and " DEF".
            If cTxtClientName.Text <> "" Then
                strclientsplit = cTxtClientName.Text.ToUpper
                ss = Split(strclientsplit, ",")
            End If
            Dim sLine As String = ""
            Dim str_Arr1 As String = ""
            Dim str_Arr2 As String = ""
            If ChkImportFile.CheckState = CheckState.Checked Then
                If frmMenu.Cmdlg.ShowDialog = DialogResult.OK Then
                    Using sr As IO.StreamReader = New IO.StreamReader(frmMenu.Cmdlg.FileName)
                        sLine = sr.ReadLine()
                        ' A file whose first read returns Nothing is treated as empty and stops
                        ' the search.
                        If sLine Is Nothing Then
                            Dim msg As DialogResult = XtraMessageBox.Show("No Value exist in the text file.Please select Valid File !!!!", "PREREQUISITE WARNING")
                            Exit Sub
                        End If
                        Dim i As Integer = 0
                        Do While sLine IsNot Nothing
                            ' Split replaces this two-slot array, so a line with no pipe yields
                            ' one element; the length check below then supplies an empty second
                            ' value.
                            Dim arr(1) As String
                            arr = Split(sLine, "|")
                            ' Blank lines are skipped, because an empty string equals vbNullString
                            ' in VB comparisons.
                            If sLine <> vbNullString Then
                                str_Arr1 = str_Arr1 & "~" & arr(0) & "°"
                                str_Arr2 = str_Arr2 & "~" & If(arr.Length > 1, arr(1).Trim, "") & "°"
                            End If
                            sLine = sr.ReadLine()
                        Loop
                    End Using
                    ' Both strings grow together, so they are empty or non-empty together.
                    ' Trimming the trailing "°" turns lines "A|1" and "B|2" into "~A°~B" and
                    ' "~1°~2".
                    If str_Arr1 <> "" Or str_Arr2 <> "" Then
                        str_Arr1 = str_Arr1.Substring(0, str_Arr1.Length - 1)
                        str_Arr2 = str_Arr2.Substring(0, str_Arr2.Length - 1)
                    End If
                Else
                    ' Cancelling the file dialog aborts without searching.
                    Exit Sub
                End If
            ElseIf ChkImportFile.CheckState = CheckState.Unchecked Then
                ' Manual mode requires input by radio index: 0 needs a PAN, 1 a client name, 2
                ' both. This check is skipped when importing a file.
                If RadioGroup1.SelectedIndex = 0 And cTxtPanNumber.Text = "" Then
                    XtraMessageBox.Show("Please Enter PanNumber !!!", "Prerequisite Warning")
                    cTxtPanNumber.Focus()
                    Exit Sub
                ElseIf RadioGroup1.SelectedIndex = 1 And cTxtClientName.Text = "" Then
                    XtraMessageBox.Show("Please Enter Client Name !!!", "Prerequisite Warning")
                    cTxtClientName.Focus()
                    Exit Sub
                ElseIf RadioGroup1.SelectedIndex = 2 And (cTxtPanNumber.Text = "" Or cTxtClientName.Text = "") Then
                    XtraMessageBox.Show("Please Enter PanNumber And Client Name !!!", "Prerequisite Warning")
                    cTxtPanNumber.Focus()
                    Exit Sub
                End If
            End If
            ' The match column passed in is "ref.Panno" for a file import and "Clientid"
            ' otherwise. The returned string is run as the query below.
            strClient = ClientMaster.getcytavikBulkSearch(ClsCompany.GetCompanyId(), 1, cTxtClientName.Text.Trim, RadioGroup1.SelectedIndex, str_Arr1, cTxtPanNumber.Text.Trim, IIf(ChkImportFile.CheckState = CheckState.Checked, "ref.Panno", "Clientid"), str_Arr2, strclientsplit, ss, ClsCompany.Getconnectionstring)
            WaitForm.Instance.IsBusy = True
            dt_SearchName = ClsQuery.RunQuerySelectNew(strClient, ClsCompany.Getconnectionstring)
            ' An empty result clears any earlier grid contents instead of leaving stale rows.
            If dt_SearchName.Rows.Count = 0 Then
                Dim msg As DialogResult = XtraMessageBox.Show("Resultset contains no data for given inputs !!!")
                grConSearchName.DataSource = Nothing
            Else
                grConSearchName.DataSource = dt_SearchName
                ' Columns are addressed by position, so the result needs at least 25 columns;
                ' fewer makes Item throw into the Catch below.
                grVwSearchName.Columns.Item(0).Width = 150
                grVwSearchName.Columns.Item(1).Width = 230
                grVwSearchName.Columns.Item(2).Width = 150
                grVwSearchName.Columns.Item(3).Width = 150
                grVwSearchName.Columns.Item(4).Width = 150
                grVwSearchName.Columns.Item(5).Width = 150
                grVwSearchName.Columns.Item(6).Width = 150
                grVwSearchName.Columns.Item(7).Width = 150
                grVwSearchName.Columns.Item(8).Width = 150
                grVwSearchName.Columns.Item(9).Width = 150
                grVwSearchName.Columns.Item(10).Width = 150
                grVwSearchName.Columns.Item(11).Width = 150
                grVwSearchName.Columns.Item(12).Width = 150
                grVwSearchName.Columns.Item(13).Width = 150
                grVwSearchName.Columns.Item(14).Width = 150
                grVwSearchName.Columns.Item(15).Width = 150
                grVwSearchName.Columns.Item(16).Width = 150
                grVwSearchName.Columns.Item(17).Width = 150
                grVwSearchName.Columns.Item(18).Width = 150
                grVwSearchName.Columns.Item(19).Width = 150
                grVwSearchName.Columns.Item(20).Width = 150
                grVwSearchName.Columns.Item(21).Width = 150
                grVwSearchName.Columns.Item(22).Width = 150
                grVwSearchName.Columns.Item(23).Width = 150
                grVwSearchName.Columns.Item(24).Width = 150
            End If
            WaitForm.Instance.IsBusy = False
        Catch ex As Exception
            ' Clearing the busy flag here too keeps the wait form from staying up after a failure;
            ' the error is logged, not shown to the user.
            WaitForm.Instance.IsBusy = False
            ClsCommon.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 and 1 clear and focus the box they enable and disable the other; index 2 enables
    ''' both boxes without clearing either.
    ''' </summary>
    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        If RadioGroup1.SelectedIndex = 0 Then
            cTxtPanNumber.Enabled = True
            cTxtPanNumber.Text = ""
            cTxtPanNumber.Focus()
            cTxtClientName.Enabled = False
        ElseIf RadioGroup1.SelectedIndex = 1 Then
            cTxtPanNumber.Enabled = False
            cTxtClientName.Enabled = True
            cTxtClientName.Text = ""
            cTxtClientName.Focus()
        ElseIf RadioGroup1.SelectedIndex = 2 Then
            cTxtPanNumber.Enabled = True
            cTxtClientName.Enabled = True
            cTxtPanNumber.Focus()
        End If
    End Sub

    Private Sub FrmDalvezoBulkSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' The client name box starts disabled, so only the PAN box accepts input until the radio
        ' selection changes.
        cTxtClientName.Enabled = False
        Dim arylist As New ArrayList
        Dim TBext As Integer = arylist.Add("Export")
        Dim TBsearch As Integer = arylist.Add("close")
        ' The two list entries, "Export" and "close", are handed to LDToolBar to build the bar
        ' items.
        objLDToolBar.LD_ToolBar(Me, BarManager1, Bar1, arylist)
    End Sub
    Private Sub BarManager1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManager1.ItemClick
        ' Item names are compared in lower case, matching BbiExport and BbiClose.
        If e.Item.Name.ToLower = "BbiExport".ToLower Then
            Call modExport.ExportGrid(Me.grVwSearchName, Me, True, Nothing, Nothing, False, False, False)
        ElseIf e.Item.Name.ToLower = "BbiClose".ToLower Then
            ' Only after the user confirms are the frmMenu items re-enabled and this form disposed
            ' and closed.
            If XtraMessageBox.Show("Are you sure you want to close ?", "Close", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuDalvezoBulkSearch.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                Me.Close()
            End If
        End If
    End Sub
    Private Sub cTxtClientName_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles cTxtClientName.EditValueChanging
        ' Typing a client name switches the search back to manual input, so the next search uses
        ' the text boxes rather than a file.
        ChkImportFile.CheckState = CheckState.Unchecked

    End Sub
End Class
