' Lists re-KYC requests for a chosen firm in a grid, and lets the user open a per-client detail
' window or add calculated columns to the grid layout. On load the toolbar, date range,
' request-type list and server connection are set up, and the firm lookup fills itself when its
' handle is created. The REFRESH toolbar item runs RefreshGrid, which gets a query string from
' m_clsRekycdetails for the current filters, fills the grid through Commonfillgrid and then
' updates the pending count. Double-clicking a row opens a details window whose caption ExitForm
' later uses to close it, and ExitForm's confirmation sets the flag that lets FormClosing through
' in release builds. The grid's column-header menu comes from moShortCutMenu, whose NewcolumnName
' event stores a new column and its formula on the server and saves the layout. Option Compare
' Text makes = and <> string comparisons and each Select Case on strings in this class
' case-insensitive, so "ok" or "N" match "OK" and "n".
Option Compare Text
Imports System.DirectoryServices
Imports TORVEDOR
Imports TORVEDOR.LD_CCM_Enum
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Text.Json
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Columns

Public Class frmREKYC
    ''' <summary>
    ''' One button editor shared by every refresh; RefreshGrid sets it up again each time and
    ''' attaches it to the Action column.
    ''' </summary>
    Friend WithEvents loRepositoryItemButtonEdit As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' Declared WithEvents so that its NewcolumnName event reaches moShortCutMenu_NewcolumnName
    ''' below.
    ''' </summary>
    Dim WithEvents moShortCutMenu As New clsShortCutMenu
    Private lormaster As New TORVEDOR.clsLdmasterdetails
    Public loccmclsconn As New TORVEDOR.clsconnection
    ''' <summary>
    ''' Values 1 and 2 match the keys that the Load event gives Mobile and Email in the request-type
    ''' lookup.
    ''' </summary>
    Public Enum enumrequesttype
        Mobile = 1
        Email = 2
    End Enum
    Public m_clsRekycdetails As New TORVEDOR.clsRekycdetails
    Public mncommonclientnumber As Integer
    ''' <summary>
    ''' Stays False until the user confirms in ExitForm; FormClosing reads it to decide whether a
    ''' close may go ahead.
    ''' </summary>
    Private _blnIsFormClose As Boolean
#Region "Form Events"
    Private Sub frmREKYC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim loToolBar As New LDToolBar
            Dim loToolbarItem As New ArrayList
            loToolbarItem.Add("REFRESH")
            loToolbarItem.Add("EXIT")
            ' The toolbar items are added REFRESH first, then EXIT; BarManagerRptAll_ItemClick
            ' dispatches on image indexes 0 and 1.
            loToolBar.LD_ToolBar(Me, BarManagerRptAll, Bar1, loToolbarItem)

            '----------------FOR EDIT---------------
            DtpFromDate.DateTime = Microsoft.VisualBasic.Now.Date
            DtpToDate.DateTime = Microsoft.VisualBasic.Now.Date
            ' This checked state is what RefreshGrid later sends as blcheck, and while it is set
            ' the date pickers are disabled by chkEditEntireDt_CheckedChanged.
            chkEditEntireDt.Checked = True

            '------------------------------------
            '------------ADD REQUEST TYPE --------'

            Dim comboSource As New Dictionary(Of Int32, String)()
            comboSource.Add(1, "Mobile")
            comboSource.Add(2, "Email")
            comboSource.Add(3, "Occupation")
            comboSource.Add(4, "Guardian Details")
            comboSource.Add(5, "Income")
            comboSource.Add(6, "Networth")
            comboSource.Add(7, "BOID Details")
            comboSource.Add(8, "Family Bank ID")
            comboSource.Add(9, "Investment Object")
            comboSource.Add(10, "Segment Addition")
            comboSource.Add(11, "Nominee Details")
            leRequestType.Properties.DisplayMember = "Value"
            leRequestType.Properties.ValueMember = "Key"
            ' The lookup's value member is the dictionary key, so choosing "Income" makes
            ' EditValue 5, which RefreshGrid passes on as the request type id "5".
            leRequestType.Properties.DataSource = New List(Of KeyValuePair(Of Int32, String))(comboSource)
            '------------------------------

            Dim lsvalidate As String = loccmclsconn.CCMInitconnection(gaServerInfo(0), gsLoginUser, gsGroupCode)
            ' ''----------------------check connection-----------------
            If lsvalidate.Substring(0, 2) <> "OK" Then
                ' On failure the method returns before the form is moved to the top-left corner; a
                ' reply shorter than two characters makes Substring throw, and the catch logs it.
                Dim MsgResult As MsgBoxResult = (MsgBox("Service is not running", MsgBoxStyle.OkOnly))
                Exit Sub
            End If
            Top = 0
            Left = 0
        Catch ex As Exception
            MainModule.ExceptionLogging(ex, Nothing)
        End Try
    End Sub
    Private Sub FrmFComparisonWithUS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' In release builds any close that did not come through ExitForm's confirmation is
            ' cancelled, while DEBUG builds always close.
            If Not _blnIsFormClose Then
