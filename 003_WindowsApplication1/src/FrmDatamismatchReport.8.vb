' Runs a DevExpress report form built around one grid view, moDRGridView, with shortcut menu state
' shared through moShortCutMenu. A right-click on a column header prepares the layout menu, and
' that menu's NewcolumnName event adds or reshapes an unbound column. The new column step looks up
' any stored formula in SYS_BROWSECAT, lets the user edit the expression, writes the definition
' back and saves the grid layout. Option Compare Text makes every = and <> string comparison in
' this file case-insensitive, including the "S|" status checks and the "Sum" or "Numeric"
' keywords.
Option Compare Text

Imports WindowsApplication1.BusinessLogics


Partial Public Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set only when the user answers Yes in FrmDatamisssMatchReport_Close.
    ''' </summary>
    Private mbIsPreviousSaved As Boolean

    ''' <summary>
    ''' Every handler here dereferences this view without a null check, so it must be assigned
    ''' before grid or menu events fire.
    ''' </summary>
    Dim moDRGridView As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Releases a COM object and ignores any failure, then forces a collection in every case;
    ''' because o is ByVal, assigning Nothing clears only the local parameter.
    ''' </summary>
    Private Sub NAR(ByVal o As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
            o = Nothing
        Catch ex As Exception
            o = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' The form closes only on a Yes answer; a No leaves it open and the menu state untouched.
    ''' </summary>
    Private Sub FrmDatamisssMatchReport_Close()
        Try
            If (DevExpress.XtraEditors.XtraMessageBox.Show("Do you want Print the Report?", "DatamismatchReport - " & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
                mbIsPreviousSaved = True
                frmMain.mnuDatamissmatchReport.Enabled = True
                frmMain.mnuDatamissmatchReport.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the option text equals glbAgeTo or glbAgefrom; focusing sCodeName turns on a
    ''' check editor and editing, and any other column makes the whole view read-only until
    ''' sCodeName is focused again.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)

        If cmbOption.Text = glbAgeTo Or cmbOption.Text = glbAgefrom Then
            If e.FocusedColumn.FieldName = "sCodeName" Then
                moDRGridView.Columns("sCodeName").ColumnEdit = RepositoryItemCheckEdit1
                moDRGridView.OptionsBehavior.Editable = True
                moDRGridView.Columns("sCodeName").OptionsColumn.AllowEdit = True
            Else
                moDRGridView.OptionsBehavior.Editable = False
            End If

        End If
    End Sub


    Private Sub moDRGridView_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        Dim lcGridName As String = ""
        ' Example: a caption of "Datamismatch Report" becomes "Datamismatch", giving
        ' "Datamismatch.xml".
        lcGridName = Me.Text.Replace("Report", "").Trim & ".xml"
        Try
            If moDRGridView.Columns.Count > 0 Then
                Select Case (e.MenuType)
                    Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Row
                        moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                        ' For a row menu, the value in the first grid column of the clicked row
                        ' becomes the client code.
                        moShortCutMenu.pcClientCodeProperty = moDRGridView.GetRowCellValue(e.HitInfo.RowHandle, moDRGridView.Columns(0).FieldName)
                End Select
            End If
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnFilterButton _
                Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Then
                ' The spaces are replaced only inside the file name: "Data Mismatch.xml" is saved
                ' as gLayoutPath & " DataReportMismatch.xml"; the separator after gLayoutPath
                ' stays.
                moDRGridView.SaveLayoutToXml(gLayoutPath & " " & lcGridName.Replace(" ", "Report"), DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                ' Report id 7 is the same id later passed to LoadSrvtoServerLocal when a column is
                ' saved.
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = lcGridName
                moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = moDRGridView
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(moDRGridView, e.Menu)

            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' pColumnPara holds "field;caption;width;type;calc", for example "Amt;Amount;80;Sum;Currency";
    ''' fewer than five parts or a non-numeric width raises an exception that the Catch reports.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal pColumnPara As String) Handles moShortCutMenu.NewcolumnName
        Dim lcFieldName As String = ""
        Dim lcCaptionName As String = ""
        Dim lcType As String = ""
        Dim lnWidth As Integer
        Dim lcCalculate As String = ""
        Dim lcGetBrowse As String = ""
        Try
            If pColumnPara.ToString.Trim <> "" Then
                Dim lacColumnDetail() As String = Split(pColumnPara, ";")
                lcFieldName = lacColumnDetail(0).Trim
                lcCaptionName = lacColumnDetail(1).Trim
                lnWidth = lacColumnDetail(2).Trim
                lcType = lacColumnDetail(3).Trim
                lcCalculate = lacColumnDetail(4).Trim
                ' An existing column with that field name is reused and reformatted rather than
                ' duplicated.
                If moDRGridView.Columns.ColumnByFieldName(lcFieldName) Is Nothing Then
                    Dim loCol As DevExpress.XtraGrid.Columns.GridColumn = moDRGridView.Columns.AddField(lcFieldName)
                End If
                moDRGridView.Columns(lcFieldName).VisibleIndex = 50
                ' A calc value outside these four cases leaves the column's UnboundType as it was.
                Select Case (lcCalculate)
                    Case "Numeric"
                        moDRGridView.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        moDRGridView.Columns(lcFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        moDRGridView.Columns(lcFieldName).DisplayFormat.FormatString = gStrVBNumericFormat
                    Case "Currency"
                        moDRGridView.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        moDRGridView.Columns(lcFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        moDRGridView.Columns(lcFieldName).DisplayFormat.FormatString = gStrVBCurrencyFormat
                    Case "Boolean"
                        moDRGridView.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                    Case "String"
                        moDRGridView.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.String

                End Select
                moDRGridView.Columns(lcFieldName).Caption = lcCaptionName
                moDRGridView.Columns(lcFieldName).Width = lnWidth
                moDRGridView.Columns(lcFieldName).Name = lcFieldName
                ' A summary is added only for a Sum column of Numeric or Currency kind, using the
                ' matching global format wrapped as "{0:format}".
                If lcType = "Sum" Then
                    If lcCalculate = "Numeric" Or lcCalculate = "Currency" Then
                        moDRGridView.Columns(lcFieldName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lcCalculate = "Numeric" Then
                            moDRGridView.Columns(lcFieldName).SummaryItem.DisplayFormat = "{0:" & gStrVBNumericFormat & "}"
                        Else
                            moDRGridView.Columns(lcFieldName).SummaryItem.DisplayFormat = "{0:" & gStrVBCurrencyFormat & "}"
                        End If
                    End If
                End If
                lcGetBrowse = ""
                lcGetBrowse = lcGetBrowse & vbCrLf & "SELECT"
                lcGetBrowse = lcGetBrowse & vbCrLf & "*"
                lcGetBrowse = lcGetBrowse & vbCrLf & "FROM SYS_BROWSECAT"
                lcGetBrowse = lcGetBrowse & vbCrLf & "WHERE"
                ' Apostrophes are doubled so the field and module names stay inside their SQL
                ' string literals.
                lcGetBrowse = lcGetBrowse & vbCrLf & "BROWSECODE ='" & lcFieldName.ToUpper.Replace("'", "''") & "'"
                lcGetBrowse = lcGetBrowse & vbCrLf & "AND"
                lcGetBrowse = lcGetBrowse & vbCrLf & "BROWSENAME ='" & gModuleName.ToUpper.Replace("'", "''") & "'"
                If gServerType = "SQL" Then
                    Dim laRandomBytes(3) As Byte
                    Using loRandom As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                        loRandom.GetBytes(laRandomBytes)
                    End Using
                    ' The top 24 bits of four random bytes are scaled into [0,1); a raw value of
                    ' 0x80000000 shifts to 8388608, and 8388608 / 16777216 gives "0.5". Appended
                    ' after "--", the token becomes a trailing SQL comment and leaves the query's
                    ' meaning unchanged.
                    gQueryToken = CStr(CSng((BitConverter.ToUInt32(laRandomBytes, 0) >> 8) / 16777216.0))
                    lcGetBrowse = lcGetBrowse & "--" & gQueryToken
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query to check the browse " & lcGetBrowse)
                    lcGetBrowse = CCMService.Common.CommonCryptoEngine.EncryptSql(lcGetBrowse, "")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query " & lcGetBrowse)
                End If
                Dim lcBrowseTablename As String = String.Empty
                Dim loDtBrowse As DataTable = LoadSrvDatatable(lcGetBrowse, gModuleName, gconnectionstringclient, gLicenseInfo(0), lcBrowseTablename, gServerType)
                ' LoadSrvDatatable fills lcBrowseTablename with a status that starts with "S|" on
                ' success; otherwise the text after the prefix is shown and the column is not
                ' saved.
                If lcBrowseTablename.Substring(0, 2) <> "S|" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcBrowseTablename.Substring(2), "Extract Master Data - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                ' When a stored row exists, its first UNBOUNDFORMULA preloads the expression the
                ' user is about to edit.
                If loDtBrowse.Rows.Count > 0 Then
                    moDRGridView.Columns(lcFieldName).UnboundExpression = loDtBrowse.Rows(0)("UNBOUNDFORMULA")
                End If
                ' The expression is read back after the editor, so the saved definition reflects
                ' the user's edits.
                moDRGridView.ShowUnboundExpressionEditor(moDRGridView.Columns(lcFieldName))
                Dim lconcol As New ArrayList()
                Dim lcExpression As String = moDRGridView.Columns(lcFieldName).UnboundExpression
                ' An empty expression is stored as the literal text "Expression".
                If lcExpression.Trim = vbNullString Then
                    lcExpression = "Expression"
                End If
                ' The first three entries carry no value, while the rest are name=value pairs
                ' built from the column as it now stands.
                lconcol.Add("SLNO")
                lconcol.Add("CODE")
                lconcol.Add("DESC")
                lconcol.Add("Screen=" & gModuleName.ToUpper)
                lconcol.Add("BROWSECODE=" & lcFieldName.ToUpper)
                lconcol.Add("BROWSENAME=" & moDRGridView.Columns(lcFieldName).Caption)
                lconcol.Add("Expression=" & lcExpression)
                lconcol.Add("Type=" & lcCalculate)
                lconcol.Add("MIPath=" & moShortCutMenu.LayoutName)
                lconcol.Add("FieldWidth=" & CStr(moDRGridView.Columns(lcFieldName).Width))
                lconcol.Add("UNBOUNDFORMULA=" & If(loDtBrowse.Rows.Count > 0, loDtBrowse.Rows(0)("UNBOUNDFORMULA"), String.Empty))
                Dim lcResult As String = CStr(InsertSrvRecord("SYS_BROWSECAT", lconcol, gModuleName, gconnectionstringclient, gLicenseInfo(0), 1))
                ' A message is shown either way; the layout is saved and synced only when the
                ' insert status begins with "S|".
                If lcResult.Substring(0, 2) <> "S|" Then
                    Dim ldr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "Extract Master Data - " & Me.Text, MessageBoxButtons.OK)
                    Return
                Else
                    Dim ldr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "Extract Master Data - " & Me.Text, MessageBoxButtons.OK)
                    ' This layout path uses the raw form caption, unlike the space-replaced name
                    ' built in the popup handler.
                    moDRGridView.SaveLayoutToXml(gLayoutPath & " " & Me.Text & ".xml", DevExpress.Utils.OptionsLayoutBase.FullLayout)
                    Dim lcInsertTrn As Boolean = LoadSrvtoServerLocal(7, Me.Text & "Report", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
                End If
            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
