' Lets the user tick client fields in a grid, pick a condition and filter values for each, then
' turns the ticked rows into an Oracle query over the client master outer-joined to its detail
' table and shows the result in FrmCommonBrowse. On load, setGrid fills the grid with fixed
' criteria rows and SetRepoGridLookupEdit prepares the lookup, date and text editors that
' grVwSelect_ShowingEditor later swaps into the filter columns according to the row's field.
' cmdOK_Click reads the grid, builds the FROM, WHERE and SELECT text, and hands the query to the
' browse form. When that form returns a non-empty pcBrowRetString, the value is copied to this
' form's field and this form closes. Option Compare Text makes the string = tests and Select Case
' below case-insensitive, so "Between" or "LIKE" match the literals used.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Public Class FrmCMBrowseCriteria
    Public pcBrowQuery As String
    ''' <summary>
    ''' Set only when the browse form returns a non-empty value; the caller reads it after this form
    ''' closes.
    ''' </summary>
    Public pcBrowRetString As String
    ''' <summary>
    ''' Passed unchanged to the browse form as its caption.
    ''' </summary>
    Public pcBrowFormCap As String
    ''' <summary>
    ''' Passed unchanged to the browse form.
    ''' </summary>
    Public pcBrowseInputString As String
    Public pcColWidth As String 'Column width which are to be passed for browse
    Public pnNetPosition As String
    Public mbmultivalue As Boolean
    ''' <summary>
    ''' Filter editors built once in SetRepoGridLookupEdit and assigned per row in
    ''' grVwSelect_ShowingEditor.
    ''' </summary>
    Dim repoleclstatus As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleactype As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Dim repodateedit As New RepositoryItemDateEdit
    Dim repotxtedit As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private Sub FrmCMBrowseCriteria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        setGrid()
    End Sub
    ''' <summary>
    ''' Turns the ticked criteria rows into one SQL statement, opens the browse form on it, and
    ''' closes this form only when the browse form returns a value.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim frm As New FrmCommonBrowse
        Dim objcommon As New LDcommonFunctions
        Dim lcSqlString As String = ""
        Dim lcCondFilter As String = ""
        Dim retstring As String = ""
        Dim lcFromstr As String = ""
        Me.CenterToScreen()
        Try
            ' Commits the cell still being edited, so the loops below read the value the user just
            ' typed.
            Me.grVwSelect.CloseEditor()
            Me.grVwSelect.ValidateEditor()
            lcFromstr = " FROM TBLCLMAST ,TBLLDCLDETAILS"
            ' The Oracle (+) outer join keeps clients that have no TBLLDCLDETAILS row.
            lcCondFilter = " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            ' Adds a selected row's table to FROM, outer-joined on NCOMMONCLIENTNUMBER, unless its
            ' name is already in the text. IndexOf gives -1 when the name is absent, so the test
            ' is met. All rows from setGrid name TBLCLMAST, which IndexOf finds at position 6, so
            ' with these rows nothing is added.
            For int As Integer = 0 To Me.grVwSelect.RowCount - 1
                If CDbl(Me.grVwSelect.GetRowCellValue(int, "NSELECTION").ToString.Trim) = 1 Then
                    If lcFromstr.IndexOf(UCase(Me.grVwSelect.GetRowCellValue(int, "CTABLENAME"))) <= 0 Then
                        lcFromstr = lcFromstr & "," & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim
                        lcCondFilter = lcCondFilter & " and TBLCLMAST.NCOMMONCLIENTNUMBER=" & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & ".NCOMMONCLIENTNUMBER (+)"
                    End If
                End If
            Next
            ' Adds one condition per ticked row. Rows without the values their condition needs are
            ' skipped rather than failing: between needs both values and the others need the
            ' first.
            For int As Integer = 0 To Me.grVwSelect.RowCount - 1
                If CDbl(Me.grVwSelect.GetRowCellValue(int, "NSELECTION").ToString.Trim) = 1 Then
                    If Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "between" Then
                        If (Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1").ToString.Trim = "" Or Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE2").ToString.Trim = "") Then Continue For
                    Else
                        If Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1").ToString.Trim = "" Then Continue For
                    End If
                    ' Date rows compare by whole day, since to_char/to_date with dd/mm/yyyy drops
                    ' the time part. The value is read as a date and written in dd/mm/yyyy layout;
                    ' text that is no date throws and ends in the handler.
                    If Me.grVwSelect.GetRowCellValue(int, "CDATATYPE").ToString.Trim = "D" Then
                        ' On a date row, Like is treated the same as =. Any condition other than
                        ' =, between or Like adds nothing for a date row.
                        If Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "=" Then
                            lcCondFilter = lcCondFilter & " and to_date(to_char(" & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & "." & Me.grVwSelect.GetRowCellValue(int, "CCOLUMNNAME").ToString.Trim & ",'dd/mm/yyyy'),'dd/mm/yyyy')=to_date('" & CDate(Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy')"
                        ElseIf Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "between" Then
                            lcCondFilter = lcCondFilter & " and to_date(to_char(" & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & "." & Me.grVwSelect.GetRowCellValue(int, "CCOLUMNNAME").ToString.Trim & ",'dd/mm/yyyy'),'dd/mm/yyyy') between to_date('" & CDate(Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') and to_date('" & CDate(Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE2")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy')"
                        ElseIf Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "Like" Then
                            lcCondFilter = lcCondFilter & " and to_date(to_char(" & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & "." & Me.grVwSelect.GetRowCellValue(int, "CCOLUMNNAME").ToString.Trim & ",'dd/mm/yyyy'),'dd/mm/yyyy') = to_date('" & CDate(Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy')"
                        End If
                    Else
                        ' Non-date values are compared as quoted text, with each ' doubled so it
                        ' stays inside the literal.
                        If Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "=" Then
                            lcCondFilter = lcCondFilter & " and " & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & "." & Me.grVwSelect.GetRowCellValue(int, "CCOLUMNNAME").ToString.Trim & "='" & Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1").ToString.Trim.Replace("'", "''") & "'"
                        ElseIf Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "between" Then
                            lcCondFilter = lcCondFilter & " and " & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & "." & Me.grVwSelect.GetRowCellValue(int, "CCOLUMNNAME").ToString.Trim & " between '" & Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1").ToString.Trim.Replace("'", "''") & "' and '" & Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE2").ToString.Trim.Replace("'", "''") & "'"
                        ElseIf Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "Like" Then
                            lcCondFilter = lcCondFilter & " and " & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & "." & Me.grVwSelect.GetRowCellValue(int, "CCOLUMNNAME").ToString.Trim & " like '%" & Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1").ToString.Trim.Replace("'", "''") & "%'"
                        ElseIf Me.grVwSelect.GetRowCellValue(int, "CCONDITION").ToString.Trim = "In" Then
                            ' A comma list becomes a quoted In list: A,V is written as In
                            ' ('A','V').
                            lcCondFilter = lcCondFilter & " and " & Me.grVwSelect.GetRowCellValue(int, "CTABLENAME").ToString.Trim & "." & Me.grVwSelect.GetRowCellValue(int, "CCOLUMNNAME").ToString.Trim & " In ('" & Me.grVwSelect.GetRowCellValue(int, "CFILTERVALUE1").ToString.Trim.Replace("'", "''").Replace(",", "','") & "')"
                        End If
                    End If
                End If
            Next
            lcSqlString = ""
            ' The double-quoted aliases become the column captions in the browse grid. DECODE
            ' turns the status and account-type codes into words, and its last argument is the
            ' word for any code not listed.
            lcSqlString = lcSqlString & "SELECT  TBLCLMAST.CClientcode as """ & "Client Code""" & ",CCLIENTNAME AS """ & "Client Name""" & ", "
            lcSqlString = lcSqlString & "DECODE(TBLCLMAST.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
            lcSqlString = lcSqlString & "AS """ & "Client Status""" & ", DECODE(TBLCLMAST.NACCOUNTTYPE, 1, 'TRADING CLIENT', 2, 'CDSL CLIENT', "
            lcSqlString = lcSqlString & "3, 'CDSL AND TRADING CLIENT',4, 'NSDL CLIENT',5, 'NSDL AND TRADING CLIENT',6, 'CDSL AND NSDL CLIENT', 'TRADING,CDSL,NSDL CLIENT') "
            lcSqlString = lcSqlString & "AS """ & "A/C Descri." & """" & ",TBLCLMAST.NCOMMONCLIENTNUMBER AS " & """" & "ZENSATRO No." & """" & ", "
            lcSqlString = lcSqlString & "TBLLDCLDETAILS.COWNCODE AS " & """" & "LD Client CODE" & """" & ", TBLLDCLDETAILS.CTERMINALID AS " & """" & "LD Terminal ID" & """" & ", TBLCLMAST.NACCOUNTTYPE as """ & "A/cType" & """, "
            lcSqlString = lcSqlString & "tblldcldetails.cfirmnumber as """ & "LDFirm" & """,trunc(tblclmast.daccountopendon) as """ & "A/c Date" & """ "
            ' When this company-info entry equals "0011", one more column is added after the
            ' account date.
            If gCompanyinfo(16) = "0011" Then
                lcSqlString = lcSqlString & ",TBLCLMAST.CENTRYFROMINWARD as """ & "Inwarded By Branch" & """ "
            End If
            lcSqlString = lcSqlString & lcFromstr
            lcSqlString = lcSqlString & lcCondFilter
            With frm
                .pcBrowFormCap = pcBrowFormCap
                ' The browse form receives the width list, the query and the input string before
                ' ShowDialog blocks until it closes.
                .pcColWidth = "100,200,150,100,100,150,150,100"
                .pcBrowQuery = lcSqlString
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowseInputString = pcBrowseInputString
                .ShowDialog(Me)
            End With
            frm.Dispose()
            ' An empty return leaves this form open, so the criteria can be changed and OK pressed
            ' again.
            If frm.pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            pcBrowRetString = frm.pcBrowRetString
            Me.Close()
        Catch ex As Exception
            GeneralExceptionHandler(ex, Me.Text)
            Exit Sub
        Finally
            frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to fixed criteria rows selected from dual. Each row starts unticked, with
    ''' condition '=', blank filter values, and a type code C, N or D that cmdOK_Click uses to
    ''' choose its date handling.
    ''' </summary>
    Private Sub setGrid()
        Try
            Dim lcSqlstr As String = ""
            Dim lcEmsg As String = ""
            lcSqlstr = "Select 0 as NSELECTION,'Client Code' as CFIELDNAME,'CCLIENTCODE' as CCOLUMNNAME,'TBLCLMAST' as CTABLENAME,'=' as CCONDITION,'' as CFILTERVALUE1,'' as CFILTERVALUE2,'C' AS CDATATYPE from dual "
            lcSqlstr = lcSqlstr & "Union all Select 0 as NSELECTION,'Client Name' as CFIELDNAME,'CCLIENTNAME' as CCOLUMNNAME,'TBLCLMAST' as CTABLENAME,'=' as CCONDITION,'' as CFILTERVALUE1,'' as CFILTERVALUE2,'C' AS CDATATYPE from dual "
            lcSqlstr = lcSqlstr & "Union all Select 0 as NSELECTION,'Client Status' as CFIELDNAME,'CCLIENTSTATUS' as CCOLUMNNAME,'TBLCLMAST' as CTABLENAME,'=' as CCONDITION,'' as CFILTERVALUE1,'' as CFILTERVALUE2,'C' AS CDATATYPE from dual "
            lcSqlstr = lcSqlstr & "Union all Select 0 as NSELECTION,'A/c Type' as CFIELDNAME,'NACCOUNTTYPE' as CCOLUMNNAME,'TBLCLMAST' as CTABLENAME,'=' as CCONDITION,'' as CFILTERVALUE1,'' as CFILTERVALUE2,'N' AS CDATATYPE from dual "
            lcSqlstr = lcSqlstr & "Union all Select 0 as NSELECTION,'A/c Opening Dt' as CFIELDNAME,'DACCOUNTOPENDON' as CCOLUMNNAME,'TBLCLMAST' as CTABLENAME,'=' as CCONDITION,'' as CFILTERVALUE1,'' as CFILTERVALUE2,'D' AS CDATATYPE from dual "
            ' LD_DataTable runs the query with the global login. If it returns nothing or no rows,
            ' the grid stays unbound, but the editors are still prepared below.
            Dim mrcArray As DataTable = LD_DataTable(lcSqlstr, gcUserId, gcUserPass, gcDataString(0), lcEmsg)
            If Not mrcArray Is Nothing Then
                If mrcArray.Rows.Count > 0 Then
                    Me.grConSelect.DataSource = mrcArray
                    ' The field, column and table names feed the SQL in cmdOK_Click, so they are
                    ' locked; only the tick, condition and filter values stay editable.
                    Me.grVwSelect.Columns("CFIELDNAME").OptionsColumn.AllowEdit = False
                    Me.grVwSelect.Columns("CCOLUMNNAME").OptionsColumn.AllowEdit = False
                    Me.grVwSelect.Columns("CTABLENAME").OptionsColumn.AllowEdit = False
                End If
            End If
            SetRepoGridLookupEdit()
        Catch ex As Exception
            GeneralExceptionHandler(ex, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the editors offered in the filter columns.
    ''' </summary>
    Private Sub SetRepoGridLookupEdit()
        Dim lcStr As String = ""
        Dim lcEmsg As String = ""
        Dim lnMax As Integer = 0
        Try
            lcStr = ""
            lcStr = lcStr & "SELECT 'A' as CCLIENTSTATUS, 'Active' as CSTATUSDESC from dual union all select 'V' as CCLIENTSTATUS, 'Verified' as CSTATUSDESC from dual union all select  'D' as CCLIENTSTATUS, 'Dummy' as CSTATUSDESC from dual union all select  'I' as CCLIENTSTATUS,'In-Active' as CSTATUSDESC from dual union all select 'T' as CCLIENTSTATUS,'Transmitted' as CSTATUSDESC from dual order by CCLIENTSTATUS "

            Dim mrcArray As DataTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcEmsg)
            If Not mrcArray Is Nothing Then
                If mrcArray.Rows.Count > 0 Then
                    With repoleclstatus
                        .DataSource = Nothing
                        .DataSource = mrcArray.DefaultView
                        .DisplayMember = "CSTATUSDESC"
                        .ValueMember = "CCLIENTSTATUS"
                        .AutoHeight = False
                        ' A single space as NullText shows an empty cell rather than the default
                        ' null caption, and Space closes the drop-down.
                        .NullText = " "
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                    End With
                End If
            End If
            mrcArray = Nothing
            lcStr = ""
            lcStr = lcStr & "SELECT NACCOUNTTYPE,CACCOUNTDESC FROM TBLACCOUNTTYPE order by NACCOUNTTYPE"
            mrcArray = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcEmsg)
            If Not mrcArray Is Nothing Then
                If mrcArray.Rows.Count > 0 Then
                    With repoleactype
                        .DataSource = Nothing
                        .DataSource = mrcArray.DefaultView
                        .DisplayMember = "CACCOUNTDESC"
                        .ValueMember = "NACCOUNTTYPE"
                        .AutoHeight = False
                        .NullText = " "
                        .CloseUpKey = New KeyShortcut(Windows.Forms.Keys.Space)
                        ' Both columns are added to the drop-down and the code column is then
                        ' hidden, so the user sees only the description while the stored value is
                        ' the NACCOUNTTYPE number.
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", 10, "A/c Code"))
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", 20, "A/c Desc"))
                        .Columns(0).Visible = False
                    End With
                End If
            End If
            repodateedit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ' Same dd/MM/yyyy layout that cmdOK_Click writes into to_date.
            repodateedit.DisplayFormat.FormatString = "dd/MM/yyyy"
            repodateedit.EditFormat.FormatString = "dd/MM/yyyy"
            ' Text typed in plain filter cells is forced to upper case.
            repotxtedit.CharacterCasing = CharacterCasing.Upper
        Catch ex As Exception
            GeneralExceptionHandler(ex, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Runs before any cell editor opens and can cancel it.
    ''' </summary>
    Private Sub grVwSelect_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwSelect.ShowingEditor
        Try
            Dim lnRowHandle As Integer = Me.grVwSelect.FocusedRowHandle
            ' While a row's NSELECTION is 0, every cell in that row except the tick box is
            ' read-only.
            If Not Me.grVwSelect.FocusedColumn.FieldName = "NSELECTION" Then
                If CStr((Me.grVwSelect.GetRowCellValue(lnRowHandle, "NSELECTION")).ToString.Trim) = "0" Then
                    e.Cancel = True
                End If
            End If
            ' The second filter value is editable only for between rows, the one condition that
            ' reads it.
            If Me.grVwSelect.FocusedColumn.FieldName = "CFILTERVALUE2" Then
                If Not CStr((Me.grVwSelect.GetRowCellValue(lnRowHandle, "CCONDITION")).ToString.Trim) = "between" Then
                    e.Cancel = True
                End If
            End If
            If Me.grVwSelect.FocusedColumn.FieldName = "CFILTERVALUE1" Or _
            Me.grVwSelect.FocusedColumn.FieldName = "CFILTERVALUE2" Then
                ' The editor is assigned to the whole column each time a filter cell is about to
                ' open, so the editor that opens matches the focused row. For example, on the A/c
                ' Opening Dt row the column takes the date editor, and on Client Code it takes the
                ' upper-case text editor.
                Select Case Me.grVwSelect.GetRowCellValue(lnRowHandle, "CFIELDNAME")
                    Case "Client Status"
                        Me.grVwSelect.Columns(Me.grVwSelect.FocusedColumn.FieldName).ColumnEdit = repoleclstatus
                    Case "A/c Type"
                        Me.grVwSelect.Columns(Me.grVwSelect.FocusedColumn.FieldName).ColumnEdit = repoleactype
                    Case "A/c Opening Dt"
                        Me.grVwSelect.Columns(Me.grVwSelect.FocusedColumn.FieldName).ColumnEdit = repodateedit
                    Case Else
                        Me.grVwSelect.Columns(Me.grVwSelect.FocusedColumn.FieldName).ColumnEdit = repotxtedit
                End Select
            End If
        Catch ex As Exception
            GeneralExceptionHandler(ex, Me.Text)
            Exit Sub
        End Try
    End Sub
End Class
