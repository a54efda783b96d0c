' Shows re-KYC requests in a DevExpress grid inside the mdiBizBuddy MDI window, filtered by firm,
' date range, request type, request status and client code. On load the toolbar is built, both
' dates are set to today with "entire date" checked, and the report runs once with option 2. The
' toolbar's View button reruns it with option 1, which first requires a firm. Double-clicking a
' row copies its key values into the Shared fields and opens a frmPcrChangesDetailsNew child whose
' caption ends in "  - Edit Mode"; CloseChildForm later finds and closes those children by that
' suffix. Grid header menus save the layout and hand off to clsShortCutMenu, whose NewcolumnName
' event adds an unbound column here and stores it through a stored procedure. Option Compare Text
' makes every string "=" and "<>" below case-insensitive, so "count" matches "Count".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports TORVEDOR
Imports TORVEDOR.mdlGeneralRoutines
Imports CCMService
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports CCMService.Common
Imports System.ComponentModel

Public Class frmREKYCMISReport
    ''' <summary>
    ''' Public Shared, so every instance of this form uses one copy, and each double-click
    ''' overwrites it; assigning Nothing to an Integer gives 0.
    ''' </summary>
    Public Shared mnekycdoucmentno As Integer = Nothing
    Public Shared mcclientcode As String = ""
    Public Shared mcclientname As String = ""
    Public Shared mcfirmnumber As String = ""
    Dim ptrClosed As Boolean
    ''' <summary>
    ''' Set in Load from "qrtdt" plus the current date-time text and passed to ChooseFileToExport
    ''' for exports over 60000 rows.
    ''' </summary>
    Dim pcXmlFileName As String = String.Empty
    Dim moResourceManager As New System.ComponentModel.ComponentResourceManager(GetType(frmPcrChangesDetailsNew))
    ''' <summary>
    ''' Griddblclick replaces this with a fresh instance on each double-click, so each edit opens as
    ''' its own MDI child.
    ''' </summary>
    Dim RenewMeterFrm As New frmPcrChangesDetailsNew
    ''' <summary>
    ''' One editor instance is shared by every report run: each run reconfigures its first button
    ''' and attaches it to the "Request No." column.
    ''' </summary>
    Friend WithEvents loRepositoryItemButtonEdit As New RepositoryItemButtonEdit
    Public Event buttonClick As ButtonPressedEventHandler
    ''' <summary>
    ''' WithEvents lets MnsNewColumn handle this menu's NewcolumnName event.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    Dim moReports As New TORVEDOR.clsClientReports

    ''' <summary>
    ''' Fills the firm lookup when its window handle is created. The DataSource Is Nothing guard
    ''' makes this run once, so a re-created handle does not add the two lookup columns a second
    ''' time.
    ''' </summary>
    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Try
            leFirm.Visible = True
            Dim lcSql As String = ""
            Dim lcErrorMessage As String = ""
            With leFirm
                If .Properties.DataSource Is Nothing Then
                    lcSql += ""
                    lcSql += ""
                    ' When gndb is "N", an " and RNID = " clause with a random Rnd value in [0,1)
                    ' is appended, and the text is logged, passed through
                    ' CommonCryptoEngine.EncryptSql and logged again before execution; every query
                    ' in this form follows this pattern.
                    If gndb = "N" Then
                        gnrandom = CStr(Rnd())
                        lcSql = lcSql + " and RNID = " + gnrandom
                        Logger.WriteLog(LogCategory.Debug, "" + lcSql)
                        lcSql = CommonCryptoEngine.EncryptSql(lcSql, "ENCRYPTION_KEY_PLACEHOLDER")
                        Logger.WriteLog(LogCategory.Debug, "" + lcSql)
                    End If
                    ' The DefaultView of the returned table is bound. Of the two lookup columns
                    ' added next, the one selected by Columns("") is hidden.
                    .Properties.DataSource = GetDataTable(lcSql, gcUser, gcPassword, gcServer(0), lcErrorMessage, gndb).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New LookUpColumnInfo("", 20, "Firm"))
                    .Properties.Columns.Add(New LookUpColumnInfo("", 10, ""))
                    .Properties.DisplayMember = ""
                    .Properties.ValueMember = ""
                    .Properties.Columns("").Visible = False
                End If
            End With
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The glyph button in the "Request No." cell only shows a message box, and its result is not
    ''' used.
    ''' </summary>
    Private Sub loRepositoryItemButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles loRepositoryItemButtonEdit.ButtonClick
        Dim loResult As DialogResult = XtraMessageBox.Show("")
    End Sub

    ''' <summary>
    ''' Builds the toolbar from five menu IDs; subToolBarButtonClick later routes clicks by image
    ''' index 0 to 4.
    ''' </summary>
    Private Sub frmREKYCMISReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim tmpoToolBar As New LDToolBar
            Dim tmptstrMnuIDs As New ArrayList()
            tmptstrMnuIDs.Add("")
            tmptstrMnuIDs.Add("")
            tmptstrMnuIDs.Add("")
            tmptstrMnuIDs.Add("")
            tmptstrMnuIDs.Add("")
            tmpoToolBar.LD_ToolBar(Me, BarManagerRptAll, Bar1, tmptstrMnuIDs)

            ' Both pickers start at today, but the filter is off because "entire date" is checked
            ' and the pickers are disabled by chkEditEntireDt_CheckedChanged.
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
            chkEditEntireDt.Checked = True
            pcXmlFileName = "qrtdt" + System.DateTime.Now.ToString
            Me.Top = 0
            Me.Left = 0
            ' Option 2 skips the firm check, so the grid can fill before any firm is chosen.
            btnViewReportDetails_Click(2)
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' pcOption is an Object, so "pcOption = 1" compares with late binding. Option 1 requires a
    ''' firm; any other value skips that check and goes straight to the query.
    ''' </summary>
    Private Sub btnViewReportDetails_Click(ByVal pcOption As Object)
        Try
            Dim lcMessage As String = String.Empty
            If pcOption = 1 Then
                If leFirm.EditValue = "" Then
                    Dim loResult As DialogResult = XtraMessageBox.Show("Please choose value in firm field.", "" + Text)
                    Return
                End If
            End If

            Dim dt As New DataTable
            ' The date flag is 1 only when "entire date" is unchecked; for example, with the box
            ' checked, 0 is passed and the dates are ignored by whatever getrekycreports builds.
            ' The returned query text is run by getQueryDataTable.
            lcMessage = moReports.getrekycreports(mccommonconfig, CInt(pcOption), CStr(leFirm.EditValue), CInt(IIf(Not chkEditEntireDt.Checked, 1, 0)), DtpFromDate.Text, DtpToDate.Text, CStr(leRequestType.EditValue), leRequestStatus.Text, ctxtClientCode.Text, gndb).ToString()
            dt = getQueryDataTable(lcMessage, gndb)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    GrConMain.DataSource = dt
                    Dim lnloopcha As Integer
                    ' Only the first 19 columns (indexes 0 to 18) are shown, each 100 wide, with
                    ' VisibleIndex one past its index. With 25 result columns, 0–18 are visible
                    ' and 19–24 are hidden. Column 0 is then narrowed to 80.
                    For lnloopcha = 0 To GrVwMain.Columns.Count - 1
                        If lnloopcha <= 18 Then
                            GrVwMain.Columns(lnloopcha).Visible = True
                            GrVwMain.Columns(lnloopcha).Width = 100
                            GrVwMain.Columns(lnloopcha).VisibleIndex = lnloopcha + 1
                        Else
                            GrVwMain.Columns(lnloopcha).Visible = False
                        End If
                    Next
                    GrVwMain.Columns(0).Width = 80
                    Dim tcCriteria As String = "Request No."
                    Dim loColumnEdit As Object
                    loColumnEdit = getColumnByFieldName(GrVwMain, tcCriteria)

                    loRepositoryItemButtonEdit.ButtonsStyle = BorderStyles.Simple
                    loRepositoryItemButtonEdit.TextEditStyle = TextEditStyles.DisableTextEditor

                    loRepositoryItemButtonEdit.Buttons.Item(0).Kind = ButtonPredefines.Glyph
                    loRepositoryItemButtonEdit.Buttons.Item(0).Width = 50
                    loRepositoryItemButtonEdit.Buttons.Item(0).Visible = True
                    ' This depends on the query result containing a column named "Request No.";
                    ' the button editor with the "Global Edit" glyph is attached there.
                    GrVwMain.Columns("Request No.").ColumnEdit = loRepositoryItemButtonEdit
                    loRepositoryItemButtonEdit.BorderStyle = BorderStyles.Flat
                    loRepositoryItemButtonEdit.Buttons.Item(0).Image = ImageCollectionNew.Images(5)
                    loRepositoryItemButtonEdit.Buttons.Item(0).ToolTip = "Global Edit"
                    Call subCreateColumnSummary(GrVwMain)
                    GrVwMain.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                    ' Footer count rule: with one row, the "Total" count is set only if the second
                    ' column's value is not blank. With more rows, it is always set.
                    If GrVwMain.Columns.Count > 0 Then
                        If GrVwMain.RowCount = 1 Then
                            Dim rowvalue As String = GrVwMain.GetRowCellValue(0, GrVwMain.Columns(1)).ToString.Trim
                            If rowvalue <> "" Then
                                GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total : {0}")
                            End If
                        ElseIf GrVwMain.RowCount > 1 Then
                            GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total : {0}")
                        End If
                    End If
                    Me.BringToFront()
                    setCurrentField()

                Else '  If dt.Rows.Count > 0 Then
                    ' On an empty result the grid keeps whatever was bound before, because
                    ' DataSource is not changed on this path.
                    DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", "" + Text)
                    Return
                End If
            Else  '  If dt Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", "" + Text)
                Return
            End If
            dt.Dispose()
        Catch ex As Exception
            errormessage(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Parameterless overload that builds the query inline with Oracle functions (DECODE, NVL,
    ''' months_between, SYSDATE) over three joined tables. It selects only requests whose
    ''' deletedFlag is 1 and requires a firm first.
    ''' </summary>
    Private Sub btnViewReportDetails_Click()
        Try
            Dim dt As DataTable
            Dim lcMessage As String = String.Empty
            If leFirm.EditValue = "" Then
                Dim loResult As DialogResult = XtraMessageBox.Show("Please choose value in firm field.", "" + Text)
                Return
            End If

            lcMessage += "Select "
            lcMessage += "tbl_rekycRequest.rekycRequestCodeInt ""Request No."" "
            lcMessage += ", create_user_name 'Created By' "
            lcMessage += "  , tbl_rekycRequest.emailid ""Email Account"", "
            lcMessage += "formatdate(tbl_rekycRequest.createDate)""Created Date"" "
            lcMessage += ", tbl_rekycRequest.ClientCode ""Client Code"" "
            lcMessage += ", tbl_rekycRequest.ClientName ""Client Name"" "
            lcMessage += ", tbl_rekycRequest.share_perc ""Share Of Business (%)"" "
            lcMessage += ", DECODE(tbl_rekycRequest.requesttypeid,'CPET', tbl_rekycRequest.peaktimetval, '') ""Change Peak"" "
            lcMessage += ", tbl_rekycRequest.requestDate ""Request Date"" "
            ' Whole months between today and the request date, truncated and floored at -1. A
            ' request 2.5 months old gives 2; a request date 3 months ahead gives -3, which
            ' greatest lifts to -1.
            lcMessage += ", greatest(-1,TRUNC(months_between(TO_DATE(SYSDATE,'YYYY/MM/DD'),TO_DATE(tbl_rekycRequest.requestDate,'YYYY/MM/DD')),0))  ""No. of Months"" "
            lcMessage += ", tbl_rekycrequest_status.request_status ""Request Status"" "
            lcMessage += ", create_user_name ""Deleted By"" "
            lcMessage += ", tbl_rekycRequest.updateDate ""Deleted Date"" "

            lcMessage += "  from tbl_rekycRequest  , tbl_rekyc_docdetails, tbl_rekycrequest_status   "
            lcMessage += " where tbl_rekycRequest.rekycRequestId = tbl_rekyc_docdetails.rekycRequestId"
            lcMessage += " AND tbl_rekycrequest_status.request_status_id = tbl_rekycRequest.request_status_id"
            lcMessage += " AND tbl_rekycrequest_status.companyid = tbl_rekycRequest.companyid"
            lcMessage += " AND tbl_rekycRequest.deletedFlag = 1"
            lcMessage += ""
            lcMessage += ""
            lcMessage += ""
            lcMessage += ""
            lcMessage += ""
            lcMessage += ""

            ' The firm value is trimmed and its single quotes are doubled before it is appended.
            If leFirm.Text <> "" Then
                lcMessage = lcMessage + "" + leFirm.EditValue.ToString.Trim.Replace("'", "''") + ""
            End If

            ' Compares the formatted update date, falling back to the create date when the update
            ' date is null, against the picker text. Both are string comparisons.
            If Not chkEditEntireDt.Checked Then
                lcMessage += " and formatdate(nvl(tbl_rekycRequest.updatedate,tbl_rekycRequest.createDate)) >= '" + DtpFromDate.Text.Replace("'", "''") + "'"
                lcMessage += " and formatdate(nvl(tbl_rekycRequest.updatedate,tbl_rekycRequest.createDate))  <= '" + DtpToDate.Text.Replace("'", "''") + "'"
            End If

            If leRequestType.Text <> "" Then
                Dim is1 As String = "'" + leRequestType.EditValue.ToString.Trim
                Dim is2 As String = "      and tbl_rekycRequest.requesttypeid in (" + is1.Replace("'", "''") + ")"
                is2 = is2.Replace("tbl_rekycRequest.requesttypeid", "decode(tbl_rekycRequest.requesttypeid,'CMT','C',tbl_rekycRequest.requesttypeid)").ToString()
                is2 = is2.Replace("tbl_rekycRequest.requesttypeid", "'D','L','X'")
                lcMessage += is2
            End If

            If leRequestStatus.Text <> "" Then
                Dim is3 As String = "      and tbl_rekycrequest_status.request_status in ('" + leRequestStatus.Text.ToString.Trim.Replace("'", "''") + "')"
                lcMessage += is3
            End If
            ' Exact client-code match, with quotes doubled so a code containing ' cannot end the
            ' literal.
            If ctxtClientCode.Text <> "" Then
                lcMessage += "      and tbl_rekycRequest.ClientCode = '" + ctxtClientCode.Text.Trim.Replace("'", "''") + "'"
            End If
            lcMessage += "      order by   tbl_rekycRequest.requestDate desc,   tbl_rekycRequest.rekycRequestCodeInt "

            dt = New DataTable
            Dim lcErrorMessage As String = String.Empty
            dt = New DataTable
            If gndb = "N" Then
                gnrandom = CStr(Rnd())
                lcMessage = lcMessage + " and RNID = " + gnrandom
                Logger.WriteLog(LogCategory.Debug, "" + lcMessage)
                lcMessage = CommonCryptoEngine.EncryptSql(lcMessage, "ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Debug, "" + lcMessage)
            End If
            ' The result is bound straight to the grid, and the named columns below are then
            ' looked up by caption.
            dt = fnGetDataTable(lcMessage, gcUser, gcPassword, gcServer(0), lcErrorMessage, gndb)
            GrConMain.DataSource = dt

            ' Client Code and Client Name are hidden but stay in the data, so Griddblclick can
            ' still read them through GetRowCellValue.
            GrVwMain.Columns("Client Code").Visible = False
            GrVwMain.Columns("Client Code").Width = 120
            GrVwMain.Columns("Client Name").Visible = False
            GrVwMain.Columns("Client Name").Width = 120
            GrVwMain.Columns("status").Visible = False
            GrVwMain.Columns("status").Width = 120

            ' A blank caption leaves the header empty above the button column.
            GrVwMain.Columns("Request No.").Caption = " "
            GrVwMain.Columns("Request No.").Width = 100
            GrVwMain.Columns("Request No.").Visible = True

            loRepositoryItemButtonEdit.ButtonsStyle = BorderStyles.Simple
            loRepositoryItemButtonEdit.TextEditStyle = TextEditStyles.DisableTextEditor

            loRepositoryItemButtonEdit.Buttons.Item(0).Kind = ButtonPredefines.Glyph
            loRepositoryItemButtonEdit.Buttons.Item(0).Width = 100
            loRepositoryItemButtonEdit.Buttons.Item(0).Visible = True
            GrVwMain.Columns("Request No.").ColumnEdit = loRepositoryItemButtonEdit
            loRepositoryItemButtonEdit.BorderStyle = BorderStyles.Flat
            loRepositoryItemButtonEdit.Buttons.Item(0).Image = ImageCollectionNew.Images(5)
            loRepositoryItemButtonEdit.Buttons.Item(0).ToolTip = "Global Edit"
            Call subCreateColumnSummary(GrVwMain)
            GrVwMain.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
            If GrVwMain.Columns.Count > 0 Then
                If GrVwMain.RowCount = 1 Then
                    Dim rowvalue As String = GrVwMain.GetRowCellValue(0, GrVwMain.Columns(1)).ToString.Trim
                    If rowvalue <> "" Then
                        GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total : {0}")
                    End If
                ElseIf GrVwMain.RowCount > 1 Then
                    GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total : {0}")
                End If
            End If
            Me.BringToFront()

            setCurrentField()
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try

    End Sub
#Region "System Defined"
    ''' <summary>
    ''' Unchecking re-enables the pickers and resets both to today, so a range picked before
    ''' checking the box is lost.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        If chkEditEntireDt.Checked = True Then
            DtpFromDate.Enabled = False
            DtpToDate.Enabled = False
        Else
            DtpFromDate.Enabled = True
            DtpToDate.Enabled = True
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
        End If
    End Sub

#End Region

#Region "Show Expression Editor Window"
    ''' <summary>
    ''' Opens the expression editor modally for GrVwMain, offset 50,100 from this form; the dialog
    ''' result is not used, and the form is disposed afterwards.
    ''' </summary>
    Private Sub ShowFilterExpression()

        Dim grdfrm = New FrmExpression()
        grdfrm.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        grdfrm.ExpressionGridView = Me.GrVwMain
        Dim dr = grdfrm.ShowDialog(Me)
        grdfrm.Dispose()

    End Sub
#End Region

#Region "Show Grid Option"
    Private Sub ShowGridOption()
        Dim frmGridOpt As FrmGridOptions = New FrmGridOptions()
        frmGridOpt.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        frmGridOpt.grvOption = Me.GrVwMain
        frmGridOpt.ShowDialog(Me)
        frmGridOpt.Dispose()
    End Sub
#End Region

#Region "Export To Excel"
    ''' <summary>
    ''' Above 60000 rows the grid is written as .xls to a path from the save dialog. Otherwise the
    ''' grid is copied into a DataTable and passed to exportAllExcel.
    ''' </summary>
    Private Sub ExportToExcel()

        If GrVwMain.RowCount > 60000 Then
            Dim pathname As String = ChooseFileToExport(pcXmlFileName)
            exportToExcelXls(GrVwMain, pathname, "$^")
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "", "" + Text, MessageBoxButtons.OK)
            Return
        End If

        Dim dt As DataTable = gridToDataTable(GrVwMain)
        exportAllExcel(dt, Me, True, Nothing, Nothing, False, True, False)

    End Sub
#End Region

#Region "Close Child Form"
    Private Sub CloseChildForm()
        Try
            ' Only a Yes answer closes anything. The REKYC report menu item is re-enabled first,
            ' so it can be opened again once this form is gone.
            If DialogResult.Yes = XtraMessageBox.Show("コントロールを閉じるには「はい」をクリックしてください", "" + Text, MessageBoxButtons.YesNo) Then
                Dim cf As Form
                ptrClosed = True
                mdiBizBuddy.mnuREKYCReport.Enabled = True
                Me.Close()
                ' Closes every MDI child whose caption contains the "  - Edit Mode" suffix that
                ' Griddblclick gives the detail forms.
                For Each cf In mdiBizBuddy.MdiChildren
                    If cf.Text.Contains("  - Edit Mode") = True Then
                        cf.Close()
                    End If
                Next
            End If
        Catch ex As Exception
            errormessage(ex, Me)
        End Try
    End Sub
#End Region

#Region "Choose Folder to export"
    ''' <summary>
    ''' Suggests the fixed name "Flexydetails.xls" and returns the chosen path, or "" when the
    ''' dialog is cancelled.
    ''' </summary>
    Private Function ChooseFileToExport(ByVal pcFileName As String) As String
        Dim sdOpenDlg As New System.Windows.Forms.SaveFileDialog
        sdOpenDlg.Filter = "All files (*.*)|*.*"
        sdOpenDlg.FileName = "Flexydetails.xls"
        Dim loDialogResult = sdOpenDlg.ShowDialog()
        If loDialogResult = DialogResult.OK Then
            Return sdOpenDlg.FileName
        End If
        Return ""
    End Function

#End Region

#Region "ToolBar Clicked"
    ''' <summary>
    ''' Routes toolbar clicks by image index; any index outside 0 to 4 does nothing.
    ''' </summary>
    Private Sub subToolBarButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        Select Case e.Item.ImageIndex
            Case 0      ' VIEW
                btnViewReportDetails_Click(1)
            Case 1      ' EXPORT TO EXCEL
                ExportToExcel()
            Case 2      ' CLOSE
                CloseChildForm()
            Case 3      ' FILTER OPTION
                ShowFilterExpression()
            Case 4      ' DATA GRID OPTION
                ShowGridOption()

        End Select
    End Sub
#End Region

#Region "Open Form on Edit Click in Grid"
    ''' <summary>
    ''' A negative focused row handle, as for a group row or no focus, ends the handler before any
    ''' value is read.
    ''' </summary>
    Private Sub Griddblclick(sender As Object, e As EventArgs) Handles GrConMain.DoubleClick
        Dim index As Integer = GrVwMain.FocusedRowHandle
        If index < 0 Then Return
        mnekycdoucmentno = CInt(GrVwMain.GetRowCellValue(index, "Request No."))
        mcclientcode = GrVwMain.GetRowCellValue(index, "Client Code").ToString.Trim
        mcclientname = GrVwMain.GetRowCellValue(index, "Client Name").ToString.Trim
        mcfirmnumber = Convert.ToString(leFirm.EditValue).Trim
        RenewMeterFrm = New frmPcrChangesDetailsNew
        ' The Shared boolrekyc flag on frmPcrChangesDetailsNew is set before Show, so the new form
        ' sees it while loading.
        frmPcrChangesDetailsNew.boolrekyc = True
        ' The caption is the client code, an underscore, the request number and the edit suffix;
        ' client "AB12" with request 57 gives "AB12_57  - Edit Mode".
        Dim pathname As String = mcclientcode + "_" + CStr(mnekycdoucmentno) + "  - Edit Mode"
        RenewMeterFrm.MdiParent = mdiBizBuddy
        RenewMeterFrm.Text = pathname
        RenewMeterFrm.Show()
    End Sub
#End Region

#Region "Show Grid Popup Selection"

    ''' <summary>
    ''' The layout file name is the caption with spaces removed plus "_Grid_Layout_"; a caption of
    ''' "REKYC MIS Report" gives "REKYCMISReport_Grid_Layout_".
    ''' </summary>
    Private Sub ShowGridPopupOption(sender As Object, e As PopupMenuShowingEventArgs) Handles GrVwMain.PopupMenuShowing
        Dim mscreenname As String = ""
        mscreenname = Text.Replace(" ", "").Trim + "_Grid_Layout_"


        Try
            If GrVwMain.Columns.Count > 0 Then
                Select Case e.MenuType
                    ' For row menus, the shortcut menu gets the MDI parent and the first column's
                    ' value of the clicked row as its client code.
                    Case GridMenuType.Row
                        moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                        moShortCutMenu.pcClientCodeProperty = CStr(GrVwMain.GetRowCellValue(e.HitInfo.RowHandle, GrVwMain.Columns(0).FieldName))
                End Select
            End If

            ' On a column header or column button, the current layout is saved first. The menu is
            ' then replaced by the layout menu, with report id 7, which MnsNewColumn also uses
            ' when calling updateUserlayout.
            If e.HitInfo.HitTest = GridHitTest.Column Or e.HitInfo.HitTest = GridHitTest.ColumnButton Then
                GrVwMain.SaveLayoutToXml(getXmlFolderPath + "\" + mscreenname.Replace("\", " "), OptionsLayoutBase.FullLayout)

                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = mscreenname
                moShortCutMenu.pcReportName = Text
                moShortCutMenu.pccurrentgrid = Me.GrVwMain
                Dim losender As PopupMenuShowingEventArgs = e
                losender.Menu = moShortCutMenu.fnCreateLayoutMenu(GrVwMain, e.Menu)
            End If
        Catch ex As Exception
            errormessage(ex, Me)
        End Try
    End Sub

#End Region


#Region "*** New Column ***"


    ''' <summary>
    ''' cpcColInfo holds five "$^"-separated parts: name, caption, width, format type and summary
    ''' text. "AMT$^Amount$^120$^Summary$^Sum" gives column AMT, captioned Amount, 120 wide, numeric
    ''' "n2", with a footer "SUM = {0:n}". Fewer parts or a non-numeric width throw, and the Catch
    ''' passes the exception to errormessage.
    ''' </summary>
    Private Sub MnsNewColumn(ByVal cpcColInfo As String) Handles moShortCutMenu.NewcolumnName


        Dim pcColumnName As String = ""
        Dim pcCaption As String = ""
        Dim pnWidth As Integer
        Dim pcFormatType As String = ""
        Dim pcSummDispText As String = ""
        Dim pccolumnexpression As String = ""

        Try
            If cpcColInfo.ToString.Trim = "" Then
                Exit Sub
            End If
            Dim ptrArr() As String
            ptrArr = Split(cpcColInfo, "$^")
            pcColumnName = ptrArr(0).Trim
            pcCaption = ptrArr(1).Trim
            pnWidth = CInt(ptrArr(2).Trim)
            pcFormatType = ptrArr(3).Trim
            pcSummDispText = ptrArr(4).Trim

            ' The field is added only if it does not already exist, so a repeated event reuses the
            ' same column; a high visible index puts it toward the end.
            If Not TypeOf (GrVwMain.Columns.ColumnByFieldName(pcColumnName)) Is DevExpress.XtraGrid.Columns.GridColumn Then
                GrVwMain.Columns.AddField(pcColumnName)
            End If
            GrVwMain.Columns.Item(pcColumnName).VisibleIndex = 50

            ' "Count" and "Sum" both use a decimal type and differ only in format ("n0" or "n2").
            ' "DataTime" is matched as spelled. Any other text leaves the unbound type unchanged.
            Select Case pcSummDispText
                Case "Count"
                    GrVwMain.Columns(pcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                    GrVwMain.Columns(pcColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    GrVwMain.Columns(pcColumnName).DisplayFormat.FormatString = "n0"
                Case "Sum"
                    GrVwMain.Columns(pcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                    GrVwMain.Columns(pcColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    GrVwMain.Columns(pcColumnName).DisplayFormat.FormatString = "n2"
                Case "DataTime"
                    GrVwMain.Columns(pcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.DateTime
                Case "String"
                    GrVwMain.Columns(pcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.String

            End Select

            GrVwMain.Columns(pcColumnName).Caption = pcCaption
            GrVwMain.Columns(pcColumnName).Width = pnWidth
            GrVwMain.Columns(pcColumnName).Name = pcColumnName
            If pcFormatType = "Summary" Then
                If (pcSummDispText = "Count" Or pcSummDispText = "Sum") Then
                    ' Both choices use a Sum summary; only the footer label differs.
                    GrVwMain.Columns(pcColumnName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    If pcSummDispText = "Count" Then
                        GrVwMain.Columns(pcColumnName).SummaryItem.DisplayFormat = "COUNT = {0:n}"
                    Else
                        GrVwMain.Columns(pcColumnName).SummaryItem.DisplayFormat = "SUM = {0:n}"
                    End If
                End If
            End If

            ' Looks up a stored expression for this column name, lowercased, and the current user,
            ' uppercased, with quotes doubled.
            pccolumnexpression = ""
            pccolumnexpression += "Select "
            pccolumnexpression += "columnexpression"
            pccolumnexpression += "  from sa_column_management"
            pccolumnexpression += ""
            pccolumnexpression += " where lower(columnnamer) = '" + pcColumnName.ToLower.Replace("'", "''") + "'"
            pccolumnexpression += ""
            pccolumnexpression += "   and upper(triggeredby) = '" + gcUser.ToUpper.Replace("'", "''") + "'"

            If gndb = "N" Then
                gnrandom = CStr(Rnd())
                pccolumnexpression += " and RNID = " + gnrandom
                Logger.WriteLog(LogCategory.Debug, "" + pccolumnexpression)
                pccolumnexpression = CommonCryptoEngine.EncryptSql(pccolumnexpression, "ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Debug, "" + pccolumnexpression)
            End If


            Dim lo_check_checksqlstringused As String = String.Empty
            Dim mdtTemp As DataTable = GetDataTable(pccolumnexpression, gcUser, gcPassword, gcServer(0), lo_check_checksqlstringused, gndb)
            ' The error text begins with "OK" on success; otherwise the text after its first two
            ' characters is shown. Text shorter than two characters makes Substring throw into the
            ' Catch.
            If lo_check_checksqlstringused.Substring(0, 2) <> "OK" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lo_check_checksqlstringused.Substring(2), "" + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Any stored expression is applied before the editor opens, so the user starts from
            ' it; the value saved below is whatever the editor leaves.
            If mdtTemp.Rows.Count > 0 Then
                GrVwMain.Columns(pcColumnName).UnboundExpression = CStr(mdtTemp.Rows(0).Item("columnexpression"))
            End If
            GrVwMain.ShowUnboundExpressionEditor(GrVwMain.Columns(pcColumnName))

            '===========update the sa_user_menu_layout
            Dim paramList As New ArrayList()
            Dim pccolumnexpressioni As String = GrVwMain.Columns(pcColumnName).UnboundExpression
            ' A blank expression is stored as the text "Expression not available".
            If pccolumnexpressioni.Trim = Nothing Then
                pccolumnexpressioni = "Expression not available"
            End If

            ' The stored procedure takes these values by position: user with a "U" prefix, column
            ' name in upper case, caption, expression, summary text, layout name, width and a
            ' value from the lookup row. Keep this order.
            paramList.Add("")
            paramList.Add("")
            paramList.Add("")
            paramList.Add("U" + gcUser.ToUpper)
            paramList.Add("" + pcColumnName.ToUpper)
            paramList.Add("" + GrVwMain.Columns(pcColumnName).Caption)
            paramList.Add("" + pccolumnexpressioni)
            paramList.Add("" + pcSummDispText)
            paramList.Add("" + moShortCutMenu.LayoutName)
            paramList.Add("" + CStr(GrVwMain.Columns(pcColumnName).Width))
            paramList.Add("" & If(mdtTemp.Rows.Count > 0, mdtTemp.Rows(0).Item(""), ""))

            Dim tmpaftrdecrypt As String = CStr(fnExecuteStoreProcedure("SP_SA_USER_MENU_LAYOUT", paramList, gcUser, gcPassword, gcServer(0), 1L))
            ' The procedure's result follows the same "OK" prefix convention, and its remaining
            ' text is shown in both the failure and the success message.
            If tmpaftrdecrypt.Substring(0, 2) <> "OK" Then
                Dim diagres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(tmpaftrdecrypt.Substring(2), "" + Text, MessageBoxButtons.OK)
                Exit Sub
            End If


            Dim diagresu As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(tmpaftrdecrypt.Substring(2), "" + Text, MessageBoxButtons.OK)


            ' The layout is saved to the same file name the header menu uses, and then recorded
            ' under report id 7 with the menu's layout name and default flag.
            GrVwMain.SaveLayoutToXml(getXmlFolderPath + "\" + (Me.Text.Replace(" ", "").Trim + "_Grid_Layout_").Replace("\", " "), OptionsLayoutBase.FullLayout)
            Dim lnresult As Boolean
            lnresult = updateUserlayout(7, Me.Text.Replace(" ", "").Trim + "_Grid_Layout_", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)

        Catch ex As Exception
            errormessage(ex, Me)
        End Try
    End Sub
#End Region

End Class
