' Drives the event handling of an audit-trail report form built around the grid view
' grvwAuditBankDetails. It colours mismatched change cells red, enables the account filters by
' report type, and pushes the main window's logo controls back when maximised. It also builds the
' grid's context menus, adds user-defined expression columns and freezes the columns picked in a
' checked combo. The popup handler sets up moShortCutMenu with report id 7 and a layout file named
' from Me.Text & gcExt, and that object's NewcolumnName event feeds a column definition back into
' this class. Both paths save the grid layout to gcInitialPath under that name. Option Compare
' Text makes every string comparison here ignore case, including cell text, the Select Case on
' summary type and caption matching.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Menu

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks two pairs of columns by their displayed text: gcCBDM_CHG_OCCUR_BY against
    ''' Window_Check_Modified, and gcCBDM_CHG_OCCUR_AT against Window_Check_Modified_At. Both
    ''' columns of a pair run the same test, so a mismatch turns both cells red. Example: "ABC"
    ''' against "XYZ" is red, but "ABC" against "abc" stays unchanged under Option Compare Text.
    ''' </summary>
    Private Sub grvwAuditBankDetails_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvwAuditBankDetails.RowCellStyle
        Try
            Dim loDr As DataRow
            Dim lcClientCode As String = ""
            Dim lcCustodian As String = ""

            With grvwAuditBankDetails
                If e.Column.FieldName = gcCBDM_CHG_OCCUR_BY Or e.Column.FieldName = "Window_Check_Modified" Then
                    lcClientCode = (.GetRowCellDisplayText(e.RowHandle, .Columns(gcCBDM_CHG_OCCUR_BY)))
                    lcCustodian = (.GetRowCellDisplayText(e.RowHandle, .Columns("Window_Check_Modified")))

                    ' A blank Window_Check_Modified value never highlights, whatever the first
                    ' column holds.
                    If lcCustodian.Trim <> vbNullString Then
                        If lcClientCode <> lcCustodian Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = gcCBDM_CHG_OCCUR_AT Or e.Column.FieldName = "Window_Check_Modified_At" Then
                    lcClientCode = (.GetRowCellDisplayText(e.RowHandle, .Columns(gcCBDM_CHG_OCCUR_AT)))
                    lcCustodian = (.GetRowCellDisplayText(e.RowHandle, .Columns("Window_Check_Modified_At")))

                    ' Same blank-value rule for the timestamp pair; dates are compared as display
                    ' text, not as date values.
                    If lcCustodian.Trim <> vbNullString Then
                        If lcClientCode <> lcCustodian Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If
            End With

        Catch loEx As Exception
            pbExceptionHandling(loEx, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Acts only while ccboShowDetails is on its first entry; otherwise the account controls keep
    ''' their current state. The first report type disables the account checkbox and code box, and
    ''' any other type enables them. The state updates when focus leaves the combo, not when the
    ''' selection changes.
    ''' </summary>
    Private Sub ccboReportType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccboReportType.LostFocus
        Try

            If ccboShowDetails.SelectedIndex = 0 Then
                If ccboReportType.SelectedIndex = 0 Then
                    nchkAccount.Enabled = False
                    ctxtAccountCode.Enabled = False
                Else
                    nchkAccount.Enabled = True
                    ctxtAccountCode.Enabled = True
                End If
            End If
        Catch loEx As Exception
            pbExceptionHandling(loEx, Me)
        End Try
    End Sub

    Private Sub frmAuditLDTrailReports_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' When maximised, the main form's logo picture, panel and motto label are sent behind
        ' other controls; the Normal and Minimized branch does nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            My.Forms.frmMain.PicApexLogo.SendToBack()
            My.Forms.frmMain.PnlCntrApexlogo.SendToBack()
            My.Forms.frmMain.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If

    End Sub


    ''' <summary>
    ''' Runs two independent checks. A row menu passes the MDI parent, the from-date and the clicked
    ''' row's value in the first column to moShortCutMenu. A click on the column panel or column
    ''' button swaps the menu for the layout menu from moShortCutMenu.
    ''' </summary>
    Private Sub grvwAuditBankDetails_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwAuditBankDetails.PopupMenuShowing
        Dim lcXmlFileName As String = ""
        ' The same name, built from the form caption, is used again when a new column's layout is
        ' saved.
        lcXmlFileName = Me.Text & gcExt
        Try

            If grvwAuditBankDetails.Columns.Count > 0 Then
                If e.MenuType = GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(MyBase.MdiParent)
                    moShortCutMenu.pdReportDateProperty = dtxtDatefrom.DateTime
                    moShortCutMenu.pcClientCodeProperty = CStr(grvwAuditBankDetails.GetRowCellValue(e.HitInfo.RowHandle, grvwAuditBankDetails.Columns(0).FieldName))
                End If
            End If
            If e.HitInfo.HitTest = GridHitTest.ColumnPanel Or e.HitInfo.HitTest = GridHitTest.ColumnButton Then
                ' Saved before the layout menu is built, so the file named in pcXmlFileName holds
                ' the layout currently on screen.
                grvwAuditBankDetails.SaveLayoutToXml(gcInitialPath & lcXmlFileName, OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(MyBase.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = lcXmlFileName
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(grvwAuditBankDetails, e.Menu)
            End If
        Catch ex As Exception
            pbExceptionHandling(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Takes a gcDelimiter-separated spec in this order: column name, caption, width, expression
    ''' type and summary type. A spec with fewer than five parts, or a non-numeric width, raises an
    ''' exception that the Catch handles. The handler adds or reuses the unbound column and formats
    ''' it. It then loads any stored expression from DP_LD_TRAIL and opens the expression editor.
    ''' Finally it stores the definition through an insert query and saves the layout.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal cSelectedColName As String) Handles moShortCutMenu.NewcolumnName
        Dim lcExpression As String = ""
        Dim lcExpressionType As String = ""
        Dim lnFieldWidth As Integer
        Dim lcSummarytType As String = ""
        Dim lcColName As String = ""
        Dim lcFieldname As String = ""
        Dim loDS As DataTable
        Try
            If cSelectedColName.ToString.Trim <> "" Then

                Dim laSplitStr As String() = Split(cSelectedColName, gcDelimiter)
                lcColName = laSplitStr(0).Trim
                lcFieldname = laSplitStr(1).Trim
                lnFieldWidth = laSplitStr(2).Trim
                lcExpressionType = laSplitStr(3).Trim
                lcSummarytType = laSplitStr(4).Trim

                ' An existing column with this name is reused and reconfigured, not duplicated.
                If (grvwAuditBankDetails.Columns.ColumnByFieldName(lcColName) Is Nothing) Then
                    Dim gridColumn As DevExpress.XtraGrid.Columns.GridColumn = grvwAuditBankDetails.Columns.AddField(lcColName)
                End If
                grvwAuditBankDetails.Columns(lcColName).VisibleIndex = 50
                ' Integer and decimal summary types are both Decimal and differ only in format
                ' (gcD2CommaFormat or gcN4CommaFormat). Date and string types get no display
                ' format, and an unmatched value leaves the column's type unchanged.
                Select Case lcSummarytType
                    Case gcSUMMARYTYPEINT
                        grvwAuditBankDetails.Columns(lcColName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(lcColName).DisplayFormat.FormatType = FormatType.Numeric
                        grvwAuditBankDetails.Columns(lcColName).DisplayFormat.FormatString = gcD2CommaFormat
                    Case gcSUMMARYTYPEDEC
                        grvwAuditBankDetails.Columns(lcColName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(lcColName).DisplayFormat.FormatType = FormatType.Numeric
                        grvwAuditBankDetails.Columns(lcColName).DisplayFormat.FormatString = gcN4CommaFormat
                    Case gcSUMMARYTYPEDATE
                        grvwAuditBankDetails.Columns(lcColName).UnboundType = DevExpress.Data.UnboundColumnType.DateTime
                    Case gcSUMMARYTYPESTRING
                        grvwAuditBankDetails.Columns(lcColName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select

                grvwAuditBankDetails.Columns(lcColName).Caption = lcFieldname
                grvwAuditBankDetails.Columns(lcColName).Width = lnFieldWidth
                grvwAuditBankDetails.Columns(lcColName).Name = lcColName
                ' A Sum footer is added only for method-type expressions with a numeric summary
                ' type, shown with gcSumCaption before the number format.
                If lcExpressionType = gcEXPMETHOD Then
                    If lcSummarytType = gcSUMMARYTYPEINT Or lcSummarytType = gcSUMMARYTYPEDEC Then
                        grvwAuditBankDetails.Columns(lcColName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lcSummarytType = gcSUMMARYTYPEINT Then
                            grvwAuditBankDetails.Columns(lcColName).SummaryItem.DisplayFormat = gcSumCaption & " " & gcD2CommaFormat
                        Else
                            grvwAuditBankDetails.Columns(lcColName).SummaryItem.DisplayFormat = gcSumCaption & " " & gcN4CommaFormat
                        End If
                    End If
                End If

                Dim lcSQLSTring As String = ""
                lcSQLSTring = ""
                ' Looks up stored rows for this column name, matched in upper case and limited to
                ' the current client's User_Id; single quotes are doubled before each value is
                ' embedded.
                lcSQLSTring = lcSQLSTring & " Select " & vbCrLf
                lcSQLSTring = lcSQLSTring & " A.* " & vbCrLf
                lcSQLSTring = lcSQLSTring & " From  ( " & vbCrLf
                lcSQLSTring = lcSQLSTring & " Select * From DP_LD_TRAIL " & vbCrLf
                lcSQLSTring = lcSQLSTring & " Where Upper(Col_Name) = '" & lcColName.ToUpper.Replace("'", "''") & "' "
                lcSQLSTring = lcSQLSTring & " ) A " & vbCrLf
                lcSQLSTring = lcSQLSTring & " Where User_Id = '" & gcClientCode.ToUpper.Replace("'", "''") & "' "

                ' When gcEncrypteSql equals gcONEYES, a random number is appended after
                ' gcGuiPartTable and the statement is encrypted with the "GuiPart" key; it is
                ' logged before and after encryption.
                If gcEncrypteSql = gcONEYES Then
                    gnGuiPartTableValues = Rnd()
                    lcSQLSTring = lcSQLSTring & gcGuiPartTable & gnGuiPartTableValues
                    Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "lcSQLSTring :" & lcSQLSTring)
                    lcSQLSTring = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLSTring, "GuiPart")
                    Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "lcSQLSTring :" & lcSQLSTring)
                End If

                Dim lcErrorMessage As String = String.Empty
                loDS = clsGrid.foGetLayoutDetails(lcSQLSTring, gcClientCode, goclsCustomerServiceCCM, gaDbOwner(0), lcErrorMessage, gcEncrypteSql)
                ' The first two characters of the returned message are a status code and the rest
                ' is text; a message shorter than two characters throws into the Catch.
                If lcErrorMessage.Substring(0, 2) <> gcFunctionSuccess Then
                    XtraMessageBox.Show(lcErrorMessage.Substring(2), gcTSSCCM, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Only the first matching row is used; with none, the column keeps any expression
                ' it already had.
                If loDS.Rows.Count > 0 Then
                    grvwAuditBankDetails.Columns(lcColName).UnboundExpression = loDS.Rows(0)(gcDataExpression)
                End If
                ' The expression read after the editor closes is what gets stored, so the user's
                ' edits are included.
                grvwAuditBankDetails.ShowUnboundExpressionEditor(grvwAuditBankDetails.Columns(lcColName))
                Dim loArrayDetails As ArrayList = New ArrayList
                Dim lcExpressionvalue As String = grvwAuditBankDetails.Columns(lcColName).UnboundExpression
                ' A blank expression is replaced by gcEXPRESSION2 before it is saved.
                If lcExpressionvalue.Trim = vbNullString Then
                    lcExpressionvalue = gcEXPRESSION2
                End If

                ' Each entry is a prefix constant followed by its value; the first two entries are
                ' bare constants. The calc point comes from the loaded row, or is empty when no
                ' row was found.
                loArrayDetails.Add(gcVACREPORTDYNQUERY)
                loArrayDetails.Add(gcVEchtml)
                loArrayDetails.Add(gcVacColRepId & gcSLGJ)
                loArrayDetails.Add(gcVColClientcode & gcClientCode.ToUpper)
                loArrayDetails.Add(gcVColReportname & lcColName.ToUpper)
                loArrayDetails.Add(gcVColReportemaxcaption & grvwAuditBankDetails.Columns(lcColName).Caption)
                loArrayDetails.Add(gcVColReportExpression & lcExpressionvalue)
                loArrayDetails.Add(gcVColReportsummaryType & lcSummarytType)
                loArrayDetails.Add(gcVColReportLayoutname & moShortCutMenu.LayoutName)
                loArrayDetails.Add(gcVColfieldwidth & grvwAuditBankDetails.Columns(lcColName).Width)
                loArrayDetails.Add(gcVColCalcPoint & If(loDS.Rows.Count > 0, loDS.Rows(0)(gcVColexpcalcpoint), String.Empty))

                ' Uses the same two-character status convention. On success the remaining text is
                ' shown, the layout is saved to the same file, and the layout record is updated
                ' with report id 7 and moShortCutMenu's layout name and default flag.
                Dim lcMessage As String = clsGrid.PfnCreateInsertQuery(gcVACINSRTQUERYWITHSEQ, loArrayDetails, gcClientCode, goclsCustomerServiceCCM, gaDbOwner(0), 1)
                If lcMessage.Substring(0, 2) <> gcFunctionSuccess Then
                    XtraMessageBox.Show(lcMessage.Substring(2), gcTSSCCM, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim Message As DialogResult
                Message = XtraMessageBox.Show(lcMessage.Substring(2), gcTSSCCM, MessageBoxButtons.OK)

                grvwAuditBankDetails.SaveLayoutToXml(gcInitialPath & Me.Text & gcExt, OptionsLayoutBase.FullLayout)
                clsGrid.pfnUpdateLayoutDetails(7, Me.Text & gcExt, moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)

            End If
        Catch loEx As Exception
            pbExceptionHandling(loEx, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Uses each combo item's index as a grid column index: checked items fix that column to the
    ''' left and unchecked ones unfix it. For a checked item, the column whose caption matches the
    ''' item's text (ignoring case) moves to the visible position equal to the item's index. This
    ''' assumes the items follow the order of the grid's columns.
    ''' </summary>
    Private Sub chkCboFreezeColumn_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles chkCboFreezeColumn.CloseUp
        Dim lncolcount As Integer
        lncolcount = chkCboFreezeColumn.Properties.Items.Count - 1
        For ln = 0 To lncolcount
            If chkCboFreezeColumn.Properties.Items(ln).CheckState() = CheckState.Checked Then
                grvwAuditBankDetails.Columns(ln).Fixed = FixedStyle.Left
                Dim lnLoop As Integer
                For lnLoop = 0 To grvwAuditBankDetails.Columns.Count - 1
                    If grvwAuditBankDetails.Columns(lnLoop).Caption.Trim = chkCboFreezeColumn.Properties.Items(ln).ToString.Trim Then
                        grvwAuditBankDetails.Columns(lnLoop).VisibleIndex = ln
                    End If
                Next

            Else
                grvwAuditBankDetails.Columns(ln).Fixed = FixedStyle.None
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens FrmExpression 50 pixels right of and 100 below this form, bound to the grid view, as a
    ''' modal dialog. The result is ignored and the dialog is disposed once it closes.
    ''' </summary>
    Private Sub cmdColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdColour.Click
        Dim loExpress As FrmExpression = New FrmExpression
        loExpress.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        loExpress.ExpressionGridView = grvwAuditBankDetails
        Dim lnDupFile As DialogResult = loExpress.ShowDialog(Me)
        loExpress.Dispose()

    End Sub


    Private Sub cmdGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrid.Click
    End Sub

End Class
