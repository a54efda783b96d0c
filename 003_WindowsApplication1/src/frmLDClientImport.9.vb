' Lists clients of a chosen firm that are not yet recorded against a target firm, lets the user
' tick them by hand, all at once or from a text file of codes, and passes the ticked codes to a
' stored procedure. Load builds the toolbar and fills both firm lookups, and every toolbar click
' is routed by item name through OnBarItemClick. The client grid is filled by Refresh, not at
' load. Ticks live in the NSEL column of the DataTable bound to grLDClientList, which the export,
' count and select-all code all read. Option Compare Text makes every string comparison with = in
' this file case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Public Class frmLDClientImport
    Dim mclstoolbar As LDToolBar
    Dim isExiting As Boolean = False
    Private Sub frmLDClientImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim arrList, arrTooltipList As New ArrayList
        Dim strTrDockSide As String = ""
        Dim strCMDockaAccSide As String = ""
        Dim strCMDockside As String = ""
        ' Places the form at the top-left corner of its container and pushes the main menu's logo
        ' and motto controls behind other controls.
        Top = 0
        Left = 0
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        frmMenu.lblapexMoto.SendToBack()
        frmMenu.PnlApexMoto.SendToBack()
        Me.KeyPreview = True
        Try
            mclstoolbar = New LDToolBar
            arrList = New ArrayList
            arrList.Add("&Refresh$0")
            arrList.Add("&Save$1")
            arrList.Add("Exce&l$2")
            arrList.Add("E&xit$3")
            arrList.Add("I&mport$4")
            mclstoolbar = New LDToolBar
            mclstoolbar.LD_ToolBar(Me, BarManagerRptAll, Bar1, arrList)
            ' Only items with a non-blank name are enabled and given their name as a tooltip hint.
            ' Unnamed items keep their state.
            For Each item In BarManagerRptAll.Items
                If Not item.name.Trim = "" Then
                    item.enabled = True
                    item.hint = item.name
                End If
            Next
            FillFirmNumber()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillFirmNumber()
        Dim fr_dt As DataTable = Nothing

        Try
            ' Firms come from across the cmldlink database link, sorted by name, so ItemIndex 0
            ' below is the alphabetically first firm.
            Dim sql As String = " Select tblfirmcreation.CUSERFIRMCODE as ""FirmNumber"", tblfirmcreation.CFIRMNAME as ""FirmName"" from tblfirmcreation@cmldlink  order by tblfirmcreation.CFIRMNAME "
            fr_dt = GetDataTable(sql)
            ' One DataTable feeds both lookups. The value is the firm code and the shown text is
            ' the name, with the code column hidden.
            leFirmNumber.Properties.DataSource = fr_dt
            leFirmNumber.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirmNumber", 20, "Code"))
            leFirmNumber.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirmName", 20, "Desc"))
            leFirmNumber.Properties.DisplayMember = "FirmName"
            leFirmNumber.Properties.ValueMember = "FirmNumber"
            leFirmNumber.Properties.Columns("FirmNumber").Visible = False
            ' The multi-firm lookup is given no selection here. chkMultiFirm_CheckedChanged sets
            ' or clears it.
            leFirmNumber.ItemIndex = 0

            leMultiFirmName.Properties.DataSource = fr_dt
            leMultiFirmName.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirmNumber", 20, "Code"))
            leMultiFirmName.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirmName", 20, "Desc"))
            leMultiFirmName.Properties.DisplayMember = "FirmName"
            leMultiFirmName.Properties.ValueMember = "FirmNumber"
            leMultiFirmName.Properties.Columns("FirmNumber").Visible = False

            ' At load the grid has no data source yet, so this leaves the label unchanged.
            SetSelectedCount()

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If Not fr_dt Is Nothing Then
                fr_dt.Dispose()
            End If
            fr_dt = Nothing
        End Try
    End Sub
    Private Sub FrmRefresh()
        OnRefresh()
    End Sub
    ''' <summary>
    ''' Sends the ticked client codes to zensatro.sp_LDClientImport under the chosen firm, or under the
    ''' other firm when chkMultiFirm is ticked. On success it shows the status rows and reloads the
    ''' client list.
    ''' </summary>
    Private Sub FrmExport()
        ' Ticked codes are joined with "~", for example "C01~C07". An empty string means nothing
        ' is ticked.
        Dim intRecordIDs As String = GenerateClientList()
        If intRecordIDs = "" Then
            ZensatroShowMessage("Please select atleast one client.", , MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Exit Sub
        End If
        Dim arrList As ArrayList
        Dim tableName As String = "tbltempbulkimport"
        Dim errorList As New ArrayList
        Try

            ' This select goes into errorList and is handed to LD_ExecProcedureTemp, and the
            ' status rows come back in dsErrorList.
            Dim strSql As String = "select cclientcode as ""Client Code"",cfirmnumber as ""Firm Number"" ,cvalue1 as  ""Status"",cvalue2 as ""Error Desc"" from " & tableName & "¥FailTrades"

            arrList = New ArrayList()

            With arrList
                .Add("oresult¥O¥C¥")
                .Add("icclientlist¥I¥C¥" & intRecordIDs)
                .Add("icMainFirm¥I¥C¥" & leFirmNumber.EditValue)
                ' IIf turns the checkbox into "Y" or "N". The multi-firm value is sent either way,
                ' so this flag is what tells the two modes apart.
                .Add("icimportinmf¥I¥C¥" & IIf(chkMultiFirm.Checked, "Y", "N"))
                .Add("icmultifirm¥I¥C¥" & leMultiFirmName.EditValue)
            End With

            errorList.Add(strSql)
            Dim dirOutput As String

            ' The same parameter list is written to a file before the procedure runs.
            WriteParamInFile("zensatro.sp_LDClientImport", arrList)

            Dim dsErrorList As DataSet = LD_ExecProcedureTemp("zensatro.sp_LDClientImport", arrList, 1, errorList, dirOutput)
            ' Success is detected only by dirOutput starting with "99". Any other text is shown to
            ' the user as it is.
            If UCase(Mid(dirOutput, 1, 2)) = "99" Then
                ZensatroShowMessage("Data Imported Successfully", Nothing, MessageBoxButtons.OK, _
               MessageBoxIcon.Information, Me)
                grErrorList.DataSource = Nothing
                ' Shows the status rows from table 0, switches to the second tab and reloads the
                ' list. The reload query leaves out codes already in tblldcldetails for the target
                ' firm.
                grErrorList.DataSource = dsErrorList.Tables(0)
                tabLDCLientDetails.SelectedTabPageIndex = 1
                OnRefresh()
            Else
                ZensatroShowMessage(dirOutput, , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If


        Catch ex As Exception

            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FrmExcel()
        Dim dt As DataTable = Nothing
        Try

            ' Exports whatever tab is showing. Tab 1 exports a copy of the status table, disposed
            ' in Finally so the bound table stays intact. Otherwise the grid view itself is
            ' passed.
            If tabLDCLientDetails.SelectedTabPageIndex = 1 Then
                If grErrorList.DataSource Is Nothing Then
                    Exit Sub
                End If
                dt = TryCast(grErrorList.DataSource, DataTable).Copy()
                If Not dt Is Nothing Then
                    FrmSpreadSheet.ShowDocument(dt, Me, True, Nothing, Nothing, False, True, False)
                End If
            Else
                If grLDClientList.DataSource Is Nothing Then
                    Exit Sub
                End If
                FrmSpreadSheet.ShowDocument(grvwClientList, Me, True, Nothing, Nothing, False, False, False)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If Not (dt Is Nothing) Then
                dt.Dispose()
            End If
            dt = Nothing
        End Try
    End Sub
    Private Sub FrmExit()

    End Sub
    Private Sub FrmImport()

    End Sub
    Private Sub OnBarItemClick(ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If e.Item.Name = "Refresh" Then
            FrmRefresh()
        ElseIf e.Item.Name = "Save" Then
            FrmExport()
        ElseIf e.Item.Name = "Excel" Then
            FrmExcel()
        ElseIf e.Item.Name = "Exit" Then
            ' Re-enables the menu entry so the form can be opened again from the menu, then
            ' closes.
            isExiting = True
            frmMenu.mnuLdClientImport.Enabled = True
            Me.Close()
        ElseIf e.Item.Name = "Import" Then
            ImportClientCode()
        End If
    End Sub
    Private Function GenerateClientList() As String
        Dim strInstitute As String = ""
        Try

            ' Commits a cell still being edited, so a tick just clicked is counted.
            grvwClientList.CloseEditor()
            For i As Integer = 0 To grvwClientList.RowCount - 1
                ' Walks view row handles 0 to RowCount-1, so it reads rows as the view shows them.
                ' The = comparison is numeric, so both integer 1 and decimal 1 count.
                If grvwClientList.GetRowCellValue(i, "NSEL") = 1 Then
                    strInstitute = strInstitute & grvwClientList.GetRowCellValue(i, "Client Code").ToString().Trim() & "~"
                End If
            Next
            If strInstitute.Length > 0 Then
                ' Drops the trailing "~". If an error occurs, the codes built so far are still
                ' returned.
                strInstitute = strInstitute.Substring(0, strInstitute.Length - 1)
            End If
            Return strInstitute
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return strInstitute
        End Try
    End Function
    Private Sub ImportClientCode()
        Try
            Dim dt As New DataTable
            Dim sCa As String
            Dim chk As Boolean = False
            Dim ibRowHandle As Int32 = 0
            Dim namenotfound As String = ""

            Dim sFName As String
            Dim sFileDir, sFilePath As String

            ' Uses the main menu's shared file dialog. Cancelling shows the message at the Else
            ' branch.
            If frmMenu.Cmdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                If frmMenu.Cmdlg.FileName = "" Then
                    Exit Sub
                End If
                sFName = frmMenu.Cmdlg.FileName
                ' Rebuilds the full path from the chosen file's directory and its file name.
                sFileDir = System.IO.Path.GetDirectoryName(sFName)
                sFName = frmMenu.Cmdlg.SafeFileName
                sFilePath = sFileDir & "\" & sFName
                If System.IO.File.Exists(sFilePath) Then
                    Dim strrr As StreamReader = File.OpenText(sFilePath)
                    Dim inde As String
                    Do
                        inde = strrr.ReadLine()
                        If inde Is Nothing Then
                            Exit Do
                        End If
                        sCa = inde.Trim()

                        ' Each line is trimmed and matched against the "Client Code" column as a
                        ' whole value. A match is ticked, so import only adds to the current
                        ' selection and never clears ticks.
                        ibRowHandle = grvwClientList.LocateByValue("Client Code", sCa)
                        If ibRowHandle >= 0 Then
                            grvwClientList.SetRowCellValue(ibRowHandle, "NSEL", 1)
                        Else
                            ' Unmatched codes are collected with ", " for one message. A blank
                            ' line usually matches no code, so it also adds an empty entry and
                            ' triggers the message.
                            namenotfound = namenotfound & sCa & ", "
                        End If

                    Loop While (Not (inde Is Nothing))
                    strrr.Close()
                    If Trim(namenotfound) <> "" Then
                        ZensatroShowMessage("Client code not found : " & namenotfound, , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    End If
                Else
                    ' A missing file is raised as an exception and reported through
                    ' CatchOperations.
                    Throw New FileNotFoundException("Could not find the file at " & sFilePath, sFilePath)
                End If
            Else
                ZensatroShowMessage("File does not exists ", , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Dim dt As DataTable = TryCast(grLDClientList.DataSource, DataTable)
        If dt Is Nothing Then
            Exit Sub
        End If
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim val As Object
        ' The values are Decimal 1 and 0, matching the Decimal test in SelectedClientCount.
        val = IIf(Me.chkSelectAll.Checked, 1D, 0D)
        Dim dcnewclientselect As DataColumn
        ' Swaps NSEL for a new column of the same name and type whose default is val. Adding a
        ' column with a DefaultValue fills every existing row with it, so all rows change in one
        ' step. The column moves to the end of the table.
        dcnewclientselect = New DataColumn(dt.Columns("NSEL").ColumnName, dt.Columns("NSEL").DataType)
        dcnewclientselect.DefaultValue = val
        dt.Columns.Remove(dt.Columns("NSEL").ColumnName)
        dt.Columns.Add(dcnewclientselect)
        grLDClientList.DataSource = dt
        grLDClientList.RefreshDataSource()
        SetSelectedCount()

    End Sub
    Private Sub SetSelectedCount()
        Try
            If Not IsNothing(grLDClientList.DataSource) Then
                Dim total As Int32 = TryCast(grLDClientList.DataSource, DataTable).Rows.Count
                Dim selectedRows As Int32 = SelectedClientCount()
                ' Unselected is the table's row count minus the ticked rows. With 10 rows and 7
                ' ticked, the label reads "Selected : 7 , UnSelected : 3 ".
                Dim unselectedRows As Int32 = total - selectedRows
                lblSelectedCount.Text = String.Format("Selected : {0} , UnSelected : {1} ", selectedRows, unselectedRows)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Function SelectedClientCount() As Int32
        Dim cnt As Int32 = 0
        If Not grLDClientList.DataSource Is Nothing And grvwClientList.RowCount > 0 Then
            ' Counts only rows whose NSEL holds the Decimal value 1, because Equals also checks
            ' the type. Both sides of And are evaluated.
            cnt = (From row As DataRow In TryCast(grLDClientList.DataSource, DataTable).Rows Where row("NSEL").Equals(1D) Select row).Count()
        End If
        Return cnt
    End Function
    Private Sub BarManagerRptAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        OnBarItemClick(e)
    End Sub
    Private Sub chkMultiFirm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMultiFirm.CheckedChanged
        ' Turning multi-firm on selects the first firm, and turning it off clears the selection
        ' with index -1.
        If chkMultiFirm.Checked Then
            leMultiFirmName.Enabled = True
            leMultiFirmName.ItemIndex = 0
        Else
            leMultiFirmName.Enabled = False
            leMultiFirmName.ItemIndex = -1
        End If
    End Sub
    Private Sub Repochkld_CheckedChanged(sender As Object, e As EventArgs) Handles Repochkld.CheckedChanged
        ' Pushes the checkbox value into the row before the counts below read it.
        grvwClientList.PostEditor()
        grvwClientList.UpdateCurrentRow()

        ' The select-all handler is detached while its box is set here, so changing it does not
        ' rewrite the whole NSEL column. Unticking any row clears select-all. Ticking the last
        ' unticked row sets it once every data row is ticked.
        RemoveHandler Me.chkSelectAll.CheckedChanged, AddressOf chkSelectAll_CheckedChanged
        If TryCast(sender, DevExpress.XtraEditors.CheckEdit).Checked = False Then
            Me.chkSelectAll.Checked = False
        ElseIf TryCast(sender, DevExpress.XtraEditors.CheckEdit).Checked = True Then
            If SelectedClientCount() = grvwClientList.DataRowCount Then
                Me.chkSelectAll.Checked = True
            End If
        End If
        AddHandler Me.chkSelectAll.CheckedChanged, AddressOf chkSelectAll_CheckedChanged

        SetSelectedCount()

    End Sub
    Private Sub OnRefresh()
        Try
        Catch ex As Exception
        End Try
        Dim sql As String = ""
        ' Both queries list the main firm's clients that have matching UCC-detail and bank rows.
        ' They differ only in the firm used to leave out codes already in tblldcldetails. Single
        ' quotes in firm values are doubled.
        If Not chkMultiFirm.Checked Then
            sql = "select 1 as NSEL, trim(a.OOWNCODE) ""Client Code"", a.FIBSACCT ""Client Name"" from ldfibs@cmldlink a,ldbo.tblclientuccdetail@cmldlink tblclientuccdetail,accountbank@cmldlink accountbank" & _
                  " where a.oowncode not in(select cowncode from tblldcldetails where cfirmnumber='" & Replace(Convert.ToString(leFirmNumber.EditValue), "'", "''") & "' )" & _
                  "       and a.FirmNumber = '" & Replace(Convert.ToString(leFirmNumber.EditValue), "'", "''") & "'" & _
                  "       and a.firmnumber = tblclientuccdetail.cfirmnumber" & _
                  "       and a.oowncode=tblclientuccdetail.cclientcode" & _
                  "       and a.oowncode=accountbank.oowncode" & _
                  "       and a.firmnumber=accountbank.firmnumber"
        Else
            sql = "select 1 as NSEL, trim(a.OOWNCODE) ""Client Code"", a.FIBSACCT ""Client Name"" from ldfibs@cmldlink a,ldbo.tblclientuccdetail@cmldlink tblclientuccdetail,accountbank@cmldlink accountbank" & _
                  " where a.oowncode not in(select cowncode from tblldcldetails where cfirmnumber='" & Replace(Convert.ToString(leMultiFirmName.EditValue), "'", "''") & "' )" & _
                  "       and a.FirmNumber = '" & Replace(Convert.ToString(leFirmNumber.EditValue), "'", "''") & "'" & _
                  "       and a.firmnumber = tblclientuccdetail.cfirmnumber" & _
                  "       and a.oowncode=tblclientuccdetail.cclientcode" & _
                  "       and a.oowncode=accountbank.oowncode" & _
                  "       and a.firmnumber=accountbank.firmnumber"
        End If

        ' A null table leaves the grid as it was. An empty result clears the grid after the
        ' message.
        Dim dt As DataTable = GetDataTable(sql)
        If Not IsNothing(dt) Then
            If dt.Rows.Count > 0 Then
                grLDClientList.DataSource = dt
                ' Every refresh starts with all clients ticked. If the box is already checked,
                ' setting it would raise no event, so the handler is called directly.
                If chkSelectAll.Checked Then
                    chkSelectAll_CheckedChanged(chkSelectAll, EventArgs.Empty)
                Else
                    chkSelectAll.Checked = True
                End If
            Else
                ZensatroShowMessage("No data found for selection criteria.", , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                grLDClientList.DataSource = Nothing
            End If
        End If
    End Sub
End Class
