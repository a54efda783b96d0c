' Lets the user tick fields listed in the mdifield table, give each a condition and one or two
' filter values, and then opens a common browse form on a stored-procedure call built from those
' choices. Loading fills the selection grid and prepares the lookup, date and text editors.
' ShowingEditor then decides which cells can be edited and swaps in the editor that matches each
' row's CDATATYPE. The OK handler reads the ticked rows twice, once for their distinct table names
' and once for their column conditions, and passes both as quoted arguments of CALL
' MDITableBrowseStatic. A non-empty result from the browse form is copied to pcBrowRetString and
' closes this form. Option Compare Text makes the string = tests below case-insensitive, so a
' condition stored as "between" still matches "Between".
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports CCMSERVICE.Common
Public Class FrmCMBrowseCriteria
    Public pcBrowQuery As String
    ''' <summary>
    ''' Keeps its previous value unless the browse form hands back a non-empty string, which is
    ''' copied here just before this form closes.
    ''' </summary>
    Public pcBrowRetString As String
    Public pcBrowFormCap As String
    Public pcBrowseInputString As String
    Public pcColWidth As String
    Public pnNetPosition As String
    Public mbmultivalue As Boolean
    ''' <summary>
    ''' These four editors are created once per form and set up by fillrepoconditiongrid.
    ''' ShowingEditor assigns one of them to the filter columns according to the row's CDATATYPE.
    ''' </summary>
    Dim Repdatemodi As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim ReplueA As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Dim ReplueData As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Dim Repluetext As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' fillSelectgrid ends by calling fillrepoconditiongrid, so every editor is prepared before any
    ''' cell can be edited.
    ''' </summary>
    Private Sub FrmCommonRef_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        fillSelectgrid()

    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim pcBrowse As New FrmCommonBrowse
        Dim lcF As New LDcommonFunctions

        Dim lccheckcond As String = ""

        Dim lcconversion As String = ""

        Dim lcReplaceCon As String = ""
        Dim lcCheckRepconvert As String = ""
        Me.CenterToScreen()
        Try
            ' CloseEditor commits the cell still being edited, so a value just typed is included
            ' when the rows are read below.
            grVwSelect.CloseEditor()
            Dim valid As Boolean = grVwSelect.ValidateEditor

            ' The table list starts with "-99", so no name can ever match at index 0. IndexOf then
            ' returns -1 for a new name and 3 or more for one already listed, which is why "<= 0"
            ' means not yet seen. Example: ticked rows on tables A, B, A give "-99 A B" and " and
            ' A = ? and B = ?".
            lcCheckRepconvert = "-99"
            lcReplaceCon = " "
            For lnI As Integer = 0 To grVwSelect.RowCount - 1
                ' A row counts as ticked only when NSELECTION reads as the number 1. The empty
                ' value loaded by fillSelectgrid gives Val 0.
                If Val(grVwSelect.GetRowCellValue(lnI, "NSELECTION").ToString.Trim) = 1 Then
                    If (lcCheckRepconvert & " ").IndexOf(" " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & " ", StringComparison.OrdinalIgnoreCase) <= 0 Then
                        lcCheckRepconvert = lcCheckRepconvert & " " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim
                        lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & " = ?"
                    End If
                End If
            Next

            ' This second pass appends one column condition per ticked row. A "Between" row with
            ' no first value adds nothing. Any condition not matched by the branches below, such
            ' as "Not Equal To" on a date row, also adds nothing.
            For lnI As Integer = 0 To grVwSelect.RowCount - 1
                If Val(grVwSelect.GetRowCellValue(lnI, "NSELECTION").ToString.Trim) = 1 Then
                    If grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "Between" AndAlso _
                        grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1").ToString.Trim = "" Then
                    ElseIf grVwSelect.GetRowCellValue(lnI, "CDATATYPE").ToString.Trim = "D" Then
                        ' For date rows an empty condition means "on or after", and "Between" with
                        ' no second value falls back to the same >= test. DateFilterText supplies
                        ' the quoted date and throws for text that is not a date.
                        If grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "" Then
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " >= " + DateFilterText(grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1")) & ""
                        ElseIf grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "Between" AndAlso _
                            Convert.ToString(grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE2")).Trim = "" Then
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " >= " + DateFilterText(grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1")) & ""
                        ElseIf grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "Between" Then
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " between " + DateFilterText(grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1")) & " and " & DateFilterText(grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE2")) & ""
                        ElseIf grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "Equal To" Then
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " = " + DateFilterText(grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1")) & ""
                        End If
                    Else
                        ' Other types compare the trimmed text in single quotes, with embedded
                        ' quotes doubled so the value stays one literal.
                        If grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "" Then
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " >= '" + grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1").ToString.Trim.Replace("'", "''") + "'"
                        ElseIf grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "Between" Then
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " between '" + grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1").ToString.Trim.Replace("'", "''") + "' and '" + grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE2").ToString.Trim.Replace("'", "''") + "'"
                        ElseIf grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "Equal To" Then
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " = '" + grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1").ToString.Trim.Replace("'", "''") + "'"
                        ElseIf grVwSelect.GetRowCellValue(lnI, "CCONDITION").ToString.Trim = "Not Equal To" Then
                            ' "Not Equal To" is a pattern test in which spaces become wildcards.
                            ' "AB CD" gives not like '%AB%CD%', which excludes any value
                            ' containing AB followed later by CD.
                            lcReplaceCon += " and " & grVwSelect.GetRowCellValue(lnI, "CTABLENAME").ToString.Trim & "." & grVwSelect.GetRowCellValue(lnI, "CCOLUMNNAME").ToString.Trim & _
                            " not like '%" + grVwSelect.GetRowCellValue(lnI, "CFILTERVALUE1").ToString.Trim.Replace(" ", "%").Replace("'", "''") + "%'"
                        End If
                    End If
                End If
            Next

            lcconversion = ""
            ' Six empty arguments come first, and a seventh when system parameter 16 is "True".
            ' After them come the table list and the condition text, each as a quoted string, then
            ' the closing parenthesis.
            lcconversion += "CALL MDITableBrowseStatic"
            lcconversion += "('' "
            lcconversion += ",''"
            lcconversion += ",''"
            lcconversion += ",''"
            lcconversion += ",''"
            lcconversion += ",''"
            If gcSysParameters(16) = "True" Then
                lcconversion += ",''"
            End If
            ' Both strings are sent as quoted literals, so their quotes are doubled once more. A
            ' value O'B is = 'O''B' in the condition and = ''O''''B'' inside the CALL text, which
            ' the call reads back as the original condition.
            lcconversion += ",'" & lcCheckRepconvert.Replace("'", "''") & "'"
            lcconversion += ",'" & lcReplaceCon.Replace("'", "''") & "')"


            With pcBrowse

                .pcBrowFormCap = pcBrowFormCap
                .pcColWidth = "130"
                .pcBrowQuery = lcconversion
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowseInputString = pcBrowseInputString

                ' ShowDialog blocks until the browse form closes, and only then is its
                ' pcBrowRetString read.
                .ShowDialog(Me)
            End With
            ' An empty result leaves this form open, so the criteria can be changed and OK pressed
            ' again. The browse form is disposed in both cases.
            If pcBrowse.pcBrowRetString <> String.Empty Then
                pcBrowRetString = pcBrowse.pcBrowRetString
                Me.Close()
            End If
            pcBrowse.Dispose()


        Catch ex As Exception
            ' Any failure, including a bad date from DateFilterText, is reported and the form
            ' stays open.
            DisplayError(ex, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' A date value is written as dd/MM/yyyy; text keeps only the part before any time. TryParse only
    ''' checks that it reads as a date and the text is returned in single quotes. A failed parse throws,
    ''' and the caller's Catch reports it.
    ''' </summary>
    Private Function DateFilterText(ByVal value As Object) As String
        If TypeOf value Is Date Then Return "'" & CDate(value).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "'"
        Dim lcText As String = Convert.ToString(value).Trim
        ' The text is cut at its first space, so a value carrying a time part keeps only its date
        ' text. A leading space cannot occur because the text was already trimmed.
        If lcText.IndexOf(" ") > 0 Then lcText = lcText.Substring(0, lcText.IndexOf(" "))
        Dim ldDate As Date
        ' Parsing follows the current culture, while Date values above are written in the
        ' invariant dd/MM/yyyy form.
        If Not Date.TryParse(lcText, ldDate) Then
            Throw New FormatException("Invalid date value: " & lcText)
        End If
        Return "'" & lcText & "'"
    End Function
    Private Sub fillSelectgrid()
        Try
            Dim dataSet As DataTable
            Dim lsqlquery As String = ""
            Dim lccond As String = ""
            ' NSELECTION is cast to an empty one-character nvarchar, so every row starts unticked
            ' and the column holds editable text. ShowingEditor treats an empty value as not
            ' selected.
            lsqlquery = "select cast('' as nvarchar(1)) as NSELECTION"
            lsqlquery += ",CFIELDNAME,CCOLUMNNAME"
            lsqlquery += ",CTABLENAME,CCONDITION"
            lsqlquery += ",CDATATYPE"
            lsqlquery += " FROM mdifield"
            dataSet = goCOMMONDB.ExecuteQuery(lsqlquery, gConStr, gnCommandTimeOut, gcDatabaseType(0), lccond, Nothing)
            ' The grid is bound only when mdifield returns rows. An empty result leaves the grid
            ' unbound, but the editors are still set up below.
            If Not dataSet Is Nothing Then
                If dataSet.Rows.Count > 0 Then
                    grConSelect.DataSource = dataSet
                    ' The name columns come from mdifield and cannot be changed; the other columns
                    ' stay editable.
                    grvwSelect.Columns("CFIELDNAME").OptionsColumn.AllowEdit = False
                    grVwSelect.Columns("CCOLUMNNAME").OptionsColumn.AllowEdit = False
                    grVwSelect.Columns("CTABLENAME").OptionsColumn.AllowEdit = False
                End If
            End If
            fillrepoconditiongrid()
        Catch ex As Exception
            DisplayError(ex, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' This loads the sources for the lookup editors used by ShowingEditor. Each query's result is
    ''' bound only when it has rows; otherwise that editor keeps no data source.
    ''' </summary>
    Private Sub fillrepoconditiongrid()
        Dim dataSet As DataTable
        Dim lsqlquery As String = ""
        Dim lccond As String = ""
        Dim lnlevelno As Integer = 0
        Try
            lsqlquery = ""
            ' For "C" rows the lookup lists mdifield entries, showing CFIELDNAME and storing
            ' CCOLUMNNAME as the cell value, so the filter value becomes a column name.
            lsqlquery += "select CCOLUMNNAME as NSTATUS,CFIELDNAME as CDEFAULTDIS from mdifield"
            dataSet = goCOMMONDB.ExecuteQuery(lsqlquery, gConStr, gnCommandTimeOut, gcDatabaseType(0), lccond, Nothing)
            If Not dataSet Is Nothing Then
                If dataSet.Rows.Count > 0 Then
                    With Me.Repdatemodi
                        .DataSource = Nothing
                        .DataSource = dataSet.DefaultView
                        .DisplayMember = "CDEFAULTDIS"
                        .ValueMember = "NSTATUS"
                        .AutoHeight = False
                        .NullText = ""
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    End With
                End If
            End If
            dataSet = Nothing
            lsqlquery = ""
            ' For "L" rows the values come from the *YESNOALL code list, with NSTATUS stored and
            ' CDEFAULTDIS shown.
            lsqlquery += "select NSTATUS,CDEFAULTDIS from syscodedtl where ccode = '*YESNOALL'"
            dataSet = goCOMMONDB.ExecuteQuery(lsqlquery, gConStr, gnCommandTimeOut, gcDatabaseType(0), lccond, Nothing)
            If Not dataSet Is Nothing Then
                If dataSet.Rows.Count > 0 Then
                    With Me.ReplueA
                        .DataSource = Nothing
                        .DataSource = dataSet.DefaultView
                        .DisplayMember = "CDEFAULTDIS"
                        .ValueMember = "NSTATUS"
                        .AutoHeight = False
                        .NullText = ""
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NSTATUS", 10, "Name"))
                        Dim lnColumnIndex As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDEFAULTDIS", 20, "CDEFAULTDIS"))
                        ' The NSTATUS column is added but hidden, so the drop-down shows only the
                        ' display text while the cell still stores NSTATUS.
                        .Columns(0).Visible = False
                    End With
                End If
            End If
            ' Date cells get an advancing-caret date mask and use dd/MM/yyyy for both display and
            ' editing, the same form DateFilterText writes for Date values.
            CType(ReplueData.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ReplueData.DisplayFormat.FormatString = "dd/MM/yyyy"
            ReplueData.EditFormat.FormatString = "dd/MM/yyyy"
            ' Free-text cells are upper-cased as the user types.
            Repluetext.CharacterCasing = CharacterCasing.Upper

        Catch ex As Exception
            DisplayError(ex, Me.Text)
        End Try
    End Sub
    Private Sub gridView1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwSelect.ShowingEditor
        Try
            Dim lnselectrow As Integer = grVwSelect.FocusedRowHandle
            ' Every column except NSELECTION stays locked until the row's tick cell is non-empty.
            If grVwSelect.FocusedColumn.FieldName <> "NSELECTION" Then
                If grVwSelect.GetRowCellValue(lnselectrow, "NSELECTION").ToString.Trim = "" Then
                    e.Cancel = True
                End If
            End If
            ' The second value can be edited only when the row's condition is Between.
            If grVwSelect.FocusedColumn.FieldName = "CFILTERVALUE2" Then
                If grVwSelect.GetRowCellValue(lnselectrow, "CCONDITION").ToString.Trim <> "Between" Then
                    e.Cancel = True
                End If
            End If
            ' ColumnEdit is set on the whole column, so the editor is swapped each time an edit
            ' starts to match the focused row's data type. "C" gets the field lookup, "L" the
            ' *YESNOALL lookup, "D" the date editor, and any other code the upper-case text
            ' editor.
            If grVwSelect.FocusedColumn.FieldName = "CFILTERVALUE1" Or grVwSelect.FocusedColumn.FieldName = "CFILTERVALUE2" Then
                Select Case grVwSelect.GetRowCellValue(lnselectrow, "CDATATYPE").ToString.Trim
                    Case "C"
                        grVwSelect.Columns(grVwSelect.FocusedColumn.FieldName).ColumnEdit = Repdatemodi
                    Case "L"
                        grVwSelect.Columns(grVwSelect.FocusedColumn.FieldName).ColumnEdit = ReplueA
                    Case "D"
                        grVwSelect.Columns(grVwSelect.FocusedColumn.FieldName).ColumnEdit = ReplueData
                    Case Else
                        grVwSelect.Columns(grVwSelect.FocusedColumn.FieldName).ColumnEdit = Repluetext
                End Select
            End If
        Catch ex As Exception
            DisplayError(ex, Me.Text)
        End Try
    End Sub
End Class
