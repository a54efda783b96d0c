' Drives an audit report form: the user picks filters and refreshes a grid, whose rows and cells
' are highlighted where paired columns disagree, then prints or exports it. Construction builds
' the two helpers that the load, refresh and custom-draw handlers all delegate to, so OnInitialise
' must run before Load. The helper fills mdtAuditData, and setrowindicator compares adjacent
' columns in it, so row indexes must line up with the grid's data source. Closing goes through the
' frmExit event, which sets mbFormClose; without it FormClosing cancels every close. Option
' Compare Text makes every string "=" and Select Case in this file ignore case.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Model
Imports System.ComponentModel
Imports DevExpress.XtraRichEdit.API.Native

Public Class frmAuditLDReports
    ''' <summary>
    ''' Declared WithEvents so the NewcolumnName event raised by the shortcut menu reaches
    ''' moShortCutMenu_NewcolumnName.
    ''' </summary>
    Dim moLdcommFunc As New LDcommonFunctions
    Dim WithEvents moShortCutMenu As New clsShortCutMenu
    ''' <summary>
    ''' Created in OnInitialise; the load, refresh, custom-draw and focus handlers call into it
    ''' without a null check.
    ''' </summary>
    Dim moHelper As FrmAuditLdReports_Helper = Nothing
    Dim mCucat As String
    ''' <summary>
    ''' Gate for FormClosing: it stays False until the user confirms exit in
    ''' frmAuditLDReports_frmExit.
    ''' </summary>
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' Chooses the caption pair used for highlighting: "Old"/"New" for LdAuditReport, otherwise
    ''' "Ld"/"Ccm".
    ''' </summary>
    Friend mRptType As LDReportType.ReportType
    Friend mRptSubType As LDReportType.ReportSubType
    Friend moRptHelper As ReportHelper = Nothing
    ''' <summary>
    ''' Empty means FillGridDetails on refresh; any other value uses FillLdclBrokDetails, and
    ''' "LDClient" also locks the show-details combo on load.
    ''' </summary>
    Friend mcoption As String = String.Empty
    ''' <summary>
    ''' Shared with the helper and read by setrowindicator and GetExcelCode; both index it directly,
    ''' so it must hold the rows the grid shows.
    ''' </summary>
    Friend mdtAuditData As New DataTable
    ''' <summary>
    ''' These private events let the buttons and shortcut keys reach one handler each via
    ''' RaiseEvent.
    ''' </summary>
    Private Event frmRefresh()
    Private Event frmExit()
    Private Event frmExcel()

    ''' <summary>
    ''' Exposes IsInitializing to other code in the assembly as a read-only flag.
    ''' </summary>
    Friend ReadOnly Property FormInitialising() As Boolean
        Get
            Return IsInitializing
        End Get
    End Property

    Public Sub New()
        ' The wait form opened here stays up through InitializeComponent and OnInitialise and is
        ' only closed at the end of OnFrmLoad.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        OnInitialise()
    End Sub

#Region "frmAuditLDReports Events"

    Private Sub frmAuditLDReports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any close that does not come through the confirmed exit path, such as the title bar
            ' button or Ctrl+Escape, is cancelled here.
            If mbFormClose = False Then
                e.Cancel = True
            End If
            ' Runs whether or not the close was cancelled.
            Call SetWorkingSet()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditLDReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        OnFrmLoad()
    End Sub

    Private Sub frmAuditLDReports_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' Must be set before Me.Close so that FormClosing lets this close through.
            mbFormClose = True
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.RptClientMasterAudittrail.Enabled = True
            frmMenu.mnuldclbrokreport.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuldclbrokreport)
            Me.Close()
        End If
    End Sub

    Private Sub dtxtDatefrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dteDateFrom.Validating
        ' Clearing the date leaves focus stuck on the editor until a value is entered, because
        ' e.Cancel is set True below.
        e.Cancel = False
        If dteDateFrom.Text.Trim = "" Then
            XtraMessageBox.Show("From Date cannot be Left Empty", "From Date Problem", MessageBoxButtons.OK)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub dtxtDateTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateTo.Validated, dteDateFrom.Validated
        ' Shared by both date editors through the late-bound sender; an empty, mask-only or
        ' "01/01/0001" text is skipped without a check.
        If sender.text = "" Or sender.text = "  /  /    " Or TryCast(sender, DevExpress.XtraEditors.DateEdit).Text = "01/01/0001" Then
            Exit Sub
        Else
            Dim lsvariable As String = "Check"
            ' The same text is passed as both dates; if checkdate rejects it, focus is pushed back
            ' to that editor.
            If checkdate(lsvariable, sender.text, sender.text, "") = False Then
                sender.focus()
            End If
        End If
    End Sub

    Private Sub dtxtDateTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dteDateTo.Validating
        e.Cancel = False
        If dteDateTo.Text.Trim = "" Then
            XtraMessageBox.Show("To Date cannot be Left Empty", "To Date Problem", MessageBoxButtons.OK)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            RaiseEvent frmExit()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuldclbrokreport)
        OnFrmRefresh()
    End Sub

    Private Sub frmAuditLDReports_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If IsInitializing Then
                Return
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try

    End Sub

    Private Sub frmAuditLDReports_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If

    End Sub

    Private Sub grvwAuditBankDetails_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles grvwAuditBankDetails.CustomDrawRowIndicator
        ' Negative row handles belong to group and special rows, so only data rows are considered.
        If e.Info.IsRowIndicator AndAlso e.RowHandle > -1 Then
            Dim setcolor As Boolean

            If Object.Equals(mRptType, LDReportType.ReportType.LdAuditReport) Then
                ' The grid row handle is turned into a data source index because setrowindicator
                ' reads mdtAuditData by position, not by visible order.
                setcolor = setrowindicator(grvwAuditBankDetails.GetDataSourceRowIndex(e.RowHandle), "Old", "New")
            Else
                setcolor = setrowindicator(grvwAuditBankDetails.GetDataSourceRowIndex(e.RowHandle))
            End If

            If setcolor Then
                e.Handled = True
                Dim b As New SolidBrush(Color.Yellow)
                ' Setting the image index before drawing means DrawImageListImage below paints
                ' that image from the indicator's image collection.
                e.Info.ImageIndex = 6
                e.Graphics.FillRectangle(b, e.Bounds)

                ' Width and height are reduced by one so the black border lies inside the cell
                ' bounds instead of spilling into the next row.
                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1))
                ' get ImageListSize method
                Dim isz As Size = CType(e.Info.ImageCollection, Object).GetImageListSize(e.Info.ImageCollection)
                'Draw image 
                Dim rct As Rectangle = e.Bounds
                ' Centres the image: with bounds 40x20 at (0,0) and a 16x16 image it is drawn at
                ' (12,2).
                CType(e.Info.ImageCollection, Object).DrawImageListImage(e.Cache, e.Info.ImageCollection, e.Info.ImageIndex, New Rectangle(rct.X + (rct.Width - isz.Width) / 2, rct.Y + (rct.Height - isz.Height) / 2, isz.Width, isz.Height))
                b.Dispose()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when any adjacent column pair in mdtAuditData, whose captions contain the first
    ''' and second marker, holds two non-null values that differ in the given row. Example: captions
    ''' "OldRate","NewRate" with values 5 and 6 give True, 5 and 5 give False.
    ''' </summary>
    Function setrowindicator(ByVal rownum As Integer, Optional ByVal pcField1Replace As String = "Ld", Optional ByVal pcField2Replace As String = "Ccm") As Boolean
        setrowindicator = False
        Dim ldtAudit As New DataTable
        ldtAudit = mdtAuditData
        ' Stops one column early so lncol + 1 always exists; an empty table or one with a single
        ' column gives no iterations and returns False.
        For lncol As Integer = 0 To ldtAudit.Columns.Count - 2
            ' Caption.Contains is a .NET call and stays case-sensitive despite Option Compare
            ' Text.
            If (ldtAudit.Columns(lncol).Caption.Contains(pcField1Replace) And (ldtAudit.Columns(lncol + 1).Caption.Contains(pcField2Replace))) Then
                ' A pair where either side is DBNull is never flagged, even if the other side has
                ' a value.
                If Not IsDBNull(ldtAudit.Rows(rownum)(lncol)) = True And Not IsDBNull(ldtAudit.Rows(rownum)(lncol + 1)) = True Then
                    ' The first differing pair is enough, so the loop exits on it.
                    If Not (ldtAudit.Rows(rownum)(lncol) = ldtAudit.Rows(rownum)(lncol + 1)) Then
                        setrowindicator = True
                        Exit For
                    End If
                End If
            End If
        Next
    End Function
    Private Sub grvwAuditBankDetails_ShowGridMenu(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwAuditBankDetails.PopupMenuShowing
        Dim lcXmlFileName As String = ""
        lcXmlFileName = Me.Text & ".xml"
        Try
            If grvwAuditBankDetails.Columns.Count > 0 Then
                ' For a right-click on a row, the shortcut menu gets the MDI parent, the From date
                ' and the row's first-column value as its context.
                If e.MenuType = GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(MdiParent)
                    moShortCutMenu.pdReportDateProperty = dteDateFrom.DateTime
                    moShortCutMenu.pcClientCodeProperty = grvwAuditBankDetails.GetRowCellValue(e.HitInfo.RowHandle, grvwAuditBankDetails.Columns(0).FieldName)
                End If
            End If
            If e.HitInfo.HitTest = GridHitTest.Column Or e.HitInfo.HitTest = GridHitTest.ColumnButton Then
                ' Saves the current layout to the local output folder under the same file name
                ' handed to moShortCutMenu before its layout menu replaces the grid's menu.
                grvwAuditBankDetails.SaveLayoutToXml(gcLocalOutPutFolder & lcXmlFileName)
                moShortCutMenu.sbSetMDIForm(MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = lcXmlFileName
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(grvwAuditBankDetails, e.Menu)
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles a column added from the layout menu: it creates or updates the grid column, loads
    ''' any stored expression, lets the user edit it, stores the column through a procedure and
    ''' saves the layout.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal Column As String) Handles moShortCutMenu.NewcolumnName
        Dim lcColFieldName As String = ""
        Dim lccolCaption As String = ""
        Dim lncolWidth As Integer
        Dim lcSumm As String = ""
        Dim lcColType As String = ""
        Dim lcSql As String = ""
        Dim lcMessage As String
        Try
            If Column.ToString.Trim <> "" Then
                Dim lsArray() As String
                ' Expects "field~caption~width~summary~type", e.g. "NETAMT~Net
                ' Amount~80~Yes~Decimal"; fewer than five parts or a non-numeric width throws and
                ' is reported by CatchOperations.
                lsArray = Split(Column, "~")
                lcColFieldName = lsArray(0).Trim
                lccolCaption = lsArray(1).Trim
                lncolWidth = CInt(lsArray(2).Trim())
                lcSumm = lsArray(3).Trim
                lcColType = lsArray(4).Trim

                ' Adds the field only if no column with that field name exists yet, so repeating
                ' the same name reuses the column.
                If TypeOf (grvwAuditBankDetails.Columns.ColumnByFieldName(lcColFieldName)) IsNot DevExpress.XtraGrid.Columns.GridColumn Then
                    grvwAuditBankDetails.Columns.AddField(lcColFieldName)
                End If
                ' A high visible index places the new column late in the column order.
                grvwAuditBankDetails.Columns(lcColFieldName).VisibleIndex = 50

                Select Case lcColType
                    Case "Decimal"
                        grvwAuditBankDetails.Columns(lcColFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(lcColFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        ' Three format sections cover positive, negative and zero; zero displays
                        ' as blanks.
                        grvwAuditBankDetails.Columns(lcColFieldName).DisplayFormat.FormatString = "#0.00;-#0.00;  "
                    Case "Integer"
                        ' Integer columns are still stored as Decimal unbound values and differ
                        ' only in showing no decimals.
                        grvwAuditBankDetails.Columns(lcColFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(lcColFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwAuditBankDetails.Columns(lcColFieldName).DisplayFormat.FormatString = "#0;-#0;  "
                    Case "Boolean"
                        grvwAuditBankDetails.Columns(lcColFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                    Case "String"
                        grvwAuditBankDetails.Columns(lcColFieldName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select
                grvwAuditBankDetails.Columns(lcColFieldName).Caption = lccolCaption
                grvwAuditBankDetails.Columns(lcColFieldName).Width = lncolWidth
                grvwAuditBankDetails.Columns(lcColFieldName).Name = lcColFieldName

                If lcSumm = "Yes" Then
                    ' A summary is only set for numeric types; "Yes" on a Boolean or String column
                    ' is ignored.
                    If lcColType = "Decimal" Or lcColType = "Integer" Then
                        grvwAuditBankDetails.Columns(lcColFieldName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lcColType = "Decimal" Then
                            grvwAuditBankDetails.Columns(lcColFieldName).SummaryItem.DisplayFormat = "{0:n2}"
                        Else
                            grvwAuditBankDetails.Columns(lcColFieldName).SummaryItem.DisplayFormat = "{0:n0}"
                        End If
                    End If
                End If

                lcSql = ""
                lcSql = lcSql & " Select tblCcmRptColumn.cColumnname as cColumnname,tblCcmRptColumn.cColumnexpression as cColumnExpression, "
                lcSql = lcSql & " tblCcmRptColumn.cColumntype as cColumnType,tblCcmRptColumn.cReportname as cReportname, "
                lcSql = lcSql & " tblCcmRptColumn.nColumnwidth as nColumnwidth,tblCcmRptColumn.nColumnsumm as nColumnsumm "
                lcSql = lcSql & " From tblCcmRptColumn tblCcmRptColumn "
                ' The name is upper-cased and single quotes doubled before going into the SQL
                ' text; the same report code 7 is used in the query, the procedure call and
                ' LD_SaveLayOut.
                lcSql = lcSql & " Where Trim(tblCcmRptColumn.cColumnName) = '" & lcColFieldName.ToUpper.Replace("'", "''") & "'"
                lcSql = lcSql & " and tblCcmRptColumn.nReportCode = 7 "
                lcSql = lcSql & " and tblCcmRptColumn.cOperatorcode = '" & gcUserId.ToUpper().Replace("'", "''") & "'"

                lcMessage = String.Empty
                Dim ldt As DataTable
                ldt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcMessage)
                ' A message starting "99" means success; otherwise the rest of the text after two
                ' characters is shown as the error. A message shorter than two characters throws
                ' into the catch.
                If Not lcMessage.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(lcMessage.Substring(2), "LD CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If ldt.Rows.Count > 0 Then
                    ' A stored expression for this column and operator pre-fills the editor opened
                    ' on the next line.
                    grvwAuditBankDetails.Columns(lcColFieldName).UnboundExpression = ldt.Rows(0)("cColumnExpression")
                End If
                grvwAuditBankDetails.ShowUnboundExpressionEditor(grvwAuditBankDetails.Columns(lcColFieldName))

                Dim larrInputs As New ArrayList()
                Dim lcexpression As String = grvwAuditBankDetails.Columns(lcColFieldName).UnboundExpression
                ' An empty expression is replaced by two spaces before it is packed into the
                ' parameters.
                If lcexpression.Trim = Nothing Then lcexpression = "  "
                ' Each entry packs name, direction, type letter and value separated by ¥, matching
                ' the pattern the LD_ExecProcedure calls expect here.
                larrInputs.Add("Oresult¥O¥C¥")
                larrInputs.Add("Imucat¥I¥C¥I")
                larrInputs.Add("InReportcode¥I¥N¥" & 7)
                larrInputs.Add("IcOperatorcode¥I¥C¥" & gcUserId.ToUpper())
                larrInputs.Add("IcColumnname¥I¥C¥" & lcColFieldName.ToUpper())
                larrInputs.Add("IcColumncaption¥I¥C¥" & grvwAuditBankDetails.Columns(lcColFieldName).Caption)
                larrInputs.Add("IcColumnexpression¥I¥C¥" & lcexpression)
                larrInputs.Add("IcColumntype¥I¥C¥" & lcColType)
                larrInputs.Add("IcReportname¥I¥C¥" & moShortCutMenu.LayoutName)
                larrInputs.Add("InColumnwidth¥I¥N¥" & grvwAuditBankDetails.Columns(lcColFieldName).Width)
                ' The summary flag sent is the one already stored, or 0, not the lcSumm value
                ' parsed above.
                larrInputs.Add("InColumnsumm¥I¥N¥" & If(ldt.Rows.Count > 0, ldt.Rows(0)("nColumnsumm"), 0))

                Dim lcResults As String = LD_ExecProcedure("ZENSATRO.SP_CcmAddreportcolumn", larrInputs, gcUserId, gcUserPass, gcDataString(0), 1)
                If Not lcResults.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(lcResults.Substring(2), "Add Column", MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcResults.Substring(2), "Add Column", MessageBoxButtons.OK)

                ' The layout is saved both to the local file used by the column menu and through
                ' LD_SaveLayOut under the chosen layout name.
                grvwAuditBankDetails.SaveLayoutToXml(gcLocalOutPutFolder & Me.Text & ".xml")
                LD_SaveLayOut(7, Me.Text + ".xml", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColour.Click
        Dim frmcolor As FrmExpression = New FrmExpression
        ' Both dialogs open 50 pixels right and 100 down from the form's corner and work on
        ' grvwAuditBankDetails directly.
        frmcolor.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        frmcolor.ExpressionGridView = grvwAuditBankDetails
        frmcolor.ShowDialog(Me)
    End Sub

    Private Sub cmdGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrid.Click
        Dim frmGridOption As FrmGridOptions = New FrmGridOptions()
        frmGridOption.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        frmGridOption.grvOption = grvwAuditBankDetails
        frmGridOption.ShowDialog(Me)
    End Sub

    Private Sub frmAuditLDReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+Escape also meets this check, so the clear prompt appears before the close
            ' attempt below.
            If (e.KeyCode = Keys.Escape) Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    Call ClearForm()
                End If
            End If

            If e.Control = True Then
                ' Key values follow the Keys enumeration: 27 Escape, 69 E, 71 G, 82 R, 76 L and 67
                ' C, each combined with Ctrl to trigger the matching button.
                If e.KeyValue = 27 Then
                    Me.Close()
                    Exit Sub
                ElseIf e.KeyValue = 69 Then
                    cmdExit.Focus()
                    Call cmdExit_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = 71 Then
                    cmdGrid.Focus()
                    Call cmdGrid_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = 82 Then
                    cmdRefresh.Focus()
                    Call cmdRefresh_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = 76 Then
                    cmdColour.Focus()
                    Call cmdColour_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = 67 Then
                    cmdExcel.Focus()
                    Call cmdExcel_Click(sender, e)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Printing needs a bound grid with at least one row; otherwise it returns silently.
        If grvwAuditBankDetails.DataSource Is Nothing Then Exit Sub
        If grvwAuditBankDetails.RowCount = 0 Then Exit Sub

        Try
            SetCompanydetails()
            Dim lcString As String = ""
            Dim lpt As New RptCyteVoAudit
            With lpt

                .ntxtReportRepNo.Text = 495
                .ntxtPageRepNo.Text = 495
                .ctxtReportCompanyName.Text = gcCompanyName

                .ctxtPageCompanyName.Text = gcCompanyName
                .ctxtAddress123.Text = gccompanyAdd1.Trim & " " & gcCompanyAdd2.Trim & " " & gcCompanyAdd3.Trim
                .ctxtCityPinCode.Text = gcCompanyCity.Trim & " " & gcCompanypin.Trim
                .ctxtState.Text = gcCompanyState.Trim

                .gcConRptClientQry.DataSource = grvwAuditBankDetails.DataSource
                ' Turning off auto width before Assign copies the grid's print options with
                ' columns at their own widths instead of fitted to the page.
                grvwAuditBankDetails.OptionsPrint.AutoWidth = False
                .grVwRptClientQry.Assign(grvwAuditBankDetails, True)
                ' The chosen style scheme is reapplied to the copied view, since the report grid
                ' is a separate view.
                moRptHelper.GridOperation.GridApperance.LoadScheme(cboStyleFormats.Text, .grVwRptClientQry)

                lcString = "LD Brokerage Audit Details"
                .ctxtReportHeader.Text = lcString
                .ctxtPageHeader.Text = lcString
                .ShowPreviewDialog()
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub nchkReportonAll_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkReportonAll.CheckStateChanged
        ' Checking report-on-all disables the report type choice.
        ccboReportType.Enabled = Not nchkReportonAll.Checked
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            RaiseEvent frmExcel()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditBrokerage_frmExcel() Handles Me.frmExcel
        Dim lcDate As String
        ' The default name is "AuditReport_" then "_" then a timestamp, so two exports never get
        ' the same name within a second.
        Dim pcFileName As String = "AuditReport_" & "_" & _
        Now.ToString("ddMMyyHHmmss") & ".xlsx"
        Try
            If grvwAuditBankDetails.RowCount = 0 Then
                XtraMessageBox.Show("No Details to Export ", "ZENSATRO - " & Text)
                Exit Sub
            End If
            If XtraMessageBox.Show("Do You Want Customized Excel ?", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                WaitForm.Instance("Loading...") = True
                With frmMenu
                    .Cmdlg.Title = Me.Text
                    .Cmdlg.InitialDirectory = gcLocalOutPutFolder
                    .Cmdlg.FileName = pcFileName
                    .Cmdlg.CheckFileExists = False
                    .Cmdlg.CheckPathExists = True
                    ' A cancelled dialog blanks FileName, which the next check treats as
                    ' cancellation.
                    If .Cmdlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then .Cmdlg.FileName = ""

                End With
                If frmMenu.Cmdlg.FileName = "" Then
                    WaitForm.Instance("Loading...") = False
                    Exit Sub
                Else
                    lcDate = frmMenu.Cmdlg.FileName
                    grvwAuditBankDetails.ExportToXlsx(lcDate)
                    ' The wait form is closed before the message box so the prompt is not hidden
                    ' behind it.
                    WaitForm.Instance("Loading...") = False
                    XtraMessageBox.Show("File Saved Successfully ", "ZENSATRO - " & Text)
                    ' Formatting runs on the saved file after export, passing the report type text
                    ' and the grid's column and row counts.
                    Call Format_GridExcelfile(lcDate, ccboReportType.Text.Trim(), "A1:ZZ8", grvwAuditBankDetails.Columns.Count, grvwAuditBankDetails.RowCount, "")
                End If
            Else
                ' Declining the customized export opens the grid in the spreadsheet form instead
                ' of writing a file.
                FrmSpreadSheet.ShowDocument(grvwAuditBankDetails, Me, True, Nothing, Nothing, False, False, False)
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

#End Region
    Private Sub CopyDumpFileToLocal(ByVal pcUccFileName As String)
        Dim lptpFTPfileexist As Tuple(Of Boolean, Integer)
        ' Downloads a file by the given name over FTP into a folder the user picks; nothing is
        ' downloaded if the folder dialog is cancelled.
        lptpFTPfileexist = FtpFileExistSize(gcHostname & pcUccFileName, pcUccFileName)
        Dim fd As New FolderBrowserDialog
        If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FtpDownload(fd.SelectedPath, pcUccFileName)
        End If
        fd.Dispose()
        fd = Nothing
    End Sub


    Private Sub ccboShowDetails_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccboShowDetails.LostFocus
        ' Refills the report type list through moHelper every time focus leaves the show-details
        ' combo.
        moHelper.FillReportType()
    End Sub
    Private Sub grvwAuditBankDetails_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvwAuditBankDetails.CustomDrawCell
        ' Uses the same caption pairs as the row indicator, so cell and row highlighting follow
        ' one rule.
        If Object.Equals(mRptType, LDReportType.ReportType.LdAuditReport) Then
            moHelper.OnCustomDrawCell(sender, e, "Old", "New")
        Else
            moHelper.OnCustomDrawCell(sender, e, "Ld", "Ccm")
        End If
    End Sub

    Private Sub ccboReportType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccboReportType.SelectedIndexChanged
        OnReportType_SelectedIndexChanged()
    End Sub
    Private Sub ccboShowDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ccboShowDetails.KeyDown, ctxtOperatorname.KeyDown, chkCboFreezeColumn.KeyDown, dteDateTo.KeyDown, dteDateFrom.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' The help topic is chosen by the sender control's Name; controls not matched by
                ' any branch show no help.
                Dim lccontrolname As String = sender.name
                If lccontrolname = "ccboShowDetails" Then
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1229")
                ElseIf lccontrolname = "ccboReportType" Then
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1230")
                ElseIf (lccontrolname = "dteDateFrom" Or lccontrolname = "dteDateTo") = True Then
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1231")
                ElseIf lccontrolname = "gbTransactiondate" Then
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1233")
                ElseIf lccontrolname = "ctxtOperatorname" Then
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1235")
                ElseIf lccontrolname = "chkCboFreezeColumn" Then
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1236")
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditLDReports_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        frmMenu.lblapexMoto.SendToBack()

    End Sub

#Region "frmAuditLpBankDetails Method"

    Private Sub OnInitialise()
        ' Runs from the constructor after InitializeComponent, since both helpers are built over
        ' controls that must already exist.
        moRptHelper = New ReportHelper(grvwAuditBankDetails, cboStyleFormats, chkCboFreezeColumn, Nothing, GridOperation.GridType.GridView)
        moHelper = New FrmAuditLdReports_Helper(Me)
    End Sub

    Private Sub ClearForm()
        Call EnableOnRefresh(True)
        dteDateFrom.EditValue = Now
        dteDateTo.EditValue = Now
        nchkReportonAll.CheckState = False
        chkCboFreezeColumn.Text = String.Empty
        grAuditBankDetails.DataSource = Nothing
        grvwAuditBankDetails.Columns.Clear()
    End Sub

    Private Sub OnFrmLoad()
        Me.Top = 0
        Me.Left = 0
        ' Both lists are filled before ClearForm resets the other filters.
        moHelper.FillProductType()
        moHelper.FillReportType()
        ' The "LDClient" option fixes the show-details choice at index 1 and enables
        ' report-on-all.
        If mcoption = "LDClient" Then
            ccboShowDetails.SelectedIndex = 1
            ccboShowDetails.Enabled = False
            nchkReportonAll.Enabled = True
        End If
        Call ClearForm()
        ' Closes the wait form opened in the constructor.
        WaitForm.Instance("Loading...") = False
    End Sub

    Private Sub EnableOnRefresh(ByVal pbEnable As Boolean)
        ' Filter controls and the freeze-column list are always in opposite states: filters are
        ' editable before a refresh, freezing only after one.
        ccboShowDetails.Enabled = pbEnable
        ccboReportType.Enabled = pbEnable
        dteDateFrom.Enabled = pbEnable
        dteDateTo.Enabled = pbEnable
        cboStyleFormats.Enabled = pbEnable
        chkCboFreezeColumn.Enabled = Not pbEnable
    End Sub

    Private Sub OnFrmRefresh()
        ' The wait form is shown before loading and closed in Finally, so it is always removed
        ' even when filling throws.
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        Try
            Try
                Dim lbFound As Boolean = False
                If mcoption = "" Then
                    lbFound = moHelper.FillGridDetails()
                Else
                    lbFound = moHelper.FillLdclBrokDetails()
                End If
                ' Filters are locked only when data was found; they stay locked until ClearForm
                ' unlocks them.
                If lbFound = True Then
                    Call EnableOnRefresh(False)
                End If
            Catch ex As Exception
                Call CatchOperations(ex, Me)
            End Try
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub OnReportType_SelectedIndexChanged()

    End Sub
    Private Sub FillOwnCode()

    End Sub
    ''' <summary>
    ''' Builds the text of an Excel Workbook_Open macro that sets font, weight and size on rows 5 to
    ''' Rows.Count + 5 across all data columns; with 10 rows and 6 columns it covers rows 5 to 15,
    ''' columns 1 to 6. On an exception it returns Nothing after reporting.
    ''' </summary>
    Private Function GetExcelCode() As String
        Try
            Dim lcExcelMacroCode As String = ""
            lcExcelMacroCode = lcExcelMacroCode & "    Private Sub Workbook_Open()" & vbCrLf
            lcExcelMacroCode = lcExcelMacroCode & "            For lncount =  5 To (" & mdtAuditData.Rows.Count + 5 & ") " & vbCrLf
            lcExcelMacroCode = lcExcelMacroCode & "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & mdtAuditData.Columns.Count & " )).Font.Name = ""Book Antiqua"" " & vbCrLf
            lcExcelMacroCode = lcExcelMacroCode & "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & mdtAuditData.Columns.Count & " )).Font.Bold = False" & vbCrLf
            lcExcelMacroCode = lcExcelMacroCode & "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & mdtAuditData.Columns.Count & " )).Font.Size = 8" & vbCrLf
            lcExcelMacroCode = lcExcelMacroCode & "            Next" & vbCrLf
            lcExcelMacroCode = lcExcelMacroCode & "    End Sub" & vbCrLf
            GetExcelCode = lcExcelMacroCode
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Function


#End Region

    Private Sub nchkOperator_Click(sender As Object, e As EventArgs) Handles nchkOperator.Click
        ' Checking the operator box disables the name field; unchecking enables it again and
        ' clears any previous text.
        If nchkOperator.Checked Then
            ctxtOperatorname.Enabled = False
        Else
            ctxtOperatorname.Enabled = True
            ctxtOperatorname.Text = ""
        End If
    End Sub
End Class
