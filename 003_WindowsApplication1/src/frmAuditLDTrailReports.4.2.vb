' Option Compare Text makes every = and Select Case string test in this file ignore case, which
' matters for the code comparisons, the "Yes" flag and the field-type names below. The handlers
' drive the audit report grid. They colour changed values, enable the account filter, and build
' the grid's context and layout menus. They add user-defined unbound columns, storing them through
' a query and a stored procedure, and freeze columns or run toolbar commands from keys. The column
' and layout handlers share moShortCutMenu and report code 7, so the menu, the column table, the
' procedure and the saved layout all refer to the same report.
Option Compare Text

Imports System.Xml
Imports System.Web
Imports DevExpress.XtraEditors

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Report Master Grid"
    'Formatting old codes and new codes appear in color red.
    Private Sub grvwAuditBankDetails_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvwAuditBankDetails.RowCellStyle
        Dim loException As Exception
        Dim lcOldCode As String
        Dim lcNewcode As String

        Try
            lcOldCode = ""
            lcNewcode = ""
            With grvwAuditBankDetails
                ' Only the code and date column pairs are styled; every other cell keeps its
                ' default appearance.
                If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                    lcOldCode = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                    lcNewcode = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                    ' Comparing a string with Nothing treats Nothing as empty, so this is a blank
                    ' check: a row turns red only when the new value is present and differs. For
                    ' example, old "AB01" and new "" stays black, and under Option Compare Text
                    ' old "AB01" and new "ab01" also stays black.
                    If (Not (lcNewcode.Trim() = Nothing)) Then
                        If (Not (lcOldCode = lcNewcode)) Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                Else
                    If e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then
                        lcOldCode = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                        lcNewcode = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                        If (Not (lcNewcode.Trim() = Nothing)) Then
                            If (Not (lcOldCode = lcNewcode)) Then
                                e.Appearance.ForeColor = Color.Red
                            End If
                        End If
                    End If
                End If

            End With

        Catch ex As Exception
            loException = ex 	'TASKID - 15019
            ' Any failure while reading the display text goes to CatchOperations instead of
            ' interrupting grid painting.
            Call CatchOperations(loException, Me)

        End Try
    End Sub

    Private Sub ccboReportType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccboReportType.LostFocus

        Try
            ' The account checkbox and code box are only changed when the first Show Details entry
            ' is selected; any other selection leaves their current Enabled state alone.
            If Me.ccboShowDetails.SelectedIndex = 0 Then
                If Me.ccboReportType.SelectedIndex = 0 Then
                    Me.nchkAccount.Enabled = False
                    Me.ctxtAccountCode.Enabled = False
                Else
                    Me.nchkAccount.Enabled = True
                    Me.ctxtAccountCode.Enabled = True
                End If

            End If

        Catch ex As Exception
            Dim loException As Exception
            loException = ex
            Call CatchOperations(loException, Me)
        End Try
    End Sub

    Private Sub frmAuditTrailLDReports_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When the form is maximized, the logo picture, panel and motto label on frmMenu are
        ' pushed behind other controls; minimized and normal states change nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
        End If
    End Sub


    Private Sub grvwAuditBankDetails_ShowGridMenu(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwAuditBankDetails.PopupMenuShowing
        Dim lcFileText As String = ""
        Dim loException As Exception
        ' The layout file name is the form caption plus ".xml", the same name the column handler
        ' saves to, so both write one file per form caption.
        lcFileText = Me.Text & ".xml"

        Try

            If grvwAuditBankDetails.Columns.Count > 0 Then
                ' For a row menu the shortcut menu gets the MDI parent, the from-date and the
                ' value in the first grid column of the clicked row as its client code.
                If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenu.pdReportDateProperty = dtxtDatefrom.DateTime
                    moShortCutMenu.pcClientCodeProperty = grvwAuditBankDetails.GetRowCellValue(e.HitInfo.RowHandle, grvwAuditBankDetails.Columns(0).FieldName)
                End If

            End If


            ' On the column header panel or column button, the full layout is written to the local
            ' output folder before fnCreateLayoutMenu builds the menu, so the file it is given
            ' reflects the grid as it currently stands.
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnPanel Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Then
                grvwAuditBankDetails.SaveLayoutToXml(gcLocalOutPutFolder & lcFileText, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = CStr(7) 'I - TASKID - 26303
                moShortCutMenu.pcXmlFileName = lcFileText
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(grvwAuditBankDetails, e.Menu)

            End If

        Catch ex As Exception
            loException = ex
            Call CatchOperations(loException, Me)
        End Try
    End Sub

    Private Sub moShortCutMenu_NewcolumnName(Column As String) Handles moShortCutMenu.NewcolumnName
        Dim lcFieldName As String = ""
        Dim lcFieldCaption As String = ""
        Dim lnwidth As Integer
        Dim lcEditable As String = ""
        Dim lcFieldType As String = ""
        Dim lcMstr As String
        Dim lcMsg As String = ""
        Dim larrFrmsg() As String
        Dim loException As Exception
        Dim listarr As ArrayList
        Dim ldtable As DataTable
        Dim lcexpresn As String

        Try
            ' Column is expected as name~caption~width~editable~type. Fewer than five parts, or a
            ' non-numeric width in CInt, throws, and the Catch reports it.
            If Column.ToString.Trim <> "" Then
                larrFrmsg = Split(Column, "~")
                lcFieldName = larrFrmsg(0).Trim
                lcFieldCaption = larrFrmsg(1).Trim
                lnwidth = CInt(larrFrmsg(2).Trim)
                lcEditable = larrFrmsg(3).Trim
                lcFieldType = larrFrmsg(4).Trim
                If grvwAuditBankDetails.Columns.ColumnByFieldName(lcFieldName) Is Nothing Then
                    grvwAuditBankDetails.Columns.AddField(lcFieldName)
                End If
                ' A VisibleIndex of 50 places the new column at or near the right end of the
                ' visible columns.
                grvwAuditBankDetails.Columns(lcFieldName).VisibleIndex = 50
                Select Case lcFieldType
                    Case "Decimal"
                        grvwAuditBankDetails.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(lcFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        ' The third format section blanks zero values: 12.5 shows "12.50", -3
                        ' shows "-3.00" and 0 shows as blank.
                        grvwAuditBankDetails.Columns(lcFieldName).DisplayFormat.FormatString = "#0.00;-#0.00;  "
                    Case "Integer"
                        grvwAuditBankDetails.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(lcFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwAuditBankDetails.Columns(lcFieldName).DisplayFormat.FormatString = "#0;-#0;  "
                    Case "Boolean"
                        grvwAuditBankDetails.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                    Case "String"
                        grvwAuditBankDetails.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select
                grvwAuditBankDetails.Columns(lcFieldName).Caption = lcFieldCaption
                grvwAuditBankDetails.Columns(lcFieldName).Width = lnwidth

                grvwAuditBankDetails.Columns(lcFieldName).Name = lcFieldName
                ' A Sum footer is only added for editable numeric columns, with two decimals for
                ' Decimal and none for Integer.
                If lcEditable = "Yes" Then
                    If lcFieldType = "Decimal" Or lcFieldType = "Integer" Then
                        grvwAuditBankDetails.Columns(lcFieldName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lcFieldType = "Decimal" Then
                            grvwAuditBankDetails.Columns(lcFieldName).SummaryItem.DisplayFormat = "{0:n2}"
                        Else
                            grvwAuditBankDetails.Columns(lcFieldName).SummaryItem.DisplayFormat = "{0:n0}"
                        End If
                    End If
                End If
                lcMsg = ""
                lcMsg = lcMsg & " Select tblCcmRptColumn.cColumnname as cColumnname,tblCcmRptColumn.cColumnexpression as cColumnExpression, "
                lcMsg = lcMsg & " tblCcmRptColumn.cColumntype as cColumnType,tblCcmRptColumn.cReportname as cReportname, "
                lcMsg = lcMsg & " tblCcmRptColumn.nColumnwidth as nColumnwidth,tblCcmRptColumn.nColumnsumm as nColumnsumm "
                lcMsg = lcMsg & " From tblCcmRptColumn tblCcmRptColumn "
                ' This looks up any expression already stored for this column name, report 7 and
                ' the current operator. Quotes are doubled so a name containing an apostrophe
                ' still forms valid SQL.
                lcMsg = lcMsg & " Where Trim(tblCcmRptColumn.cColumnName) = '" & Replace(lcFieldName.ToUpper, "'", "''") & "'"
                lcMsg = lcMsg & " and tblCcmRptColumn.nReportCode = 7 "
                lcMsg = lcMsg & " and tblCcmRptColumn.cOperatorcode = '" & Replace(gcUserId.ToUpper, "'", "''") & "'"
                lcMstr = String.Empty
                ldtable = LD_DataTable(lcMsg, gcUserId, gcUserPass, gcDataString(0), lcMstr)
                ' The returned status text begins with "99" on success, and the remainder is the
                ' message. A status shorter than two characters makes Substring throw into the
                ' Catch.
                If lcMstr.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcMstr.Substring(2), "LD CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If ldtable.Rows.Count > 0 Then
                    ' A stored expression pre-fills the column before the editor opens, so the
                    ' user edits the saved formula rather than starting empty.
                    grvwAuditBankDetails.Columns(lcFieldName).UnboundExpression = ldtable.Rows(0).Item("cColumnExpression")
                End If
                grvwAuditBankDetails.ShowUnboundExpressionEditor(grvwAuditBankDetails.Columns(lcFieldName))

                listarr = New ArrayList
                lcexpresn = grvwAuditBankDetails.Columns(lcFieldName).UnboundExpression
                ' A blank expression is replaced by two spaces before being passed on.
                If lcexpresn.Trim() = Nothing Then
                    lcexpresn = "  "
                End If
                ' Each entry holds four ¥-separated fields ending in the value passed. Report code
                ' 7 and the upper-cased operator and column name match the keys used in the lookup
                ' query above.
                listarr.Add("Oresult¥O¥C¥")
                listarr.Add("Imucat¥I¥C¥I")
                listarr.Add("InReportcode¥I¥N¥7")
                listarr.Add("IcOperatorcode¥I¥C¥" + gcUserId.ToUpper)
                listarr.Add("IcColumnname¥I¥C¥" & lcFieldName.ToUpper)
                listarr.Add("IcColumncaption¥I¥C¥" + grvwAuditBankDetails.Columns(lcFieldName).Caption)
                listarr.Add("IcColumnexpression¥I¥C¥" + lcexpresn)
                listarr.Add("IcColumntype¥I¥C¥" + lcFieldType)
                listarr.Add("IcReportname¥I¥C¥" & moShortCutMenu.LayoutName)
                listarr.Add("InColumnwidth¥I¥N¥" & grvwAuditBankDetails.Columns(lcFieldName).Width)
                ' The summary setting is carried over from the stored row when one was found;
                ' otherwise 0 is sent.
                listarr.Add("InColumnsumm¥I¥N¥" & If(ldtable.Rows.Count > 0, ldtable.Rows(0).Item("nColumnsumm"), 0))
                Dim lcRetStrMstr As String
                lcRetStrMstr = CStr(LD_ExecProcedure("ZENSATRO.SP_CcmAddreportcolumn", listarr, gcUserId, gcUserPass, gcDataString(0), 1))
                If lcRetStrMstr.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcRetStrMstr.Substring(2), "Add Column", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' Only after the procedure reports success is the layout saved locally and
                    ' then registered through LD_SaveLayOut under report 7 with the menu's current
                    ' layout name and default flag.
                    XtraMessageBox.Show(lcRetStrMstr.Substring(2), "Add Column", MessageBoxButtons.OK)
                    grvwAuditBankDetails.SaveLayoutToXml(gcLocalOutPutFolder & Me.Text & ".xml", DevExpress.Utils.OptionsLayoutBase.FullLayout)
                    LD_SaveLayOut(7, Me.Text & ".xml", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
                End If
            End If
        Catch ex As Exception
            loException = ex 	'TASKID - 15019
            Call CatchOperations(loException, Me)
        End Try
    End Sub


    Private Sub chkCboFreezeColumn_CloseUp(sender As Object, e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles chkCboFreezeColumn.CloseUp

        'Freeze the column on UI close Up
        Dim Index As Integer
        Dim FIndex As Integer

        ' Items in the freeze list are matched to grid columns by position, so item N fixes or
        ' unfixes grid column N. A checked item also moves any column whose caption equals the
        ' item text to visible position N.
        For Index = 0 To chkCboFreezeColumn.Properties.Items.Count - 1
            ' A CheckState of 1 is Checked; unchecked and indeterminate items both fall to the
            ' Else and unfix the column.
            If chkCboFreezeColumn.Properties.Items(Index).CheckState = 1 Then
                grvwAuditBankDetails.Columns(Index).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
                For FIndex = 0 To grvwAuditBankDetails.Columns.Count - 1
                    If grvwAuditBankDetails.Columns(FIndex).Caption.Trim = chkCboFreezeColumn.Properties.Items(Index).ToString.Trim Then
                        grvwAuditBankDetails.Columns(FIndex).VisibleIndex = Index
                    End If
                Next
            Else
                grvwAuditBankDetails.Columns(Index).Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
            End If

        Next

    End Sub

    Private Sub cmdColour_Click(sender As Object, e As EventArgs) Handles cmdColour.Click
        Dim frm As New FrmExpression
        ' The expression dialog opens 50 pixels right of and 100 pixels below this form's corner,
        ' works on this grid view, and is disposed once the modal call returns.
        frm.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        frm.ExpressionGridView = grvwAuditBankDetails
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub cmdGrid_Click(sender As Object, e As EventArgs) Handles cmdGrid.Click
    End Sub

    Private Sub frmAuditTrailLDReports_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks for confirmation before clearing the form. This test runs before the
            ' Ctrl test, so Ctrl+Escape shows the clear prompt first and then closes the form.
            If (e.KeyCode = Keys.Escape) Then
                If (XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    Call clearform()
                End If
            End If

            If e.Control Then
                ' A KeyValue of 27 is the Escape key.
                If (e.KeyValue = 27) Then
                    Me.Close()
                    Exit Sub
                ElseIf (e.KeyCode = Keys.E) Then
                    cmdExit.Focus()
                    Call cmdExit_Click(sender, e)
                    Exit Sub
                ElseIf (e.KeyCode = Keys.G) Then
                    cmdGrid.Focus()
                    Call cmdGrid_Click(sender, e)
                    Exit Sub
                ElseIf (e.KeyCode = Keys.R) Then
                    cmdRefresh.Focus()
                    Call cmdRefresh_Click(sender, e)
                    Exit Sub
                ElseIf (e.KeyCode = Keys.L) Then
                    cmdColour.Focus()
                    Call cmdColour_Click(sender, e)
                    Exit Sub
                ElseIf (e.KeyCode = Keys.C) Then
                    cmdExcel.Focus()
                    Call cmdExcel_Click(sender, e)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Dim loException As Exception
            loException = ex
            Call CatchOperations(loException, Me)
        End Try
    End Sub


#End Region

End Class
