' Shows consent rows in a DevExpress grid with checkbox row selection and writes each row's Y/N
' flag back. On load, getCKYCConsentSetting is called in mode 1, and the string it returns is run
' through Oracle_Connection.LD_GetDataTable to fill the grid; rows whose MARKED value is Y start
' out selected. Save calls it in mode 2 once per row, passing Y for selected rows and N for the
' rest along with the row's SrlNo. It then reloads, so the selection reflects the stored flags.
' Exit re-enables the menu entry for this screen before closing.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmCKYCConsentSetting
    Dim objCommon As New LDcommonFunctions
    Dim objToolBar As New LDToolBar
    Dim mblnCancel As Boolean
    Dim objLook As FrmCommonBrowse = New FrmCommonBrowse
    Dim blnLookup As Boolean
    Dim mstr_ReportFileName As String
    Dim mstrSQLQuery As String
    Dim mstrWhere As String = ""
    Private strSetting As String = ""
    Dim strError As String = ""
    Dim mTableData As DataTable
    Dim mArrPrimaryFields As ArrayList
    Dim mstrFieldNames As String = ""
    Private strSrlNo As String
    Dim objBOMastabout As New TORVEDOR.clsMasterother

    Private Sub frmConsentSetting_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Left = 0
        Me.Top = 0
        objCommon.LD_DisableCloseButton(Me.Handle)
        LoadForm()
    End Sub
    Private Sub LoadForm()
        Try
            ' Checkbox multi-select makes the row selection itself the consent flag, which Save
            ' reads back through IsRowSelected.
            grvwConsent.OptionsSelection.MultiSelect = True
            grvwConsent.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            strSetting = objBOMastabout.getCKYCConsentSetting(g_Db, 1, "", "", g_ConnectionString)
            mTableData = Oracle_Connection.LD_GetDataTable(strSetting, Applicationname, Username, Computername(0), strError, g_ConnectionString)
            grconConsent.DataSource = mTableData

            ' An empty result only warns; the code carries on, and the marking loop below runs
            ' zero times.
            If grvwConsent.RowCount = 0 Then
                XtraMessageBox.Show("No Consent Data Found", "Attention - " & Me.Text, MessageBoxButtons.OK)
            End If
            grvwConsent.Columns(1).Visible = False
            For i As Integer = 0 To grvwConsent.RowCount - 1
                ' Under Option Compare Text this match ignores case, so a value of y also
                ' pre-selects the row.
                If grvwConsent.GetRowCellValue(i, "MARKED") = "Y" Then
                    grvwConsent.SelectRow(i)
                End If
            Next

        Catch ex As Exception
            Call SaveErrors(ex, Me)
        End Try
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If XtraMessageBox.Show("Are you sure about the actions", "Confirmation - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim CKYCSetting, strRowSrlNo As String
                ' Every row is written, not just changed ones, so unselected rows are always sent
                ' as N.
                For i As Integer = 0 To grvwConsent.RowCount - 1
                    ' Cleared for each row so that a reported message belongs only to the row just
                    ' sent.
                    strError = ""
                    If grvwConsent.IsRowSelected(i) Then
                        CKYCSetting = "Y"
                        strRowSrlNo = grvwConsent.GetRowCellValue(i, "SrlNo").ToString().Trim()
                        strSetting = objBOMastabout.getCKYCConsentSetting(g_Db, 2, CKYCSetting, strRowSrlNo, g_ConnectionString)
                        mTableData = Oracle_Connection.LD_GetDataTable(strSetting, Applicationname, Username, Computername(0), strError, g_ConnectionString)
                    Else
                        CKYCSetting = "N"
                        strRowSrlNo = grvwConsent.GetRowCellValue(i, "SrlNo").ToString().Trim()
                        strSetting = objBOMastabout.getCKYCConsentSetting(g_Db, 2, CKYCSetting, strRowSrlNo, g_ConnectionString)
                        mTableData = Oracle_Connection.LD_GetDataTable(strSetting, Applicationname, Username, Computername(0), strError, g_ConnectionString)

                    End If
                    ' Stops at the first failing row; rows before it were already sent, and the
                    ' success message and reload are skipped.
                    If strError <> "" Then
                        XtraMessageBox.Show(strError, "Attention - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next

                XtraMessageBox.Show("Successfully Saved", "Confirmation - " & Me.Text, MessageBoxButtons.OK)
                LoadForm()
            End If
        Catch ex As Exception
            Call SaveErrors(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show("Do you want to exit this screen", "Confirmation - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                mblnCancel = True
                blnLookup = True
                ' Re-enables the menu entry for this screen only when the user confirms leaving.
                frmMenu.mnuCKYCConsentsetting.Enabled = True
                Me.Close()
            End If

        Catch ex As Exception
            Call SaveErrors(ex, Me)
        End Try

    End Sub
End Class
