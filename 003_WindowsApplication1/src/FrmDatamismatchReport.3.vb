' Builds a data-mismatch report: the LD subtype checklist is refilled from a SQL query, and each
' checked subtype gets its own tab holding a grid of comparison results. LOAD_DATA picks a query
' class by the text of cmbOption and collects one named DataTable per checked item into a DataSet.
' It then calls crateTabPage and formatgridview once per table. crateTabPage builds a new tab,
' grid and view on every call, keeps them in the class fields, binds the table and passes matching
' adjacent columns to SortAndSetColors. Option Compare Text makes every string comparison here
' ignore case, including cmbOption.Text = "NSDL".
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSpreadsheet
Imports CCMService.Common
Partial Public Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the last table fetched by the first CDSL branch of LOAD_DATA and is replaced for every
    ''' checked item.
    ''' </summary>
    Dim objDt As Data.DataTable
    ''' <summary>
    ''' The 1-based number of the tab being built in LOAD_DATA, used to name the page, grid and
    ''' view; for example, the third table gives xtraTabPage3, GridControl3 and gridView3.
    ''' </summary>
    Dim dlopen As Integer
    ''' <summary>
    ''' Counts crateTabPage calls and is never reset here; m2 is set True only by the call that
    ''' brings n to 1 and False by every later call.
    ''' </summary>
    Dim n As Integer
    Dim m2 As Boolean
    ''' <summary>
    ''' These point at the tab, grid and view made by the latest crateTabPage call; earlier ones
    ''' stay reachable only through tabMismatchdata.
    ''' </summary>
    Private xtraTabPage24 As DevExpress.XtraTab.XtraTabPage
    Private gridControl11 As DevExpress.XtraGrid.GridControl
    Private gridView12 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Editor assigned to the MODIFICATIONTYPE column of NSDL and CDSL grids.
    ''' </summary>
    Private repositoryItemCheckEdit1 As RepositoryItemCheckEdit

    ''' <summary>
    ''' Resets the LD subtype checklist by unchecking every item, unbinding the list and rebinding
    ''' it to a freshly queried table. Any error goes to HandleError, which can leave the list
    ''' unbound.
    ''' </summary>
    Private Sub clear()
        Dim query As String = ""
        Dim encryptquery As String = ""
        Try
            Dim checkedBox = chkcmbLDsubtype
            ' Items are unchecked before the data source is cleared, while Properties.Items still
            ' holds the current entries.
            For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                If item.CheckState = CheckState.Checked Then
                    item.CheckState = CheckState.Unchecked
                End If
            Next
            checkedBox.Properties.DataSource = Nothing
            If checkedBox.Properties.DataSource Is Nothing Then
                query = ""
                query = query & " "
                query = query & "SELECT distinct A.Combine_CM_ID,a.dp_ld ID,d.dp_id DPCODE,a.LD,a.precd_combine_cm_id,d.counter,A.PRECDLDNO,B.RefDP_ID PRECD_DPCODE,G.STATECODE CMSTATECODE,F.STATE_NAME CMSTATENAME "
                query = query & " FROM trx.trx_precdld_combine_cm_merge A,COMADM.DT_BENEF_ACCOUNT D,trx.trx_precdld_cm_merge B,COMADM.TM_CM_BRANCH_BANK C,comadm.dt_holder h,comadm.tm_cm_state_map g,comadm.tm_state f"
                query = query & " AND ("
                query = query & " or"
                query = query & " (d.status in('CLOSED')"
                query = query & " AND d.status_date in"
                query = query & " )"
                query = query & " or"
                query = query & " (d.status='ACTIVE'"
                query = query & " AND D.MODIFIEDDATE in"
                query = query & " )"
                query = query & ")"
                query = query & " ORDER BY a.Combine_CM_ID,a.dp_ld,d.dp_id,a.ld,a.precd_combine_cm_id,d.counter,a.PRECDLDNO,B.RefDP_ID,G.STATECODE,f.state_name"

                ' Because of Option Compare Text, "TRUE" and "true" both turn encryption on.
                If EncryptionEnabled = "TRUE" Then
                    ' A random value from Rnd is appended to the query text, the combined text is
                    ' logged, and EncryptSql then replaces query with its encrypted form. The same
                    ' EncryptionEnabled value is passed along with it.
                    encryptdigit = Rnd()
                    query = query & " " & encryptdigit
                    Logger.WriteLog(LogCategory.Info, "Normal query before encrypt : " & query)
                    query = CommonCryptoEngine.EncryptSql(query, "<encryption-key>")
                    Logger.WriteLog(LogCategory.Info, "Encrypt query : " & query)
                End If


                ' The popup shows LDSUBTYPENAME and stores CODE as each item's value. LOAD_DATA
                ' reads that value with CInt, so CODE must be numeric.
                checkedBox.Properties.DataSource = GetSecurityDatatableUsingQuery(query, EncryptionEnabled)
                checkedBox.Properties.DisplayMember = "LDSUBTYPENAME"
                checkedBox.Properties.ValueMember = "CODE"
                checkedBox.Properties.ShowPopupShadow = False
            End If
            checkedBox = Nothing
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same reset as clear, but its query omits the ACTIVE/MODIFIEDDATE condition
    ''' group that clear includes.
    ''' </summary>
    Private Sub clearcheck()
        Dim query As String = ""
        Dim encryptquery As String = ""
        Try
            Dim checkedBox = chkcmbLDsubtype
            For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                If item.CheckState = CheckState.Checked Then
                    item.CheckState = CheckState.Unchecked
                End If
            Next
            checkedBox.Properties.DataSource = Nothing
            If checkedBox.Properties.DataSource Is Nothing Then
                query = ""
                query = query & " "
                query = query & "SELECT distinct A.Combine_CM_ID,a.dp_ld ID,d.dp_id DPCODE,a.LD,a.precd_combine_cm_id,d.counter,A.PRECDLDNO,B.RefDP_ID PRECD_DPCODE,G.STATECODE CMSTATECODE,F.STATE_NAME CMSTATENAME "
                query = query & " FROM trx.trx_precdld_combine_cm_merge A,COMADM.DT_BENEF_ACCOUNT D,trx.trx_precdld_cm_merge B,COMADM.TM_CM_BRANCH_BANK C,comadm.dt_holder h,comadm.tm_cm_state_map g,comadm.tm_state f"
                query = query & " AND ("
                query = query & " or"
                query = query & " (d.status in('CLOSED')"
                query = query & " AND d.status_date in"
                query = query & " )"
                query = query & " )"
                query = query & ")"
                query = query & " ORDER BY a.Combine_CM_ID,a.dp_ld,d.dp_id,a.ld,a.precd_combine_cm_id,d.counter,a.PRECDLDNO,B.RefDP_ID,G.STATECODE,f.state_name"

                If EncryptionEnabled = "TRUE" Then
                    encryptdigit = Rnd()
                    query = query & " " & encryptdigit
                    Logger.WriteLog(LogCategory.Info, "Normal query before encrypt : " & query)
                    query = CommonCryptoEngine.EncryptSql(query, "<encryption-key>")
                    Logger.WriteLog(LogCategory.Info, "Encrypt query : " & query)
                End If
                checkedBox.Properties.DataSource = GetSecurityDatatableUsingQuery(query, EncryptionEnabled)
                checkedBox.Properties.DisplayMember = "LDSUBTYPENAME"
                checkedBox.Properties.ValueMember = "CODE"
                checkedBox.Properties.ShowPopupShadow = False
            End If
            checkedBox = Nothing
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the report tabs. For each checked subtype, the chosen query class returns SQL built
    ''' from the item value, the entire-date flag (1 or 0), both date texts, the modified checkbox
    ''' state and EncryptionEnabled. Each result table is named after the item's description, which
    ''' becomes its tab caption.
    ''' </summary>
    Private Sub LOAD_DATA()
        Try
            ' Only the first matching branch runs, and the option text is compared without regard
            ' to case.
            If cmbOption.Text = "CDSL" Then
                Dim quercls As New clscomparequery
                Dim ds As New DataSet
                Dim array1 As String = ""
                Dim k As Integer
                ClearTabPages()
                For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                    If item.CheckState = CheckState.Checked Then
                        array1 = quercls.getquery(CInt(item.Value), IIf(chkEEntireDate.Checked = True, 1, 0), ddpFromdate.Text, ddpTodate.Text, chkmodified.CheckState, EncryptionEnabled)
                        objDt = GetSecurityDatatableUsingQuery(array1, EncryptionEnabled)
                        objDt.TableName = item.Description
                        ' DataSet.Tables.Add throws DuplicateNameException when two checked items
                        ' share a description. The Catch then reports it after the old tabs are
                        ' already cleared, and no new tabs are built.
                        ds.Tables.Add(objDt)
                    End If
                Next
                ' Tabs follow the checklist's item order. With nothing checked, the DataSet is
                ' empty and the tab control stays empty.
                For k = 0 To ds.Tables.Count - 1
                    dlopen = k + 1
                    crateTabPage("xtraTabPage" & dlopen, "GridControl" & dlopen, "gridView" & dlopen, ds.Tables(k))
                    formatgridview()
                Next
            ElseIf cmbOption.Text = "CDSL" Then
                Dim CDSLcomparequer As New clsCDSLcomparequery
                Dim ds As New DataSet
                Dim dt As New DataTable
                Dim CDSLqueryget As String = ""
                Dim k As Integer

                tabMismatchdata.TabPages.Clear()
                For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                    If item.CheckState = CheckState.Checked Then
                        CDSLqueryget = CDSLcomparequer.getCDSLquery(CInt(item.Value), IIf(chkEEntireDate.Checked = True, 1, 0), ddpFromdate.Text, ddpTodate.Text, chkmodified.CheckState, EncryptionEnabled)
                        dt = GetSecurityDatatableUsingQuery(CDSLqueryget, EncryptionEnabled)
                        dt.TableName = item.Description
                        ds.Tables.Add(dt)
                    End If
                Next
                For k = 0 To ds.Tables.Count - 1
                    dlopen = k + 1
                    crateTabPage("xtraTabPage" & dlopen, "GridControl" & dlopen, "gridView" & dlopen, ds.Tables(k))
                    formatgridview()
                Next
            ElseIf cmbOption.Text = "NSDL" Then
                Dim NSDLcomparequer As New clsNSDLcomparequery
                Dim ds As New DataSet
                Dim dt As New DataTable
                Dim NSDLqueryget As String = ""
                Dim k As Integer
                ClearTabPages()
                For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                    If item.CheckState = CheckState.Checked Then
                        NSDLqueryget = NSDLcomparequer.getNSDLquery(CInt(item.Value), IIf(chkEEntireDate.Checked = True, 1, 0), ddpFromdate.Text, ddpTodate.Text, chkmodified.CheckState, EncryptionEnabled)
                        dt = GetSecurityDatatableUsingQuery(NSDLqueryget, EncryptionEnabled)
                        dt.TableName = item.Description
                        ds.Tables.Add(dt)
                    End If
                Next
                For k = 0 To ds.Tables.Count - 1
                    dlopen = k + 1
                    crateTabPage("xtraTabPage" & dlopen, "GridControl" & dlopen, "gridView" & dlopen, ds.Tables(k))
                    formatgridview()
                Next

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Pages are copied to a list first because Clear empties the collection. Each removed page is
    ''' then disposed, which also disposes the grid it contains.
    ''' </summary>
    Private Sub ClearTabPages()
        Dim oldPages As New System.Collections.Generic.List(Of DevExpress.XtraTab.XtraTabPage)
        For Each page As DevExpress.XtraTab.XtraTabPage In tabMismatchdata.TabPages
            oldPages.Add(page)
        Next
        tabMismatchdata.TabPages.Clear()
        For Each page As DevExpress.XtraTab.XtraTabPage In oldPages
            page.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Creates one tab with a docked grid bound to dtPage. It wires cell drawing, popup menu and
    ''' focused-column handlers, applies SetGridFormat, and links column pairs for colouring. The
    ''' page is added to tabMismatchdata before binding, so a later error leaves the tab in place.
    ''' </summary>
    Private Sub crateTabPage(ByVal strtabName As String, ByVal strGridName As String, ByVal strGridView As String, ByVal dtPage As DataTable)
        Try
            xtraTabPage24 = New DevExpress.XtraTab.XtraTabPage
            gridControl11 = New DevExpress.XtraGrid.GridControl
            gridView12 = New DevExpress.XtraGrid.Views.Grid.GridView()
            xtraTabPage24.Name = strtabName
            gridControl11.Name = strGridName
            gridControl11.Dock = System.Windows.Forms.DockStyle.Fill
            gridView12.Name = strGridView
            gridControl11.MainView = gridView12
            AddHandler gridView12.CustomDrawCell, AddressOf gridView12_CustomDrawCell
            AddHandler gridView12.PopupMenuShowing, AddressOf gridView12_PopupMenuShowing
            xtraTabPage24.Text = dtPage.TableName
            ' With auto width off, the fixed width of 100 set below takes effect instead of
            ' columns being squeezed to fit.
            gridView12.OptionsView.ColumnAutoWidth = False
            Dim scsc As String = gridView12.Name
            tabMismatchdata.TabPages.Add(xtraTabPage24)
            xtraTabPage24.Controls.Add(gridControl11)
            gridControl11.DataSource = dtPage


            ' The grid creates its columns from the bound table. The first two keep their default
            ' position, and the rest get width 100 and VisibleIndex p+1; for example, with four
            ' columns, columns 2 and 3 get indexes 3 and 4.
            For p As Integer = 0 To gridView12.Columns.Count - 1
                Select Case True
                    Case p <= 1
                        gridView12.Columns(p).Visible = True
                    Case Else
                        gridView12.Columns(p).Visible = True
                        gridView12.Columns(p).Width = 100
                        gridView12.Columns(p).VisibleIndex = p + 1
                End Select
            Next
            SetGridFormat(gridView12)
            ' Assumes NSDL and CDSL results contain a MODIFICATIONTYPE column, which becomes an
            ' editable checkbox column while the rest of the view is also set editable.
            If cmbOption.Text = "NSDL" Or cmbOption.Text = "CDSL" Then
                gridView12.Columns("MODIFICATIONTYPE").ColumnEdit = repositoryItemCheckEdit1
                gridView12.OptionsBehavior.Editable = True
                gridView12.Columns("MODIFICATIONTYPE").OptionsColumn.AllowEdit = True
            End If
            AddHandler gridView12.FocusedColumnChanged, AddressOf gridView12_FocusedColumnChanged
            n = n + 1
            If n = 1 Then
                m2 = True
            Else
                m2 = False
            End If

            ' Rebinds the grid to the table's DefaultView instead of the table itself.
            gridControl11.DataSource = dtPage.DefaultView
            ' The loop stops at Count-2 so that ss+1 is always a valid column, and it does nothing
            ' when fewer than two columns exist.
            For ss As Integer = 0 To gridView12.Columns.Count - 2
                ' For REDEMPTION, both names drop six characters; for example, DPSRC_AMOUNT and
                ' CMSRC_AMOUNT both give AMOUNT. Otherwise the left name drops three characters
                ' and the right drops four, so DP_QTY and NSD_QTY both give QTY. A name shorter
                ' than its cut throws ArgumentOutOfRangeException.
                If chkcmbLDsubtype.Text = "REDEMPTION" Then
                    If gridView12.Columns(ss).FieldName.Substring(6).ToString.Trim = gridView12.Columns(ss + 1).FieldName.Substring(6).ToString.Trim Then
                        SortAndSetColors(gridView12.Columns(ss).FieldName.Trim, gridView12.Columns(ss + 1).FieldName.Trim)
                    End If
                Else
                    If gridView12.Columns(ss).FieldName.Substring(3).ToString.Trim = gridView12.Columns(ss + 1).FieldName.Substring(4).ToString.Trim Then
                        SortAndSetColors(gridView12.Columns(ss).FieldName.Trim, gridView12.Columns(ss + 1).FieldName.Trim)
                    End If
                End If


            Next
        Catch ex As Exception
            ' Any failure in building the tab, including the column lookups above, is reported
            ' here, and pages already added stay on the tab control.
            HandleError(ex, Nothing)
        End Try

    End Sub
End Class
