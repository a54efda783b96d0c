' Loads the unit's journal-voucher bill rows for the current financial year from two
' session-suffixed temp tables into the import grid. loadimpJvgrid builds one SQL string, adds
' different filters for the "NEW" and other radio modes, and adds extra header filters for group
' codes listed in Session.ConStringMnc. It then fills dtimpcon through OleDb and rebinds
' GrConJVFileimp with a check-box column.
Option Compare Text

Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.Parameters
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports System.Text.Json
Imports DevExpress.Utils

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows from the last load. A failed query leaves it a new empty table, so the grid is left
    ''' unbound.
    ''' </summary>
    Dim dtimpcon As DataTable
    ''' <summary>
    ''' Check editor attached to the CHK column each time the grid is rebound.
    ''' </summary>
    Dim GrConJVFileimpEditor As RepositoryItemCheckEdit

    Private Sub loadimpJvgrid()

        WaitForm.Instance.ProgressPanel1.Visible = True
        Dim strSQL As String = ""

        Dim sql As String = ""

        Dim errmsg As String = ""

        ' Single quotes are doubled because the group code is placed inside quoted SQL literals
        ' below.
        Dim groupCode As String = Session.GROUP_CODE.ToString.Replace("'", "''")

        strSQL = ""
        strSQL += ComnFunctions.AddSelectStatement("b.Acc_Code,A.ID, a.CONSTRUCTIONHEADER, A.JVTypeName, a.nameOfConstructn, a.Prop, a.Rate, A.UnitName, A.FromPeriod, A.ToPeriod, A.Amount, a.AmountTre, a.AmounTGST, A.sr, A.CCMCREATEDDATE, A.CCMCREATEDTIME, A.CCMCREATEDBY, A.CCMUPDATEDDATE, A.CCMUPDATEDTIME, A.CCMUPDATEDBY, A.FLAG, A.IP_ADDRESS, A.UNIT")
        strSQL += ComnFunctions.AddClnFromStatement("TBL_JV_BILL_TRN_TEMP" & Session.jvSessionString & " A,TBL_JV_BILL_MST_TEMP" & Session.jvSessionString & " B")
        strSQL += ComnFunctions.AddClnWhereStatement("A.CONSTRUCTIONHEADER=b.billheaderid and a.unit='" & groupCode & "'", "")


        Dim col2 As String

        ' Takes the start year from the first four characters, e.g. "2023-24" gives "2023".
        col2 = Val(Session.CurrentFinYear.Substring(0, 4))

        If ComnFunctions.GetForm1RbtText = "NEW" Then
            strSQL = strSQL & " AND B.FINYEAR='" & CStr(Val(Session.CurrentFinYear.Substring(0, 4))) & "'"
            strSQL = strSQL & " AND B.UNIT='" & groupCode & "'"
            ' For start year 2023 this keeps rows with FROMPERIOD >= '01-04-2023' and TOPERIOD <
            ' '01-04-2024'.
            strSQL += " and A.FROMPERIOD>='01-04-" & Val(Session.CurrentFinYear.Substring(0, 4)) & "' and A.TOPERIOD<'01-04-" & CStr(Val(CStr(Session.CurrentFinYear.Substring(0, 4))) + 1) & "'"
            strSQL += " Union "
            ' This second branch matches transaction headers equal to billheaderid+4000 and shows
            ' them with another 4000 added. Bill header 12 matches transaction header 4012, which
            ' the grid shows as 8012.
            strSQL += "select b.Acc_Code,A.ID, (A.CONSTRUCTIONHEADER)+4000 CONSTRUCTIONHEADER , A.JVTypeName, a.nameOfConstructn, a.Prop, a.Rate, A.UnitName, A.FromPeriod, A.ToPeriod, A.Amount, a.AmountTre, a.AmounTGST, A.sr, A.CCMCREATEDDATE, A.CCMCREATEDTIME, A.CCMCREATEDBY, A.CCMUPDATEDDATE, A.CCMUPDATEDTIME, A.CCMUPDATEDBY, A.FLAG, A.IP_ADDRESS, A.UNIT"
            strSQL += " from TBL_JV_BILL_TRN_TEMP" & Session.jvSessionString & " A,TBL_JV_BILL_MST_TEMP" & Session.jvSessionString & " B where A.CONSTRUCTIONHEADER=(b.billheaderid+4000) and a.unit='" & groupCode & "'"
            strSQL = strSQL & " AND B.FINYEAR='" & CStr(Val(Session.CurrentFinYear.Substring(0, 4))) & "'"
            strSQL = strSQL & " AND B.UNIT='" & groupCode & "'"
            strSQL += "and A.FROMPERIOD>='01-04-" & Val(Session.CurrentFinYear.Substring(0, 4)) & "' and A.TOPERIOD<'01-04-" & CStr(Val(CStr(Session.CurrentFinYear.Substring(0, 4))) + 1) & "'"

        Else
            strSQL = strSQL & " AND B.FINYEAR='" & CStr(Val(Session.CurrentFinYear.Substring(0, 4))) & "'"
            strSQL = strSQL & " AND B.UNIT='" & groupCode & "'"

            strSQL += " and A.FROMPERIOD>='01-04-" & col2 & "' and A.TOPERIOD<'01-04-" & CStr(Val(CStr(col2)) + 1) & "'"
        End If

        ' These filters are appended to whatever query has been built so far. In NEW mode that is
        ' the second SELECT of the union.
        If Session.ConStringMnc.Contains(Session.GROUP_CODE) Then
            strSQL = strSQL & " AND B.FINYEAR='" & CStr(CInt(Val(Session.CurrentFinYear.Substring(0, 4))) + 1) & "'"
            strSQL = strSQL & " AND B.UNIT='" & groupCode & "'"

            ' ConStringMnc is a comma list of "value;year" entries. Each entry must contain a
            ' semicolon, or reading part (1) fails.
            Dim pjuA As String() = Session.ConStringMnc.Split(","c)
            For Each _Gr As String In pjuA
                Dim col1pjuMnc As String = ""
                Dim col2pjuMnc As String = ""

                Dim pjuAMnc As String() = _Gr.Split(";"c)
                col1pjuMnc = pjuAMnc(0)
                col2pjuMnc = pjuAMnc(1)

                If Val(Session.CurrentFinYear.Substring(0, 4)) = col2pjuMnc Then
                    ' Both operands are strings, so + joins them as text: year 2023 and value "15"
                    ' give CONSTRUCTIONHEADER=202315.
                    strSQL += " and a.CONSTRUCTIONHEADER=" & CStr(Val(Session.CurrentFinYear.Substring(0, 4))) + col1pjuMnc
                End If

                If CInt(Val(Session.CurrentFinYear.Substring(0, 4))) + 1 = col2pjuMnc Then
                    strSQL += " and a.CONSTRUCTIONHEADER=" & CStr(CInt(Val(Session.CurrentFinYear.Substring(0, 4))) + 1) + col1pjuMnc
                End If

            Next
        End If

        ' Sorts by the output column alias, so the +4000 rows from the union sort by their shifted
        ' headers.
        strSQL += "  order by CONSTRUCTIONHEADER DESC"


        Dim imptcon As OleDbConnection = New OleDbConnection(Session.ConStringJV)
        Dim impadapter As OleDbDataAdapter
        dtimpcon = New DataTable
        Try
            impadapter = New OleDbDataAdapter(strSQL, imptcon)
            ' Fill opens and closes the connection itself. Errors are only shown to the user, and
            ' execution continues with the empty table.
            impadapter.Fill(dtimpcon)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
        GrConJVFileimp.DataSource = Nothing

        ' Columns are cleared so that columns from a previous binding do not remain when the data
        ' is rebound.
        GrVwJVFileimp.Columns.Clear()

        GrVwJVFileimp.OptionsBehavior.Editable = False
        If dtimpcon.Rows.Count > 0 Then
            GrConJVFileimp.DataSource = dtimpcon.DefaultView
            GrVwJVFileimp.OptionsBehavior.Editable = True
            AddCheckBoxSelect()
            ' The columns are hidden by position, so reordering the SELECT list changes which
            ' fields are hidden.
            GrVwJVFileimp.Columns(1).Visible = False
            GrVwJVFileimp.Columns(2).Visible = False
            GrVwJVFileimp.Columns(3).Visible = False
            GrVwJVFileimp.Columns(8).Visible = False
            GrVwJVFileimp.Columns(15).Visible = False
            GrVwJVFileimp.Columns(16).Visible = False
            GrVwJVFileimp.Columns(17).Visible = False
            GrVwJVFileimp.Columns(18).Visible = False
            GrVwJVFileimp.BestFitColumns
            ' This assumes a column named CHK exists in the view at this point.
            GrVwJVFileimp.Columns("CHK").ColumnEdit = GrConJVFileimpEditor
        End If


        WaitForm.Instance.ProgressPanel1.Visible = False
    End Sub

End Class