#If Not DEBUG Then
                e.Cancel = True
#End If
            End If
            ' These two calls run even when the close was cancelled above.
            frmMain.mnuREkyc.Enabled = True
            MainModule.subtotaltotrue()
        Catch ex As Exception
            MainModule.ExceptionLogging(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the read-only pending count box from the first cell of the first row the pending-count
    ''' query returns; no rows leave the old text in place, and a Nothing result shows an error
    ''' message.
    ''' </summary>
    Private Function getkycoutstanding()
        Dim strccmrefcategory As String = String.Empty
        Dim dtresultpendingcount As New DataTable
        Dim strvalidationmessage As String = String.Empty
        strccmrefcategory = m_clsRekycdetails.getpendingcount(gsServiceType)
        dtresultpendingcount = New DataTable
        dtresultpendingcount = Commonfillgrid(strccmrefcategory, gsLoginUser, gsGroupCode, gaServerInfo(0), strvalidationmessage, gsServiceType)
        If dtresultpendingcount IsNot Nothing Then
            If dtresultpendingcount.Rows.Count > 0 Then
                ctxtTotalPendingCount.Text = dtresultpendingcount.Rows(0)(0).ToString
                ctxtTotalPendingCount.Enabled = False
            End If
        Else
            ShowMessage("Error at getting pending Clients", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        End If
    End Function
    Private Sub RefreshGrid()
        Try
            Dim strccmrefcategory As String = String.Empty
            ' A firm that was never chosen leaves EditValue Nothing, which compares equal to ""
            ' here, so the refresh stops at this message.
            If leFirm.EditValue = "" Then
                XtraMessageBox.Show("Select Correct Firm Name", bo_VALIDATE + Me.Text)
                Exit Sub
            End If
            Dim blcheck As Boolean = False
            If chkEditEntireDt.Checked Then
                blcheck = True
            Else
                blcheck = False
            End If
            Dim reqtypeid As String = ""
            If leRequestType.EditValue = Nothing Then
                reqtypeid = ""
            Else
                reqtypeid = leRequestType.EditValue
            End If
            Dim grpcode As String = ""
            If leFirm.EditValue = Nothing Then
                grpcode = ""
            Else
                ' EditValue is the firm's Id, because leFirm_HandleCreated sets Id as its value
                ' member.
                grpcode = leFirm.EditValue
            End If

            ' The date pickers' display text is passed even when the whole-range box is ticked;
            ' blcheck tells getfrmrefresh which of the two applies.
            strccmrefcategory = m_clsRekycdetails.getfrmrefresh(blcheck, DtpFromDate.Text.ToString, DtpToDate.Text.ToString, reqtypeid, grpcode, ctxtClientCode.Text, gsServiceType)
            Dim dtrefreshede As New DataTable
            Dim strvalidationmessage As String = String.Empty
            dtrefreshede = New DataTable
            dtrefreshede = Commonfillgrid(strccmrefcategory, gsLoginUser, gsGroupCode, gaServerInfo(0), strvalidationmessage, gsServiceType)
            If dtrefreshede IsNot Nothing Then
                If dtrefreshede.Rows.Count > 0 Then
                    ' All columns get read-only and width 120 first; the lines below then rename,
                    ' hide and resize the known columns.
                    GrConMain.DataSource = dtrefreshede
                    For ilVar As Int32 = 0 To GrVwMain.Columns.Count - 1
                        GrVwMain.Columns(ilVar).OptionsColumn.ReadOnly = True
                        GrVwMain.Columns(ilVar).Width = 120
                    Next
                    ' Every column named here must exist in the returned table, otherwise the
                    ' lookup fails, the catch logs the error and getkycoutstanding at the end is
                    ' skipped.
                    GrVwMain.Columns("Client Code").Caption = "Client Code"
                    GrVwMain.Columns("FirmName").Caption = "Firm Name"
                    GrVwMain.Columns("RequestTypeName").Caption = "Request Type Name"
                    GrVwMain.Columns("RequestName").Caption = "Request Name"
                    GrVwMain.Columns("ClientEmail").Caption = "Client Email"
                    GrVwMain.Columns("ClientMobile").Caption = "Client Mobile no."
                    GrVwMain.Columns("RequestTypeCode").Caption = "Request Type"
                    GrVwMain.Columns("Action").Caption = "*"
                    GrVwMain.Columns("RequestId").Caption = "Request Id"
                    GrVwMain.Columns("RequestTypeId").Caption = "Request Type Id"
                    GrVwMain.Columns("Id").Caption = "Group Id"
                    GrVwMain.Columns("Status").Caption = "Status"
                    GrVwMain.Columns("Remarks").Caption = "Remarks"
                    GrVwMain.Columns("RequestDate").Caption = "Date of Request"
                    ' These six columns stay bound but hidden, so their values can still be read
                    ' from a row.
                    GrVwMain.Columns("RequestId").Visible = False
                    GrVwMain.Columns("RequestTypeId").Visible = False
                    GrVwMain.Columns("Id").Visible = False
                    GrVwMain.Columns("Status").Visible = False
                    GrVwMain.Columns("Remarks").Visible = False
                    GrVwMain.Columns("RequestDate").Visible = False
                    GrVwMain.Columns("Client Code").Width = 83
                    GrVwMain.Columns("RequestTypeName").Width = 241
                    GrVwMain.Columns("RequestName").Width = 97
                    GrVwMain.Columns("ClientEmail").Width = 110
                    GrVwMain.Columns("ClientMobile").Width = 173
                    GrVwMain.Columns("RequestTypeCode").Width = 112
                    GrVwMain.Columns("FirmName").Width = 103
                    GrVwMain.Columns("RequestTypeId").Width = 120
                    GrVwMain.Columns("Id").Width = 120
                    GrVwMain.Columns("Action").Width = 110

                    ' The Action column shows a single glyph button with the text editor disabled,
                    ' so the cell works only as a clickable "Process" button.
                    loRepositoryItemButtonEdit.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
                    loRepositoryItemButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    loRepositoryItemButtonEdit.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
                    loRepositoryItemButtonEdit.Buttons(0).Width = 100
                    loRepositoryItemButtonEdit.Buttons(0).Visible = True
                    GrVwMain.Columns("Action").ColumnEdit = loRepositoryItemButtonEdit
                    loRepositoryItemButtonEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
                    loRepositoryItemButtonEdit.Buttons(0).Image = ImageCollectionNew.Images(2)
                    loRepositoryItemButtonEdit.Buttons(0).ToolTip = "Process"

                    ' Count summary on the first column: a single row gets it only when its second
                    ' column is not blank, and two or more rows always get it; with five rows it
                    ' reads "Count=5".
                    Preselectcolumnoption(GrVwMain)
                    If GrVwMain.Columns.Count > 0 Then
                        If GrVwMain.RowCount = 1 Then
                            If GrVwMain.GetRowCellValue(0, GrVwMain.Columns(1)).ToString.Trim <> "" Then
                                GrVwMain.Columns(0).SummaryItem.SetSummary(SummaryItemType.Count, "Count=0")
                            End If
                        ElseIf GrVwMain.RowCount > 1 Then
                            GrVwMain.Columns(0).SummaryItem.SetSummary(SummaryItemType.Count, "Count=0")
                        End If
                    End If
                    BringToFront()
                    MainModule.subtotaltotrue()
                Else
                    ' An empty result clears the grid; a Nothing result leaves the earlier rows on
                    ' screen and goes straight to the pending count.
                    Dim mbResult As DialogResult = ShowMessage("Error at getting pending Clients", strNORECORDS, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    GrConMain.DataSource = Nothing
                End If
            End If
            ' The pending count is refreshed whatever the grid query returned.
            getkycoutstanding()

        Catch ex As Exception
            MainModule.ExceptionLogging(ex, Me)
        End Try
    End Sub

    Private Sub ExitForm()
        Try
            ' Only a Yes answer sets _blnIsFormClose, which is what lets the FormClosing handler
            ' allow the close in release builds.
            If XtraMessageBox.Show(bo_EXIT_MESSAGE, bo_VALIDATE + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                _blnIsFormClose = True
                frmMain.mnuREkyc.Enabled = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                Me.Close()
                ' Detail windows opened by GrVwMain_DoubleClick carry "<client code> Reky Details"
                ' as their caption, so this loop closes every one still open in the main window.
                For Each cmdsub As Form In frmMain.MdiChildren
                    If cmdsub.Text.Contains("Reky Details") Then
                        GC.Collect()
                        GC.SuppressFinalize(Me)
                        Dispose(True)
                        cmdsub.Close()
                    End If
                Next
            End If
        Catch ex As Exception
            MainModule.ExceptionLogging(ex, Me)
        End Try
    End Sub

#End Region
#Region "form controls"
    Private Sub GrVwMain_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GrVwMain.DoubleClick
        Dim id As Integer = GrVwMain.FocusedRowHandle
        ' A negative handle means no data row is focused, such as a group row or an empty grid, so
        ' nothing is opened.
        If id < 0 Then Exit Sub
        WaitForm.Instance("Please wait", True) = True
        Dim clientid As String = (GrVwMain.GetRowCellValue(id, "Client Code")).ToString.Trim
        Dim newREKYCdetails As New frmREKYCdetails
        newREKYCdetails.MdiParent = frmMain
        ' ExitForm finds this window again by the " Reky Details" part of its caption.
        newREKYCdetails.Text = clientid & " Reky Details"
        newREKYCdetails.Show()
        WaitForm.Instance("Please wait", True) = False
    End Sub

#End Region
#Region "Tool bar"
    Private Sub BarManagerRptAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        ' Index 0 runs RefreshGrid and 1 runs ExitForm; any other image index does nothing.
        Select Case e.Item.ImageIndex
            Case 0
                RefreshGrid()
            Case 1
                ExitForm()
        End Select
    End Sub
#End Region

#Region "Grid PRocess"

    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Try
            leFirm.Visible = True
            Dim strccmrefcategory As String = ""
            Dim strvalidationmessage As String = ""
            With Me.leFirm
                ' The DataSource check makes the firm list load once, so the lookup columns are
                ' not added a second time if the handle is created again.
                If .Properties.DataSource Is Nothing Then
                    strccmrefcategory = lormaster.getALLFirmnumber(loccmclsconn, 4, gsServiceType)
                    .Properties.DataSource = (CommonFillTable(strccmrefcategory, gsLoginUser, gsGroupCode, gaServerInfo(0), strvalidationmessage, gsServiceType)).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' Name is shown and Id is kept hidden, so the user picks by name while
                    ' EditValue holds the Id used by RefreshGrid.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Id", 10, "Id"))
                    .Properties.DisplayMember = "Name"
                    .Properties.ValueMember = "Id"
                    .Properties.Columns("Id").Visible = False
                End If
            End With
        Catch ex As Exception
            MainModule.ExceptionLogging(ex, Me)
        End Try
    End Sub
    '----------------edit pick date disable
    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        If chkEditEntireDt.Checked Then
            DtpFromDate.Enabled = False
            DtpToDate.Enabled = False
        Else
            DtpFromDate.Enabled = True
            DtpToDate.Enabled = True
            ' Unticking resets both pickers to today, so an earlier custom range is not kept.
            DtpFromDate.DateTime = Microsoft.VisualBasic.Now.Date
            DtpToDate.DateTime = Microsoft.VisualBasic.Now.Date
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Handles a new-column request from the shortcut menu: adds the column to the grid, stores it
    ''' in CCM_LayoutDtl, lets the user edit its formula, saves it through Up_griginsertLayouts and
    ''' writes the layout to XML.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal tcLayoutDetails As String) Handles moShortCutMenu.NewcolumnName
        Dim tcDataField As String = ""
        Dim lcheaderField As String = ""
        Dim lnwidth As Integer
        Dim lccolumnalignment As String = ""
        Dim lccolumntype As String = ""
        Dim lcstrinsert As String = ""
        Try
            If tcLayoutDetails.ToString.Trim <> "" Then

                ' The text must hold at least five comma-separated parts, field, header, width,
                ' alignment, type; "NetAmt,Net Amount,90,Far,n" gives a column NetAmt captioned
                ' Net Amount, 90 wide, with two decimals and a sum summary shown as {0:n2}. Fewer
                ' parts or a non-numeric width throw and are logged by the catch.
                Dim sSplit() As String = Split(tcLayoutDetails, ",")
                tcDataField = sSplit(0).Trim
                lcheaderField = sSplit(1).Trim
                lnwidth = CInt(sSplit(2).Trim)
                lccolumnalignment = sSplit(3).Trim
                lccolumntype = sSplit(4).Trim
                ' A field already in the view is reused, so a repeated name changes the existing
                ' column instead of adding a second one.
                If GrVwMain.Columns.ColumnByFieldName(tcDataField) Is Nothing Then
                    GrVwMain.Columns.AddField(tcDataField)
                End If
                ' Asks for visible position 50, past the columns RefreshGrid sets up.
                GrVwMain.Columns(tcDataField).VisibleIndex = 50
                ' Type letters n and i both become decimal columns, n shown with two decimals and
                ' i with none; d and c set date and text types, and any other letter leaves the
                ' type unchanged.
                Select Case lccolumntype
                    Case "n"
                        GrVwMain.Columns(tcDataField).UnboundType = UnboundColumnType.Decimal
                        GrVwMain.Columns(tcDataField).DisplayFormat.FormatType = FormatType.Numeric
                        GrVwMain.Columns(tcDataField).DisplayFormat.FormatString = "n2"
                    Case "i"
                        GrVwMain.Columns(tcDataField).UnboundType = UnboundColumnType.Decimal
                        GrVwMain.Columns(tcDataField).DisplayFormat.FormatType = FormatType.Numeric
                        GrVwMain.Columns(tcDataField).DisplayFormat.FormatString = "n0"
                    Case "d"
                        GrVwMain.Columns(tcDataField).UnboundType = UnboundColumnType.DateTime
                    Case "c"
                        GrVwMain.Columns(tcDataField).UnboundType = UnboundColumnType.String
                End Select

                GrVwMain.Columns(tcDataField).Caption = lcheaderField
                GrVwMain.Columns(tcDataField).Width = lnwidth
                GrVwMain.Columns(tcDataField).Name = tcDataField
                ' A sum summary is added only for right-aligned ("Far") numeric columns; other
                ' columns keep whatever summary they had.
                If lccolumnalignment = "Far" Then
                    If lccolumntype = "n" Or lccolumntype = "i" Then
                        GrVwMain.Columns(tcDataField).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lccolumntype = "n" Then
                            GrVwMain.Columns(tcDataField).SummaryItem.DisplayFormat = "{0:n2}"
                        Else
                            GrVwMain.Columns(tcDataField).SummaryItem.DisplayFormat = "{0:n0}"
                        End If
                    End If
                End If
                lcstrinsert = ""
                lcstrinsert = lcstrinsert + " Insert into CCM_LayoutDtl"
                lcstrinsert = lcstrinsert + " (LayoutId"
                lcstrinsert = lcstrinsert + ",DataField"
                lcstrinsert = lcstrinsert + ",HeaderField)"
                ' Single quotes in the layout name, field and header are doubled so they stay
                ' inside the SQL string literals; the field name is stored upper-cased.
                lcstrinsert = lcstrinsert + " values ('" + moShortCutMenu.LayoutName.Replace("'", "''") + "'"
                lcstrinsert = lcstrinsert + ",'" + tcDataField.ToUpper.Replace("'", "''") + "'"
                lcstrinsert = lcstrinsert + ",'" + lcheaderField.Replace("'", "''") + "')"
                ' For service type "1" a random number from Rnd is appended as a SQL comment and
                ' the statement is logged, encrypted with CommonCryptoEngine.EncryptSql and logged
                ' again before it is sent.
                If gsServiceType = "1" Then
                    gsRandomKey = CStr(Rnd())
                    lcstrinsert = lcstrinsert + " --" + gsRandomKey
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "LSTRINSERT" & lcstrinsert)
                    lcstrinsert = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstrinsert, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "LSTRINSERT" & lcstrinsert)
                End If

                Dim validate As String = String.Empty
                Dim dtNewresult As DataTable
                dtNewresult = CommonFillTable(lcstrinsert, gsLoginUser, gsGroupCode, gaServerInfo(0), validate, gsServiceType)
                ' The reply must start with "OK"; otherwise the rest of it, from the third
                ' character on, is shown and the column stays in the grid without being saved
                ' further.
                If validate.Substring(0, 2) <> "OK" Then
                    Dim mbResult As DialogResult = XtraMessageBox.Show(validate.Substring(2), bo_VALIDATE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End If
                If dtNewresult.Rows.Count > 0 Then
                    ' A returned row provides the column's starting formula from its
                    ' Formcolumnname field.
                    GrVwMain.Columns(tcDataField).UnboundExpression = dtNewresult.Rows(0)("Formcolumnname")
                End If
                ' The formula read next is whatever the column holds once the expression editor
                ' returns; an empty one is recorded as "No Formula Applied".
                GrVwMain.ShowUnboundExpressionEditor(GrVwMain.Columns(tcDataField))
                Dim lcParaValue As New ArrayList
                Dim lcsFormula As String
                lcsFormula = GrVwMain.Columns(tcDataField).UnboundExpression
                If lcsFormula.Trim = vbNullString Then
                    lcsFormula = "No Formula Applied"
                End If
                ' Each entry is built as text, mostly a parameter name joined to its value, and
                ' the list is handed to GetInsertQueryWithParaName with the procedure name
                ' Up_griginsertLayouts.
                lcParaValue.Add("menuID")
                lcParaValue.Add("7")
                lcParaValue.Add("ClientId")
                lcParaValue.Add("Userid" + gsLoginUser.ToUpper)
                lcParaValue.Add("Columnname" + tcDataField.ToUpper)
                lcParaValue.Add("Columncaption" + GrVwMain.Columns(tcDataField).Caption)
                lcParaValue.Add("griname" + lcsFormula)
                lcParaValue.Add("Columntype" + lccolumntype)
                lcParaValue.Add("Layoutname" + moShortCutMenu.LayoutName)
                lcParaValue.Add("wdith" + CStr(GrVwMain.Columns(tcDataField).Width))
                ' The saveLayout value comes from the first row of the earlier insert's result, or
                ' is empty when that result had no rows.
                lcParaValue.Add("Formcolumnname" & If(dtNewresult.Rows.Count > 0, dtNewresult.Rows(0).Item("saveLayout"), ""))
                Dim strInsertQuery As String
                strInsertQuery = GetInsertQueryWithParaName("Up_griginsertLayouts", lcParaValue, gsLoginUser, gsGroupCode, gaServerInfo(0), 1)

                If strInsertQuery.Substring(0, 2) <> "OK" Then
                    Dim mbResult As DialogResult = XtraMessageBox.Show(strInsertQuery.Substring(2), bo_VALIDATE + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' The reply's text after its first two characters is shown on success as well as
                ' on failure.
                Dim result As DialogResult = XtraMessageBox.Show(strInsertQuery.Substring(2), bo_VALIDATE + Me.Text, MessageBoxButtons.OK)
                ' The full grid layout goes to AppStartupPath & ReportLayoutPath & caption &
                ' ".xml", then Updategridlayout is called with the same number 7 used as menuID
                ' here and as pnReportId in the popup menu.
                GrVwMain.SaveLayoutToXml(AppStartupPath & ReportLayoutPath & Me.Text & ".xml", OptionsLayoutBase.FullLayout)
                Call Updategridlayout(7, Me.Text + "_Layout", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            MainModule.ExceptionLogging(ex, Me)
        End Try

    End Sub

    Private Sub GrVwMain_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GrVwMain.PopupMenuShowing
        Dim lcLayoutName As String = ""
        ' The form caption without any "*" plus ".xml" is the file name handed to the shortcut
        ' menu.
        lcLayoutName = Me.Text.Replace("*", "").Trim + ".xml"
        Try
            'This code will make a shortcut menu in grid view
            If GrVwMain.Columns.Count > 0 Then
                ' A right-click on a row gives the shortcut menu the main window and that row's
                ' first-column value as the client code.
                If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
                    With moShortCutMenu
                        .sbSetMDIForm(Me.MdiParent)
                        .pcClientCodeProperty = GrVwMain.GetRowCellValue(e.HitInfo.RowHandle, GrVwMain.Columns(0).FieldName)
                    End With
                End If
            End If
            ' A right-click on a column header or the column panel saves the current layout first,
            ' then swaps in the layout menu built by moShortCutMenu for report id 7.
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnPanel Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Then
                GrVwMain.SaveLayoutToXml(AppStartupPath & ClientLayoutPath & lcLayoutName.Replace(ReportLayoutPath, "*"), OptionsLayoutBase.FullLayout)
                With moShortCutMenu
                    .sbSetMDIForm(Me.MdiParent)
                    .pnReportId = 7
                    .pcXmlFileName = lcLayoutName
                    .pcReportName = Me.Text
                    .pccurrentgrid = GrVwMain
                    e.Menu = .fnCreateLayoutMenu(GrVwMain, e.Menu)
                End With
            End If
        Catch ex As Exception
            MainModule.ExceptionLogging(ex, Me)
        End Try
    End Sub

    Private Sub cmdrefresh_Click(sender As Object, e As EventArgs) Handles CmdRefresh.Click
    End Sub
End Class
