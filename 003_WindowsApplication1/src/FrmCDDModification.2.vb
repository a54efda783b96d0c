' Looks up every PAN linked to an entered PAN through shared common client numbers, lets the user
' change risk type, PEP and deficient flags on chosen rows, and submits the changes. Refresh runs
' a first query, then hands the result to getpandatatable, which calls itself until the row count
' stops growing. The grid it returns is edited through the two lookups and their Validating
' handlers. Save writes the checked rows to a pipe-delimited file, passes the file to Ftptransfer,
' then names it to a stored procedure. The fields oldcount, bool, boolpan and dtnew carry state
' between the recursive calls, and frmrefresh resets them before each load. Option Compare Text
' makes every string = and <> in this file case-insensitive, including the menu names and flag
' checks.
Option Compare Text

Imports System.ComponentModel
Imports System.IO

Public Class FrmCDDModification

#Region "Variable Declarations"
    'common Vaiable Sets
    Dim moLDToolBar As New LDToolBar
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mbFormClose As Boolean
    Dim moDataTable As New DataTable
    Dim lcSql As String = String.Empty
    Dim lcResult As String = String.Empty
    Dim lcReturnMsg As String = String.Empty
    Dim loArrayList As ArrayList = New ArrayList
    Dim loDatatable As New DataTable
    ''' <summary>
    ''' Inside getpandatatable the name dt means that method's parameter, so this field is not the
    ''' one reassigned there.
    ''' </summary>
    Dim dt As DataTable = New DataTable
    ''' <summary>
    ''' Holds the grid's rows and is reused across passes and refreshes; it gets its schema from the
    ''' first query result by Clone.
    ''' </summary>
    Dim dtnew As DataTable = New DataTable
    ''' <summary>
    ''' Quoted, comma-terminated PAN list built for the IN clause, e.g. 'P1','P2',.
    ''' </summary>
    Dim lcpannumberlist As String
    ''' <summary>
    ''' False until dtnew has been given a schema; after that, later passes clear dtnew instead of
    ''' cloning again.
    ''' </summary>
    Dim bool As Boolean = False
    ''' <summary>
    ''' Row counts of the previous and current expansion passes; equal counts end the recursion.
    ''' </summary>
    Dim oldcount, newcount As Integer
    ''' <summary>
    ''' Set True when a pass finds no growth, which stops further recursive calls.
    ''' </summary>
    Dim boolpan As Boolean = False
#End Region
    Private Sub FrmCDDModification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'disabling the close button
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            'LDToolBare functions
            Dim loListOfMenuItem As ArrayList = New ArrayList
            Dim lcMenuname As String = ""

            ' Each entry is a caption and a number joined by $, in the form LD_ToolBar takes;
            ' brMainMenu_ItemClick matches the resulting items by the names Refresh, Edit, Save
            ' and Exit.
            loListOfMenuItem.Add("&Refresh" & "$" & "0")
            loListOfMenuItem.Add("&Edit" & "$" & "1")
            loListOfMenuItem.Add("&Save" & "$" & "2")
            loListOfMenuItem.Add("E&xit" & "$" & "3")
            ' ''Loading datat
            Dim Sql = String.Empty
            Sql = ""
            ' The Risk Level column is read back in LeRiskType_Validating to compare against the
            ' PAN's current highest level.
            Sql += " SELECT trim(ccategorycode) AS ""RISK TYPE"", ccategorydesc AS ""RISK TYPE DISC"" , tblclacccategory.nrisklevel as ""Risk Level"" FROM tblclacccategory "
            LeRiskType.Properties.DataSource = GetDataTable(Sql)
            LeRiskType.Properties.DisplayMember = "RISK TYPE"
            LeRiskType.Properties.ValueMember = "RISK TYPE"

            'Loading datat
            Sql = ""
            ' Three fixed rows built from DUAL; Y, C and N are exactly the values LePEP_Validating
            ' branches on.
            Sql += " SELECT 'Y' AS ""PEP FLAG""  , 'Self PEP' AS ""PEPDESC"" FROM DUAL UNION ALL SELECT 'C' AS ""PEP FLAG"" , 'CPEP' AS ""PEPDESC"" FROM DUAL UNION ALL SELECT 'N' AS ""PEP FLAG"" , 'No PEP' AS ""PEPDESC"" FROM DUAL "
            LePEP.Properties.DataSource = GetDataTable(Sql)
            LePEP.Properties.DisplayMember = "PEP FLAG"
            LePEP.Properties.ValueMember = "PEP FLAG"

            'Calling toolbar common function
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, loListOfMenuItem)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Edit only enables the grid control; it neither reloads nor saves.
            If e.Item.Name = "Edit" Then
                GrConMain.Enabled = True
            ElseIf e.Item.Name = "Save" Then
                frmsave()
            ElseIf e.Item.Name = "Refresh" Then
                frmrefresh()
            ElseIf e.Item.Name = "Exit" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' On a confirmed exit the helpers are released and the related menu entries on
                    ' frmMenu are enabled again before closing.
                    mbFormClose = True
                    moLdcommFunc = Nothing
                    moLDToolBar = Nothing
                    moDataTable = Nothing
                    With frmMenu
                        .mnucompparameter.Enabled = True
                        .mnCompany.Enabled = True
                        .mnumandatory.Enabled = True
                        .mnuResetDisplay.Enabled = True
                        .mnuCddModification.Enabled = True
                    End With
                    Call Me.Close()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Public Function frmrefresh()
        GrConMain.DataSource = Nothing
        ' These must be cleared first; a stale oldcount equal to the new first-pass count would
        ' make getpandatatable return the previous PAN's dtnew at once.
        oldcount = 0
        bool = False
        boolpan = False
        If cTxtPANNo.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Pan No Cannot Be Blank", "ZENSATRO")
            cTxtPANNo.Focus()
            Return Nothing
        End If
        lcSql = ""
        lcSql = ""
        lcSql &= " select DISTINCT a.CPANNUMBER as PanNo"
        ' Self-join returning every PAN that shares a common client number with the typed PAN;
        ' quotes are doubled so the text stays a literal. Example: client 10 holds P1 and P2, so
        ' typing P1 yields P1 and P2.
        lcSql = lcSql & " from tblclcdddetails a , ( select ncommonclientnumber from tblclcdddetails where cpannumber ='" & cTxtPANNo.Text.Trim.Replace("'", "''") & "' ) b "
        lcSql &= " where a.ncommonclientnumber = b.ncommonclientnumber "
        moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
        If moDataTable.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No data found", "ZENSATRO")
            cTxtPANNo.Focus()
            Return Nothing
        End If
        Dim loDatable As DataTable = getpandatatable(moDataTable)
        GrConMain.DataSource = loDatable
        ' Hidden rather than removed, because frmsave writes both values to the file.
        GrVwMain.Columns("NCOMMONCLIENTNUMBER").Visible = False
        GrVwMain.Columns("CENTITYCODE").Visible = False
        GrVwMain.Columns("NCOMMONCLIENTNUMBER").OptionsColumn.ShowInCustomizationForm = False
        GrVwMain.Columns("CENTITYCODE").OptionsColumn.ShowInCustomizationForm = False
        ' String values match the '0' that the query selects into Select and the = "1" tests used
        ' everywhere else.
        loRepositoryItemCheckEdit.ValueUnchecked = "0"
        loRepositoryItemCheckEdit.ValueChecked = "1"

        GrVwMain.Columns("Select").ColumnEdit = loRepositoryItemCheckEdit

        loDatatable = Nothing
        lcSql = ""


        'Loading Deficient Flag values
        With repolecatchangeflag
            ' Built only on the first refresh; later refreshes reuse the same lookup data.
            If .DataSource Is Nothing Then
                lcSql &= " SELECT 'Y' AS ""Deficient Flag"" FROM DUAL UNION ALL SELECT 'N' AS ""Deficient Flag"" FROM DUAL "
                .DataSource = GetDataTable(lcSql)
                .DisplayMember = "Deficient Flag"
                .ValueMember = "Deficient Flag"
                .ShowPopupShadow = False
                .NullText = ""
            End If
        End With
        GrVwMain.Columns("Deficient Flag").ColumnEdit = repolecatchangeflag


        ' Only Select and Deficient Flag stay editable in the grid; risk type and PEP values
        ' change only through the lookups' Validating handlers.
        For x As Integer = 0 To GrVwMain.Columns.Count - 1
            If GrVwMain.Columns(x).FieldName <> "Select" Then
                GrVwMain.Columns(x).OptionsColumn.ReadOnly = True
            End If
        Next
        GrVwMain.Columns("Deficient Flag").OptionsColumn.ReadOnly = False

    End Function

    Public Function frmsave()
        ' The timestamp goes down to milliseconds, giving each save its own file name.
        Dim filename As String = "cdd_modification_" & Now.ToString("ddMMyyyyHHmmssfff") & ".csv"
        Dim str As String = String.Empty
        ' Overwrites any same-named file and uses the system default encoding.
        Dim sw As New StreamWriter(gcLocalOutPutFolder & "/" & filename, False, System.Text.Encoding.Default)
        For v As Integer = 0 To GrVwMain.RowCount - 1
            ' Only checked rows are written, each as 14 values in this fixed order, every value
            ' followed by a pipe.
            If (GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Select")) = "1") Then
                str = GrVwMain.GetRowCellValue(v, GrVwMain.Columns("NCOMMONCLIENTNUMBER")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("CENTITYCODE")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("PanNo")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Type")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("ClientCode")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("RiskType")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("PEP Flag")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("PEP Pan")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Review Date")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Next Review Date")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Deficient Flag")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Category Change Flag")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Category Change PAN")) & "|" & GrVwMain.GetRowCellValue(v, GrVwMain.Columns("Old Risk Type")) & "|"
                sw.WriteLine(str)
            End If
        Next
        ' A closing line of four pipes is written even when no row was checked.
        sw.WriteLine("||||")
        sw.Close()
        ' If the transfer does not report True, the method stops before the prompt, so the
        ' procedure is never called for that file.
        If Ftptransfer(gcLocalOutPutFolder, filename) <> True Then
            Exit Function
        End If
        ' The file has already been written and transferred by this point, even if the user
        ' answers No.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            loArrayList = New ArrayList
            With loArrayList
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥U")
                .Add("icfilecdd¥I¥C¥" & filename)
                .Add("icfiledir¥I¥C¥" & gcOutputfolder)
            End With
            Dim lcReturn As Object = LD_ExecProcedure("sp_cmcddmodification", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)
            Dim lcresultarray() As String = Split(lcReturn, "~")
            ' Every 99 and every ~ is stripped from the return text, e.g. 99~Saved becomes Saved.
            lcReturnMsg = lcReturn.ToString.Replace("99", "").Replace("~", "").Trim
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Function
    ''' <summary>
    ''' Widens a PAN set to closure: it selects all rows whose common client number belongs to any
    ''' PAN in dt, copies them trimmed into dtnew, then calls itself with dtnew until a pass returns
    ''' no more rows. Example: P1 and P2 share client 10 and P2 also has client 20 with P3; pass one
    ''' gives 4 rows, and pass two over P1, P2, P3 gives 4 again and stops.
    ''' </summary>
    Private Function getpandatatable(ByVal dt As DataTable) As DataTable
        ' The PAN list is read from the incoming table here, before dtnew, which may be this same
        ' table, is cleared below.
        moDataTable = dt
        If moDataTable.Rows.Count > 0 Then
            lcpannumberlist = ""
            For x As Integer = 0 To moDataTable.Rows.Count - 1
                lcpannumberlist = lcpannumberlist & "'" & moDataTable.Rows(x)("PanNo").ToString.Trim.Replace("'", "''") & "',"
            Next
            lcSql = ""
            lcSql &= "   select DISTINCT a.NCOMMONCLIENTNUMBER ,a.centitycode ,"
            lcSql &= "          '0' as ""Select"", a.CPANNUMBER as ""PanNo"" ,a.ctype as ""Type"","
            lcSql &= "          a.CCLIENTCODE as ""ClientCode"" ,"
            lcSql &= "          a.COWNCODE as ""LdCode"" ,"
            lcSql &= "          a.CCLIENTBOID as ""ClientBoid"" ,"
            lcSql &= "          a.CRISKTYPE as ""RiskType"","
            lcSql &= "          a.CPEPFLAG as ""PEP Flag"","
            lcSql &= "          a.CPEPPAN as ""PEP Pan"","
            lcSql &= "          a.DREVIEWDATE As ""Review Date"","
            lcSql &= "          a.DNEXTREVIEWDATE as ""Next Review Date"" ,"
            lcSql &= "          a.CDEFICIENTFLAG  as ""Deficient Flag"" ,"
            lcSql &= "          a.CCATEGORYCHANGEPANFLAG as ""Category Change Flag"" ,"
            lcSql &= "          a.CCATEGORYCHANGEPAN as ""Category Change PAN"" ,"
            lcSql &= "          a.COLDRISKTYPE as ""Old Risk Type"" "

            ' Substring drops the trailing comma; duplicate PANs in the list are harmless to IN.
            lcSql = lcSql & " from tblclcdddetails a , ( select ncommonclientnumber from tblclcdddetails where cpannumber in (" & lcpannumberlist.Substring(0, lcpannumberlist.Length - 1).ToString & ") )b "
            lcSql &= " where a.ncommonclientnumber = b.ncommonclientnumber order by  a.ncommonclientnumber "

            moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            newcount = moDataTable.Rows.Count
            ' Only counts are compared, so growth is detected by row numbers alone.
            If (oldcount = newcount) Then
                boolpan = True
                ' Returns the table filled on the previous pass, and boolpan stops the callers
                ' above from recursing again.
                Return dtnew
            End If
            oldcount = newcount
            ' Reassigning the parameter to the new result means the dtnew.Clear below cannot empty
            ' the rows about to be copied.
            dt = moDataTable
            If Not bool Then
                dtnew = dt.Clone()
                bool = True
            Else
                dtnew.Clear()
            End If

            If (dt.Rows.Count > 0) Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim r As DataRow = dtnew.NewRow()
                    ' Text values are trimmed; the two dates below are copied untrimmed so they
                    ' keep their value.
                    r("NCOMMONCLIENTNUMBER") = dt.Rows(i)("NCOMMONCLIENTNUMBER").ToString.Trim
                    r("CENTITYCODE") = dt.Rows(i)("CENTITYCODE").ToString.Trim
                    r("Select") = dt.Rows(i)("Select").ToString.Trim
                    r("PanNo") = dt.Rows(i)("PanNo").ToString.Trim
                    r("Type") = dt.Rows(i)("Type").ToString.Trim
                    r("ClientCode") = dt.Rows(i)("ClientCode").ToString.Trim
                    r("LdCode") = dt.Rows(i)("LdCode").ToString.Trim
                    r("ClientBoid") = dt.Rows(i)("ClientBoid").ToString.Trim
                    r("RiskType") = dt.Rows(i)("RiskType").ToString.Trim
                    r("PEP Flag") = dt.Rows(i)("PEP Flag").ToString.Trim
                    r("PEP Pan") = dt.Rows(i)("PEP Pan").ToString.Trim
                    r("Review Date") = dt.Rows(i)("Review Date")
                    r("Next Review Date") = dt.Rows(i)("Next Review Date")
                    r("Deficient Flag") = dt.Rows(i)("Deficient Flag").ToString.Trim
                    r("Category Change Flag") = dt.Rows(i)("Category Change Flag").ToString.Trim
                    r("Category Change PAN") = dt.Rows(i)("Category Change PAN").ToString.Trim
                    r("Old Risk Type") = dt.Rows(i)("Old Risk Type").ToString.Trim
                    dtnew.Rows.Add(r)
                Next
            End If
            If boolpan = False Then
                ' The result of the deeper pass replaces dtnew, so the outermost call returns the
                ' final widened set.
                dtnew = getpandatatable(dtnew)
            End If
        End If
        Return dtnew
    End Function

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "  Public Variable declaration "
    ''' <summary>
    ''' One instance of each is created per form and reused as the grid's column editors on every
    ''' refresh.
    ''' </summary>
    Dim loRepositoryItemCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim repolecatchangeflag As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
#End Region

    ''' <summary>
    ''' Needs at least one checked row and a risk type. A lower level than the PAN's current highest
    ''' needs a confirmation. Checked rows then get the new type, today as review date, and a next
    ''' review date from the category's review period.
    ''' </summary>
    Private Sub LeRiskType_Validating(sender As Object, e As CancelEventArgs) Handles LeRiskType.Validating
        Dim flag As Boolean = False
        For I As Integer = 0 To GrVwMain.RowCount - 1
            If GrVwMain.GetRowCellValue(I, GrVwMain.Columns("Select")) = "1" Then
                flag = True
            End If
        Next
        If flag = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select the client ", "ZENSATRO")
            Exit Sub
        End If

        loDatatable = Nothing
        If LeRiskType.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Risk Type Cannot Be Blank", "ZENSATRO")
            LeRiskType.Focus()
            Exit Sub
        End If
        lcSql = ""
        lcSql = "select Max(tblclacccategory.nrisklevel) as  nrisklevel  from tblclcdddetails  , tblclacccategory  "
        ' The highest level is taken only from the typed PAN's own rows, not from the other PANs
        ' in the grid.
        lcSql = lcSql + " where tblclcdddetails.crisktype = tblclacccategory.ccategorycode  and cpannumber = '" & cTxtPANNo.Text.Trim.Replace("'", "''") & "' and cpannumber not in ('MERGER2010','TAX EXEMPT')  order by nrisklevel desc"

        loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)

        If loDatatable.Rows.Count > 0 Then
            If loDatatable.Rows(0)("nrisklevel").ToString.Trim <> "" Then
                ' Yes falls through to apply the change; No leaves the grid untouched.
                If LeRiskType.GetColumnValue(LeRiskType.Properties.Columns("Risk Level")) < loDatatable.Rows(0)("nrisklevel") Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Risk Level You have Selcted is lesser than Current , Do you want to change", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End If


        loDatatable = Nothing
        lcSql = ""
        lcSql &= " Select nindreviewperiod, nnonindreviewperiod"
        lcSql = lcSql & " from tblclacccategory Where ccategorycode = '" & LeRiskType.Text.Replace("'", "''") & "'"
        ' Rows(0) below needs the chosen code to exist in tblclacccategory.
        loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
        For x As Integer = 0 To GrVwMain.RowCount - 1
            If GrVwMain.GetRowCellValue(x, GrVwMain.Columns("Select")) = "1" Then
                ' The old type is recorded only when it really changes, so reapplying the same
                ' type keeps an earlier Old Risk Type.
                If GrVwMain.GetRowCellValue(x, GrVwMain.Columns("RiskType")).ToString.Trim <> LeRiskType.Text.Trim Then
                    GrVwMain.SetRowCellValue(x, GrVwMain.Columns("Category Change Flag"), "Y")
                    GrVwMain.SetRowCellValue(x, GrVwMain.Columns("Old Risk Type"), Convert.ToString(GrVwMain.GetRowCellValue(x, GrVwMain.Columns("RiskType"))))
                    GrVwMain.SetRowCellValue(x, GrVwMain.Columns("Category Change PAN"), cTxtPANNo.Text.Trim)
                End If
                GrVwMain.SetRowCellValue(x, GrVwMain.Columns("RiskType"), LeRiskType.Text)
                GrVwMain.SetRowCellValue(x, GrVwMain.Columns("Review Date"), Now.Date)
                If GrVwMain.GetRowCellValue(x, GrVwMain.Columns("CENTITYCODE")) = "I" Then
                    GrVwMain.SetRowCellValue(x, GrVwMain.Columns("Next Review Date"), DateAdd(DateInterval.Month, CDbl(loDatatable.Rows(0)("NINDREVIEWPERIOD")), Now.Date))
                Else
                    GrVwMain.SetRowCellValue(x, GrVwMain.Columns("Next Review Date"), DateAdd(DateInterval.Month, CDbl(loDatatable.Rows(0)("NNONINDREVIEWPERIOD")), Now.Date))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the string flags into every row the view holds.
    ''' </summary>
    Private Sub chkselectall_CheckedChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckedChanged
        Try
            If chkselectall.Checked = True Then
                For i As Integer = 0 To GrVwMain.RowCount - 1
                    GrVwMain.SetRowCellValue(i, "Select", "1")
                Next
            Else
                For j As Integer = 0 To GrVwMain.RowCount - 1
                    GrVwMain.SetRowCellValue(j, "Select", "0")
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a checked row. Y marks the row whose PAN equals the typed PAN as Y and every other
    ''' checked row as C. N clears the flag with a single space for PEP Pan. C marks all checked
    ''' rows as C. PEP Pan records the typed PAN in the Y and C cases.
    ''' </summary>
    Private Sub LePEP_Validating(sender As Object, e As CancelEventArgs) Handles LePEP.Validating
        Dim flag As Boolean = False
        For I As Integer = 0 To GrVwMain.RowCount - 1
            If GrVwMain.GetRowCellValue(I, GrVwMain.Columns("Select")) = "1" Then
                flag = True
            End If
        Next
        If flag = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select the client ", "ZENSATRO")
            Exit Sub
        End If
        If LePEP.EditValue = "Y" Then
            For X As Integer = 0 To GrVwMain.RowCount - 1
                If GrVwMain.GetRowCellValue(X, GrVwMain.Columns("Select")) = "1" Then
                    If GrVwMain.GetRowCellValue(X, GrVwMain.Columns("PanNo")).ToString.Trim = cTxtPANNo.Text.ToString.Trim Then
                        GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Flag"), "Y")
                        GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Pan"), cTxtPANNo.Text.ToString.Trim)
                    Else
                        GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Flag"), "C")
                        GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Pan"), cTxtPANNo.Text.ToString.Trim)
                    End If
                End If
            Next
        ElseIf LePEP.EditValue = "N" Then
            For X As Integer = 0 To GrVwMain.RowCount - 1
                If GrVwMain.GetRowCellValue(X, GrVwMain.Columns("Select")) = "1" Then
                    GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Flag"), "N")
                    GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Pan"), " ")
                End If
            Next
        ElseIf LePEP.EditValue = "C" Then
            For X As Integer = 0 To GrVwMain.RowCount - 1
                If GrVwMain.GetRowCellValue(X, GrVwMain.Columns("Select")) = "1" Then
                    GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Flag"), "C")
                    GrVwMain.SetRowCellValue(X, GrVwMain.Columns("PEP Pan"), cTxtPANNo.Text.ToString.Trim)
                End If
            Next
        End If
    End Sub

    Private Sub FrmCDDModification_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Clears the display and inputs only; the recursion state is reset by the next
            ' frmrefresh.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - CDD Modification", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                GrConMain.DataSource = Nothing
                LePEP.EditValue = Nothing
                LeRiskType.EditValue = Nothing
                cTxtPANNo.Text = ""
            End If
        End If
    End Sub
End Class
