' Loads client rows for a chosen firm, report option and years-before value, and shows them in a
' grid whose "Available for renewal" column is a checkbox. The refresh handler gets SQL text from
' the client-master helper's methods, runs it with SqlToDatatable and rebinds the grid. The firm
' and option lookups fill themselves when their window handles are created, so obj and objmaster
' must be non-null by then. Choosing DORMANT shows the client-status layout item and makes a
' status choice required before a refresh. Option Compare Text makes comparisons such as the
' "DORMANT" checks ignore case.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.Utils
Imports CCMService
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTreeList
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraRichEdit
Imports Chilkat
Imports CCMService.Common.Util
Partial Public Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checkbox editor attached to the "Available for renewal" grid column after each successful
    ''' refresh.
    ''' </summary>
    Private chkmemonclientintimation As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private obj As TORVEDOR.clsClientMaster
    Private objmaster As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Required inputs are checked in a fixed order: firm, option, years before, then the status
    ''' for DORMANT only. The first empty one shows a message, takes focus and ends the method
    ''' before the grid is touched.
    ''' </summary>
    Private Sub cmdrefresh_Click(sender As Object, e As EventArgs) Handles cmdrefresh.Click

        Dim sqldt, dtview As New DataTable()
        Dim ds As New DataSet()
        Dim sql, strclientstatus As String
        sql = String.Empty
        strclientstatus = String.Empty
        If lefirm.Text = "" Then
            Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Select Firm")
            Dim bv As Boolean
            bv = lefirm.Focus()
            Exit Sub
        ElseIf leoption.Text = "" Then
            Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Select Option")
            Dim bv As Boolean
            bv = leoption.Focus()
            Exit Sub
        ElseIf ctxtDatebefore.Text = "" Then
            Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Years before")
            Dim bv As Boolean
            bv = ctxtDatebefore.Focus()
            Exit Sub
        End If
        If leoption.Text = "DORMANT" Then
            If chkcboclientstatus.Text = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Select the Client Status")
                Dim bv As Boolean
                bv = chkcboclientstatus.Focus()
                Exit Sub
            End If
        End If

        ' The status filter is built for both options and passed to either helper. Single quotes
        ' in the checked-combo text are doubled so they stay inside the SQL literal; for example
        ' O'K becomes O''K.
        Dim strstatus As String = String.Format("AND DECODE(cd.{0}, '', 'NEW', cd.{0}) ", chkcboclientstatus.Text.Replace("'", "''"))
        Try
            ' For the LBTCM product, this overrides the shared module, folder and project names
            ' that the firm lookup passes to LoadDataTable.
            If Application.ProductName.Trim = "LBTCM" Then
                ModuleName = "LBTCM"
                FolderName = "LBTExcel"
                ProjectName(0) = "LByltd"
            End If
            Me.grvwclient.Columns.Clear()
            If leoption.Text = "DORMANT" Then
                ' DORMANT also passes "YES" or "NO" from the include-previous-year box. The two
                ' helpers take years, status and firm in different argument orders.
                sql = obj.getDormantaccountdetails(BrnchCd, IIf(chkincludeprevyear.Checked, "YES", "NO"), ctxtDatebefore.Text.Trim, lefirm.Text.Trim, strstatus.Trim, CommonConnString)
            Else
                sql = obj.getincomedetails(BrnchCd, ctxtDatebefore.Text.Trim, strstatus.Trim, lefirm.Text.Trim, CommonConnString)
            End If
            WaitForm.Instance("Wait..............", Nothing) = False
            ' If the query returns no rows, a message is shown and the method ends, leaving the
            ' grid's columns cleared by the earlier step.
            sqldt = SqlToDatatable(sql, CommonConnString)
            If sqldt.Rows.Count = 0 Then
                Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "No records found in the selected Filters", "Client Acknowledgement - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ds.Tables.Add(sqldt)
            ' Unbinding and clearing the columns before rebinding makes the grid build its columns
            ' from the new table's schema.
            grconclient.DataSource = Nothing
            Me.grvwclient.Columns.Clear()
            grconclient.DataSource = sqldt


            If sqldt IsNot Nothing Then
                ' The column is looked up by name, so the result set must contain "Available for
                ' renewal". Any failure here is passed to HandleExceptions.
                grvwclient.Columns("Available for renewal").ColumnEdit = chkmemonclientintimation
                For i As Integer = 0 To grvwclient.Columns.Count - 1
                    ' Only the first 21 columns (indexes 0 to 20) stay visible. With 25 columns,
                    ' indexes 21 to 24 are hidden. The fixed width of 100 is then replaced by
                    ' BestFitColumns.
                    If i <= 20 Then
                        grvwclient.Columns(i).Visible = True
                        grvwclient.Columns(i).Width = 100
                        grvwclient.Columns(i).VisibleIndex = i + 1
                    Else
                        grvwclient.Columns(i).Visible = False
                    End If

                Next
                freeze_No_of_columns(grvwclient)
                grvwclient.BestFitColumns()
                Me.BringToFront()
                SetToolstip()
            End If
        Catch ex As Exception
            HandleExceptions(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Flips the flag between 0 and 1, and any nonzero value becomes 0. With one selected row it
    ''' acts on the focused row. The export runs even when no row is selected.
    ''' </summary>
    Private Sub ToggleAvailableForRenewal()
        ' Handle single row selection
        If grvwclient.SelectedRowsCount = 1 Then
            Dim ind As Integer = grvwclient.FocusedRowHandle
            Dim val = IIf(grvwclient.GetRowCellValue(ind, "Available for renewal") = 0D, 1D, 0D)
            grvwclient.SetFocusedRowCellValue("Available for renewal", val)

            ' Handle multiple row selection
        ElseIf grvwclient.SelectedRowsCount > 1 Then
            Dim selectedrows() As Integer = grvwclient.GetSelectedRows()
            For Each row As Integer In selectedrows
                Dim val = IIf(grvwclient.GetRowCellValue(row, "Available for renewal") = 0D, 1D, 0D)
                grvwclient.SetRowCellValue(row, "Available for renewal", val)
            Next
        End If
        exporttoexcel()
    End Sub
    ''' <summary>
    ''' Clearing DataSource first means the check below always passes, so the option list is
    ''' requeried every time the handle is created. The helper is called with mode 1 and empty
    ''' filters.
    ''' </summary>
    Private Sub leoption_HandleCreated(sender As Object, e As System.EventArgs) Handles leoption.HandleCreated
        Dim strcases As String = ""
        Dim strclientname As String = ""
        leoption.Properties.DataSource = Nothing
        Try
            If leoption.Properties.DataSource Is Nothing Then
                strcases = obj.getClientintimation(BrnchCd, 1, "", "", "", "", "", "", CommonConnString)
                With leoption
                    .Properties.DataSource = SqlToDatatable(strcases, CommonConnString)
                    .Properties.DisplayMember = "Option"
                    .Properties.ValueMember = "Option"
                    ' Space closes the popup, and the hidden text editor limits the user to
                    ' picking from the list.
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleExceptions(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the option lookup, the firm list loads only when empty, so a recreated handle does
    ''' not add the lookup columns again.
    ''' </summary>
    Private Sub lefirm_HandleCreated(sender As Object, e As System.EventArgs) Handles lefirm.HandleCreated
        Dim strcases As String = ""
        Dim strtitle As String = ""
        Try
            Me.lefirm.Visible = True
            With lefirm
                If .Properties.DataSource Is Nothing Then
                    strcases = objmaster.getALLFirmnumber(BrnchCd, 4, CommonConnString)
                    .Properties.DataSource = LoadDataTable(strcases, ModuleName, FolderName, ProjectName(0), strtitle, CommonConnString).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("branchcode", 20, ""))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("brokercode", 10, "Firm Number"))
                    .Properties.DisplayMember = "brokercode"
                    .Properties.ValueMember = "brokercode"
                    ' The broker code is both shown and used as the value, so lefirm.Text is the
                    ' broker code sent to the queries.
                    .Properties.Columns("branchcode").Visible = False
                End If
            End With

        Catch ex As Exception
            HandleExceptions(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Only LayoutControlItem5 depends on the option. LayoutControlItem8 is always shown, and the
    ''' status combo stays enabled in both branches.
    ''' </summary>
    Private Sub leoption_Validating(sender As Object, e As CancelEventArgs) Handles leoption.Validating
        If leoption.Text = "DORMANT" Then
            chkcboclientstatus.Enabled = True
            LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            LayoutControlItem8.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            chkcboclientstatus.Enabled = True
            LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            LayoutControlItem8.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End If
    End Sub
    ''' <summary>
    ''' Joins the option's EditValue, the report name and a fixed suffix, then strips single and
    ''' double quotes. For example, "DORMANT" and "Rpt" give "DORMANTRpt^CCMSATAYZE". After an
    ''' exception the function returns Nothing.
    ''' </summary>
    Private Function Encry(Clientcode As String, ReportName As String) As String
        Try
            Dim strUrl As String = ""

            strUrl = leoption.EditValue & "" & ReportName & "^CCMSATAYZE"

            strUrl = strUrl.Replace("'", "").Replace("""", "")
            Return strUrl

        Catch ex As Exception
            HandleExceptions(ex, Me)
        End Try
    End Function
End Class
