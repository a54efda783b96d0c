' Manages the audit brokerage form's grid: report-type rules for the account filter, freezing
' chosen columns, the context menu, user-defined unbound columns and keyboard shortcuts. The grid
' view grvwAuditBankDetails is the state every handler reads or changes. moShortCutMenu links the
' context menu to the NewcolumnName handler, which receives a column definition, looks up a stored
' expression through ControlEntityToService, saves the column through Output and then writes the
' layout to XML. Option Compare Text makes every = string comparison here case-insensitive,
' including caption matches and summary-type checks.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Partial Public Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"

#End Region

    ''' <summary>
    ''' The report type drives the account controls only while the first Show Details option is
    ''' selected: report type 0 disables the account checkbox and code box, and any other type
    ''' enables them. With another Show Details choice their state is left as it was.
    ''' </summary>
    Private Sub ccboReportType_LostFocus(sender As Object, e As EventArgs) Handles ccboReportType.LostFocus
        Try
            If ccboShowDetails.SelectedIndex = 0 Then
                Select Case ccboReportType.SelectedIndex
                    Case 0
                        nchkAccount.Enabled = False
                        ctxtAccountCode.Enabled = False
                    Case Else
                        nchkAccount.Enabled = True
                        ctxtAccountCode.Enabled = True
                End Select
            End If
        Catch ex As Exception
            HandleException(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Maximizing this child form sends the MDI parent's logo picture, logo panel and motto label
    ''' behind other controls. Minimized and normal states take no action.
    ''' </summary>
    Private Sub frmDebugLog_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                frmMDIMain.PicApexLogo.SendToBack()
                frmMDIMain.PnlCntrApexlogo.SendToBack()
                frmMDIMain.lblapexMoto.SendToBack()
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            End If
        Catch ex As Exception
            HandleException(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Runs when the freeze-column dropdown closes and pairs dropdown item i with grid column i by
    ''' position, so the dropdown must not hold more items than the grid has columns. A checked item
    ''' pins column i to the left and moves the column whose caption matches the item text to
    ''' visible index i. An unchecked item unpins column i. Example: checking items 0 and 2 pins
    ''' columns 0 and 2 and puts the caption-matched columns at visible positions 0 and 2.
    ''' </summary>
    Private Sub chkCbo_CloseUp(sender As Object, e As CloseUpEventArgs) Handles chkCboFreezeColumn.CloseUp
        Try
            Dim nCounter As Integer

            For nCounter = 0 To chkCboFreezeColumn.Properties.Items.Count - 1
                If chkCboFreezeColumn.Properties.Items(nCounter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    grvwAuditBankDetails.Columns(nCounter).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
                    Dim nCount As Integer

                    For nCount = 0 To grvwAuditBankDetails.Columns.Count - 1
                        ' The caption match trims both sides and, under Option Compare Text,
                        ' ignores case.
                        If grvwAuditBankDetails.Columns(nCount).Caption.Trim = chkCboFreezeColumn.Properties.Items(nCounter).ToString.Trim Then
                            grvwAuditBankDetails.Columns(nCount).VisibleIndex = nCounter
                        End If
                    Next
                Else
                    grvwAuditBankDetails.Columns(nCounter).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
                End If
            Next
        Catch ex As Exception
            HandleException(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid's context menu. A row menu passes the MDI parent, the From date and the
    ''' clicked row's first-column value to moShortCutMenu. A click on a cell or a column header
    ''' writes the full layout to XML and then has moShortCutMenu build the layout menu from that
    ''' file.
    ''' </summary>
    Private Sub grvwAuditBankDetails_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwAuditBankDetails.PopupMenuShowing
        Dim cLayOutName As String = ""
        ' The layout file name comes from the form's Text plus gc_GRID, and the NewcolumnName
        ' handler saves to the same name.
        cLayOutName = Text & gc_GRID
        Try

            If grvwAuditBankDetails.Columns.Count > 0 Then

                If e.MenuType = GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenu.pdReportDateProperty = dtxtDatefrom.DateTime
                    ' The first column's field is read as the client code for the row under the
                    ' cursor, identified by e.HitInfo.RowHandle.
                    moShortCutMenu.pcClientCodeProperty = grvwAuditBankDetails.GetRowCellValue(e.HitInfo.RowHandle, grvwAuditBankDetails.Columns(0).FieldName())
                End If


            End If
            ' This check does not depend on the row branch, so a right-click on a row cell sets
            ' both the client context and the layout menu.
            If (e.HitInfo.HitTest = GridHitTest.RowCell) Or (e.HitInfo.HitTest = GridHitTest.Column) Then
                ' The layout is saved before the menu is built, so pcXmlFileName names a file that
                ' holds the grid's current state.
                grvwAuditBankDetails.SaveLayoutToXml(gc_ApplicationPath & cLayOutName, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                ' Report id 7 marks this form's layouts, and UXL_INSERT_OR_UPDATELAYOUT receives
                ' the same 7 when a new column is saved.
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = cLayOutName
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(grvwAuditBankDetails, e.Menu)
            End If

        Catch ex As Exception
            HandleException(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' moShortCutMenu raises this with one string that holds the name, caption, width, alignment
    ''' and summary type, separated by gc_cSplit. Fewer than five parts, or a width that is not
    ''' numeric, throws, and the error goes to HandleException. Example: the parts ABC, Total ABC,
    ''' 120, an alignment and gc_SUMMARYSTRING give a 120-wide decimal column captioned Total ABC.
    ''' </summary>
    Private Sub ShortCutMenu_NewcolumnName(ByVal pcCoulmnNames As String) Handles moShortCutMenu.NewcolumnName
        Dim cColumnName As String = ""
        Dim cColumnCaption As String = ""
        Dim nWidth As Integer
        Dim cAlignment As String = ""
        Dim cSummaryType As String = ""
        Dim cUXL_Sql As String = ""

        Try
            If pcCoulmnNames.ToString.Trim <> "" Then
                Dim strValues As String() = Split(pcCoulmnNames, gc_cSplit)
                cColumnName = strValues(0).Trim
                cColumnCaption = strValues(1).Trim
                nWidth = CInt(strValues(2).Trim)
                cAlignment = strValues(3).Trim
                cSummaryType = strValues(4).Trim
                ' An existing column with this field name is reused, and otherwise a new field is
                ' added, so sending the same name again updates the column without duplicating it.
                If TypeOf grvwAuditBankDetails.Columns.ColumnByFieldName(cColumnName) Is DevExpress.XtraGrid.Columns.GridColumn Then
                Else

                    grvwAuditBankDetails.Columns.AddField(cColumnName)
                End If
                ' A non-negative visible index makes the column visible.
                grvwAuditBankDetails.Columns(cColumnName).VisibleIndex = 50
                ' The summary type sets the unbound data type. Both numeric types become Decimal
                ' with the gc_Currency display format, gc_SUMMARYDATETIME becomes Boolean and
                ' gc_SUMMARYDATE becomes String. Any other value leaves the type unchanged.
                Select Case cSummaryType
                    Case gc_SUMMARYSTRING
                        grvwAuditBankDetails.Columns(cColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(cColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwAuditBankDetails.Columns(cColumnName).DisplayFormat.FormatString = gc_Currency
                    Case gc_SUMMARYCOUNT
                        grvwAuditBankDetails.Columns(cColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(cColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwAuditBankDetails.Columns(cColumnName).DisplayFormat.FormatString = gc_Currency
                    Case gc_SUMMARYDATETIME
                        grvwAuditBankDetails.Columns(cColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                    Case gc_SUMMARYDATE
                        grvwAuditBankDetails.Columns(cColumnName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select

                grvwAuditBankDetails.Columns(cColumnName).Caption = cColumnCaption
                grvwAuditBankDetails.Columns(cColumnName).Width = nWidth
                grvwAuditBankDetails.Columns(cColumnName).Name = cColumnName
                ' Footer sums are set only for gc_ALIGNTEXT alignment with a numeric summary type.
                ' In an English culture a total of 1234.56 shows as 1,234.56 for gc_SUMMARYSTRING
                ' and as 1,235 for gc_SUMMARYCOUNT.
                If cAlignment = gc_ALIGNTEXT Then
                    If cSummaryType = gc_SUMMARYSTRING Or cSummaryType = gc_SUMMARYCOUNT Then
                        grvwAuditBankDetails.Columns(cColumnName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If cSummaryType = gc_SUMMARYSTRING Then
                            grvwAuditBankDetails.Columns(cColumnName).SummaryItem.DisplayFormat = "{0:n2}"
                        Else
                            grvwAuditBankDetails.Columns(cColumnName).SummaryItem.DisplayFormat = "{0:n0}"
                        End If
                    End If
                End If
                ' Looks up the stored expression for this header name and broker. Quotes in both
                ' values are doubled so they stay inside the SQL string literals.
                cUXL_Sql = ""
                cUXL_Sql = cUXL_Sql & "SELECT UNITSRECIEVED, UNITSSENT, WTNO "
                cUXL_Sql = cUXL_Sql & "FROM  ZENSATRO.ZENSATRO_UNIT_EXCELS "
                cUXL_Sql = cUXL_Sql & "WHERE HEADER_NAME = '" & cColumnName.ToUpper.Replace("'", "''") & "' "
                cUXL_Sql = cUXL_Sql & "AND   HEADER_CAPTION = '" & gc_Broker.ToUpper.Replace("'", "''") & "' "
                ' In CLIENT run mode the query gets a MODULE_NAME condition built from Rnd(),
                ' which also overwrites the shared gc_Module_Name. The query is then encrypted
                ' before it is sent.
                If gc_Run_Mode = "CLIENT" Then
                    gc_Module_Name = CStr(Rnd())
                    cUXL_Sql = cUXL_Sql & "AND   MODULE_NAME = " & gc_Module_Name
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Normal, "Download UXL_Sql - " & cUXL_Sql)
                    cUXL_Sql = CCMService.Common.CommonCryptoEngine.EncryptSql(cUXL_Sql, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Normal, "Download UXL_Sql - " & cUXL_Sql)
                End If
                Dim cReturnCode As String = String.Empty
                ' The call fills cReturnCode. Its first two characters are a status compared with
                ' gc_Success, and the rest is the message shown on failure, so a code shorter than
                ' two characters throws.
                Dim oDS_UXL_SqlOutput As DataTable = ControlEntityToService(cUXL_Sql, gc_Broker, gc_PassCode, gc_ClientPath(0), cReturnCode, gc_Run_Mode)
                If cReturnCode.Substring(0, 2) <> gc_Success Then
                    XtraMessageBox.Show(cReturnCode.Substring(2), gc_Caption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Try
                End If

                ' When a stored row exists, its UNITSRECIEVED value seeds the expression before
                ' the editor opens. Otherwise the editor starts from the column's current
                ' expression.
                If oDS_UXL_SqlOutput.Rows.Count > 0 Then
                    grvwAuditBankDetails.Columns(cColumnName).UnboundExpression = oDS_UXL_SqlOutput.Rows(0).Item("UNITSRECIEVED")
                End If

                ' The expression read back after this editor closes is the one that gets saved.
                grvwAuditBankDetails.ShowUnboundExpressionEditor(grvwAuditBankDetails.Columns(cColumnName))

                Dim lstArrColumns1 As ArrayList = New ArrayList()
                Dim cUnboundExpression As String = grvwAuditBankDetails.Columns(cColumnName).UnboundExpression
                ' An empty or blank expression is stored as 1.
                If cUnboundExpression.Trim = vbNullString Then
                    cUnboundExpression = "1"
                End If
                ' Arguments for UNBOUNDINSERT_OR_UPDATELAYOUT are positional. The PARAMETER
                ' entries carry the broker, column name, caption, expression, summary type, layout
                ' name and width. The last entry is the gc_UXL_PACKAGE_NAME value from the lookup
                ' row, or empty when no row came back.
                lstArrColumns1.Add("CClient")
                lstArrColumns1.Add("")
                lstArrColumns1.Add("WTNO")
                lstArrColumns1.Add("PARAMETER1 '" & gc_Broker.ToUpper)
                lstArrColumns1.Add("PARAMETER2 '" & cColumnName.ToUpper)
                lstArrColumns1.Add("PARAMETER3 '" & grvwAuditBankDetails.Columns(cColumnName).Caption)
                lstArrColumns1.Add("PARAMETER4 '" & cUnboundExpression)
                lstArrColumns1.Add("PARAMETER5 '" & cSummaryType)
                lstArrColumns1.Add("PARAMETER6 '" & moShortCutMenu.LayoutName)
                lstArrColumns1.Add("PARAMETER7 '" & grvwAuditBankDetails.Columns(cColumnName).Width)
                Dim cNewFunName As String = "UNBOUNDINSERT_OR_UPDATELAYOUT"
                lstArrColumns1.Add("'" & If(oDS_UXL_SqlOutput.Rows.Count > 0, oDS_UXL_SqlOutput.Rows(0).Item(gc_UXL_PACKAGE_NAME), String.Empty))

                ' Output returns a status-prefixed string like cReturnCode. On failure its message
                ' is shown and nothing more is saved. On success the message is shown, the full
                ' layout is written to the file the context menu uses, and the layout record is
                ' updated under report id 7.
                Dim strSqlOutput As String = Output(cNewFunName, lstArrColumns1, gc_Broker, gc_PassCode, gc_ClientPath(0), 1)
                If strSqlOutput.Substring(0, 2) <> gc_Success Then
                    Dim nResult As DialogResult = XtraMessageBox.Show(strSqlOutput.Substring(2), gc_Caption & Me.Text, MessageBoxButtons.OK)
                    Exit Try
                End If
                XtraMessageBox.Show(strSqlOutput.Substring(2), gc_Caption & Me.Text, MessageBoxButtons.OK)
                grvwAuditBankDetails.SaveLayoutToXml(gc_ApplicationPath & Me.Text & gc_GRID, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                Dim blnResult As Boolean = UXL_INSERT_OR_UPDATELAYOUT(7, Me.Text & gc_GRID, moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            HandleException(ex, Me)

        End Try
    End Sub

    Private Sub cmdColour_Click(sender As Object, e As EventArgs) Handles cmdColour.Click
        ' Opens the expression dialog modally, 50 pixels right of and 100 pixels below this form's
        ' corner, and hands it the grid view to edit. Using disposes the dialog once it closes.
        Using frmGridOption As New FrmExpression
            frmGridOption.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
            frmGridOption.ExpressionGridView = grvwAuditBankDetails
            Dim nResult As DialogResult = frmGridOption.ShowDialog(Me)
        End Using

    End Sub

    ''' <summary>
    ''' Uses the same placement and disposal as cmdColour_Click, but the dialog edits grid options.
    ''' </summary>
    Private Sub cmdGrid_Click(sender As Object, e As EventArgs) Handles cmdGrid.Click
        Using frmGridOption As New FrmGridOptions
            frmGridOption.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
            frmGridOption.grvOption = grvwAuditBankDetails
            Dim nResult As DialogResult = frmGridOption.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Each Ctrl shortcut focuses its button and then runs that button's click handler: E exit, G
    ''' grid options, R refresh, L expression dialog, C Excel.
    ''' </summary>
    Private Sub OnKeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Escape, with or without Ctrl, asks for confirmation before exiting.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Do you want to Cancel this Screen", gc_Caption & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                    cmdExit_Click()
                End If
            ElseIf e.Control = True Then
                If e.KeyValue = Keys.E Then
                    cmdExit.Focus()
                    cmdExit_Click(sender, e)
                ElseIf e.KeyValue = Keys.G Then
                    cmdGrid.Focus()
                    cmdGrid_Click(sender, e)
                ElseIf e.KeyValue = Keys.R Then
                    cmdRefresh.Focus()
                    cmdRefresh_Click(sender, e)
                ElseIf e.KeyValue = Keys.L Then
                    cmdColour.Focus()
                    cmdColour_Click(sender, e)
                ElseIf e.KeyValue = Keys.C Then
                    cmdExcel.Focus()
                    cmdExcel_Click(sender, e)

                End If
            End If
        Catch ex As Exception
            ' Errors from any shortcut's handler that reach this point are reported here with this
            ' form as owner.
            HandleException(ex, Me)

        End Try
    End Sub

End Class
