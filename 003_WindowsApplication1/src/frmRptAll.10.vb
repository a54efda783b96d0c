' Adds user-defined calculated columns to the main grid and applies appearance schemes to it. A
' shortcut-menu request arrives as one delimited string. The handler parses it, adds or reuses the
' column, and sets its type, format and summary. It then loads a stored expression from the
' database and lets the user edit it. Finally it saves the definition through a server process,
' writes the grid layout to disk and records an audit entry. Scheme loading uses the shared
' conditionFomating field on grConMain's main view, and only runs once ForceInitialize has run and
' the view has a data source.
Option Compare Text

Imports DevExpress.Data
Imports System.Text
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPrinting
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Microsoft.Win32

Imports DevExpress.Export
Imports DevExpress.XtraPrinting.Native
Imports System.Xml.Linq
Imports CCMService
Imports CCMService.Common

Imports System.CodeDom.Compiler

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    ''Shortcut Menu
    ''' <summary>
    ''' Handles a new calculated column from the shortcut menu. A blank request does nothing. Any
    ''' failure below goes to ErrorFound, so a partly configured column can stay in the grid.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal columnName As String) Handles moShortCutMenu.NewcolumnName
        Dim mFieldCaption As String = ""
        Dim mColName As String = ""
        Dim mColWidth As Integer
        Dim mFieldFormat As String = ""
        Dim mFieldAlignment As String = ""
        Dim mUnboundType As String = ""
        Dim mSQL As String = ""

        Try
            ' A Nothing argument raises an exception on ToString here, and the Catch passes it to
            ' ErrorFound.
            If Trim(columnName.ToString) = "" Then
                Exit Try
            Else
                Dim mstr() As String
                ' Option Compare Text makes the delimiter match case-insensitive, and a limit of
                ' -1 keeps every part. At least five parts are read: name, caption, width,
                ' alignment and type. Fewer parts, or a width that CInt rejects, throws before the
                ' grid is touched. A width part of " 120 " trims to 120.
                mstr = Split(columnName, StringTable.GetString(742841), -1, CompareMethod.Text)
                mColName = mstr(0).Trim
                mFieldCaption = mstr(1).Trim
                mColWidth = CInt(mstr(2).Trim)
                mFieldAlignment = mstr(3).Trim
                mUnboundType = mstr(4).Trim

                ' ColumnByFieldName returns Nothing for an unknown field, so the TypeOf test fails
                ' and the column is added. A repeated name reuses and reconfigures the existing
                ' column.
                If Not TypeOf grvwmain.Columns.ColumnByFieldName(mColName) Is GridColumn Then
                    Dim oGrid As GridColumn
                    oGrid = grvwmain.Columns.AddField(mColName)
                End If
                ' The high visible index shows the column after the existing visible columns.
                grvwmain.Columns(mColName).VisibleIndex = 50
                Dim odt As DataTable
                Dim xAction As String
                Dim xmyBindList As ArrayList
                Dim oStr As String
                ' Because of Option Compare Text, these cases match regardless of letter case. A
                ' type matching none of the four leaves UnboundType and DisplayFormat as they
                ' were.
                Select Case mUnboundType
                    Case StringTable.GetString(1131581)
                        grvwmain.Columns(mColName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwmain.Columns(mColName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwmain.Columns(mColName).DisplayFormat.FormatString = StringTable.GetString(1807926)
                    Case StringTable.GetString(1131596)
                        grvwmain.Columns(mColName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwmain.Columns(mColName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwmain.Columns(mColName).DisplayFormat.FormatString = StringTable.GetString(1807957)
                    Case StringTable.GetString(1131624)
                        grvwmain.Columns(mColName).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                    Case StringTable.GetString(1131611)
                        grvwmain.Columns(mColName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select
                grvwmain.Columns(mColName).Caption = mFieldCaption
                grvwmain.Columns(mColName).Width = mColWidth
                grvwmain.Columns(mColName).Name = mColName

                ' A Sum summary is added only when the alignment matches and the type is one of
                ' the two decimal kinds. Each decimal kind gets its own summary format, as it does
                ' for display.
                If mFieldAlignment = StringTable.GetString(1130612) Then
                    If mUnboundType = StringTable.GetString(1131581) Or mUnboundType = StringTable.GetString(1131596) Then
                        grvwmain.Columns(mColName).SummaryItem.SummaryType = SummaryItemType.Sum
                        If mUnboundType = StringTable.GetString(1131581) Then
                            grvwmain.Columns(mColName).SummaryItem.DisplayFormat = StringTable.GetString(1800219)
                        Else
                            grvwmain.Columns(mColName).SummaryItem.DisplayFormat = StringTable.GetString(1800232)
                        End If
                    End If
                End If
                ' The column name and user group are upper-cased and their single quotes doubled,
                ' so a value such as O'NEIL goes in as O''NEIL and stays inside its literal.
                mSQL = ""
                mSQL = mSQL & StringTable.GetString(1800245)
                mSQL = mSQL & StringTable.GetString(1800461)
                mSQL = mSQL & StringTable.GetString(1800639)
                mSQL = mSQL & StringTable.GetString(1800819)
                mSQL = mSQL & StringTable.GetString(1800896) & Replace(mColName.ToUpper(), "'", "''") & StringTable.GetString(4414)
                mSQL = mSQL & StringTable.GetString(1800985)
                mSQL = mSQL & StringTable.GetString(1801060) & Replace(UserGroup.ToUpper(), "'", "''") & StringTable.GetString(4414)

                Dim lVersion As String = String.Empty

                ' When the connection flag matches, a value from Rnd (0 or more, below 1) is
                ' appended before encryption, so it is encrypted with the statement. The statement
                ' is logged before and after EncryptSql.
                If ConnectToOracleENT = StringTable.GetString(38015) Then
                    Random_Number = Rnd()
                    mSQL = mSQL + StringTable.GetString(38018) + Random_Number
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38023) + mSQL)
                    mSQL = CommonCryptoEngine.EncryptSql(mSQL, StringTable.GetString(38056))
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38089) + mSQL)
                End If
                odt = ConnectionDAL.GetDataTable(mSQL, UserGroup, UserCode, SystemDbNames(0), lVersion, ConnectToOracleENT)
                ' The first two characters of lVersion carry a status code, and the rest is the
                ' message shown when the code does not match. On failure nothing is saved, but the
                ' column stays configured in the grid.
                If lVersion.Substring(0, 2) <> StringTable.GetString(2104) Then
                    Dim x As DialogResult
                    x = XtraMessageBox.Show(lVersion.Substring(2), StringTable.GetString(1127371) + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If


                ' Only the first row's expression is used. With no rows, the column keeps whatever
                ' expression it already had.
                If odt.Rows.Count > 0 Then grvwmain.Columns(mColName).UnboundExpression = odt.Rows(0)(StringTable.GetString(1133618))

                grvwmain.ShowUnboundExpressionEditor(grvwmain.Columns(mColName))
                xmyBindList = New ArrayList
                ' The expression is read back after the editor closes, so any edits the user made
                ' are the ones saved.
                xAction = grvwmain.Columns(mColName).UnboundExpression
                ' In Visual Basic a String compared with Nothing equals the empty string, so a
                ' blank or whitespace-only expression gets a default text before saving.
                If xAction.Trim = Nothing Then xAction = StringTable.GetString(1596445)
                xmyBindList.Add(StringTable.GetString(1891))
                xmyBindList.Add(StringTable.GetString(1132252))
                xmyBindList.Add(StringTable.GetString(1801137))
                xmyBindList.Add(StringTable.GetString(1132312) + UserGroup.ToUpper())
                xmyBindList.Add(StringTable.GetString(1132351) + mColName.ToUpper())
                xmyBindList.Add(StringTable.GetString(1132386) + grvwmain.Columns(mColName).Caption)
                xmyBindList.Add(StringTable.GetString(1132427) + xAction)
                xmyBindList.Add(StringTable.GetString(1132474) + mUnboundType)
                xmyBindList.Add(StringTable.GetString(1132509) + moShortCutMenu.LayoutName)
                ''Width
                xmyBindList.Add(StringTable.GetString(1132544) + CStr(grvwmain.Columns(mColName).Width))
                ' The second value comes from the same first row, or is empty when the query
                ' returned no rows.
                xmyBindList.Add(StringTable.GetString(1801174) & If(odt.Rows.Count > 0, odt.Rows(0)(StringTable.GetString(1801209)), String.Empty))
                oStr = ConnectionDAL.RunProcess(StringTable.GetString(1801232), xmyBindList, UserGroup, UserCode, SystemDbNames(0), 1)
                ' RunProcess uses the same two-character status convention. A failure exits before
                ' the layout file and the audit entry are written.
                If oStr.Substring(0, 2) <> StringTable.GetString(2104) Then
                    Dim x As DialogResult
                    x = XtraMessageBox.Show(oStr.Substring(2), StringTable.GetString(1127371) + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                Dim y As DialogResult
                ' On success the server's message is still shown before the layout is saved.
                y = XtraMessageBox.Show(oStr.Substring(2), StringTable.GetString(1127371) + Me.Text, MessageBoxButtons.OK)

                ' The layout is written only after the server accepts the definition. The file
                ' sits under WorkingDirectory and its name includes the form caption.
                grvwmain.SaveLayoutToXml(WorkingDirectory + StringTable.GetString(63866) + Me.Text + StringTable.GetString(131033), OptionsLayoutBase.FullLayout)

                ConnectionDAL.CreateAuditTrail(7, Me.Text + StringTable.GetString(1801287), moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try

    End Sub

#Region "AllowFormatting"
    ''' <summary>
    ''' Holds the appearance schemes that both methods below apply to grConMain's main view.
    ''' </summary>
    Private conditionFomating As DevExpress.XtraGrid.Design.XAppearances

    Private Sub cboStyleFormats_EditValueChanged(sender As Object, e As EventArgs) Handles cboStyleFormats.EditValueChanged
        ' ForceInitialize has the grid create its view first, so the DataSource check reflects the
        ' current binding. With no data source, the scheme is not applied.
        grConMain.ForceInitialize()

        If grConMain.MainView.DataSource IsNot Nothing Then
            conditionFomating.LoadScheme(cboStyleFormats.Text, grConMain.MainView)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Reads the stored default scheme name, shows it in cboStyleFormats and applies it to the
    ''' grid. Any failure is reported through ErrorFound, and the current scheme stays as it was.
    ''' </summary>
    Private Sub GetDefaultLayout()
        Try
            Dim dt As New DataTable
            Dim sqlstmt As String = ""
            Dim errormsg As String = ""

            sqlstmt = ""
            sqlstmt = sqlstmt & StringTable.GetString(6332316)
            If ConnectToOracleENT = StringTable.GetString(38015) Then
                Random_Number = Rnd()
                sqlstmt = sqlstmt + StringTable.GetString(38018) + Random_Number
                Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38023) + sqlstmt)
                sqlstmt = CommonCryptoEngine.EncryptSql(sqlstmt, StringTable.GetString(38056))
                Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38089) + sqlstmt)
            End If

            dt = ExecQuery(sqlstmt, ConnectToOracleENT)
            ' ExecQuery can return Nothing or an empty table. Either way the combo box and grid
            ' are left unchanged.
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Only the first row is used, and its value is trimmed before it becomes the
                    ' scheme name passed to LoadScheme.
                    cboStyleFormats.Text = dt.Rows(0)(StringTable.GetString(6332419)).ToString.Trim
                    grConMain.ForceInitialize()
                    If grConMain.MainView.DataSource IsNot Nothing Then
                        conditionFomating.LoadScheme(cboStyleFormats.Text, grConMain.MainView)
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

End Class
