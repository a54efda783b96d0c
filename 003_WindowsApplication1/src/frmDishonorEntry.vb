' Lets the user pick an option code and a firm, loads matching cheque rows into a grid, exports
' them to two comma-separated text files, and then records the export in the database. Refresh
' runs two queries through obj and LoadXMLDMS, where the first returns a count that feeds the
' second, and binds the result to GrconData. Save stays disabled until a refresh reaches its end.
' Save runs ExportDishonorXL and calls the DMS_dishonorInsert procedure only when ExportDone comes
' back set. Option Compare Text makes every string comparison here case-insensitive, including the
' option checks against "CM", "C" and "T".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR

Public Class frmDishonorEntry
    Inherits DevExpress.XtraEditors.XtraForm
    Private Property loDataTable As Object
    ''' <summary>
    ''' Holds the cnt value from the first refresh query; it is passed into the second query as its
    ''' fifth argument.
    ''' </summary>
    Dim RegCount As Integer = 0
    Dim TotCount As Integer = 0
    ''' <summary>
    ''' Set to True only on the last line of ExportDishonorXL, so a cancelled dialog or an exception
    ''' leaves it False and blocks the database insert in cmdSave_Click.
    ''' </summary>
    Dim ExportDone As Boolean = False

    ''' <summary>
    ''' Shared query object for every getDishnorEntry call on this form; the second argument (1 to
    ''' 7) picks which result set comes back.
    ''' </summary>
    Dim obj As New TORVEDOR.clsMasterother
    Dim loldmasterdet As New TORVEDOR.clsLdmasterdetails

    Private Sub frmDishonorEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape closes the form at once, without the confirmation prompt that cmdExit asks
            ' for.
            If e.KeyCode = Keys.Escape = True Then
                Me.Close()
            End If
        Catch ex As Exception
            Call ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim strResponse As String = ""
        Dim dtResult As DataTable = New DataTable
        Dim errMsg As String = ""
        Try
            ' Stops before any server call when no option is chosen.
            If leOption.Text.Trim = "" Then
                Dim rs As DialogResult = XtraMessageBox.Show("Select option", "Alert " & Me.Text)
                Exit Sub
            End If

            ' Called with 1 and blank filters; the cnt column of the first returned row becomes
            ' RegCount.
            strResponse = obj.getDishnorEntry(gnLngCommanID, 1, "", "", "", "", "", gsCheckString)
            dtResult = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString)
            RegCount = dtResult.Rows(0)("cnt")

            ' Filters on the option text, the firm EditValue (which holds ZnCode, not the
            ' displayed firm name), the first four characters of gsFinYear, and RegCount.
            strResponse = obj.getDishnorEntry(gnLngCommanID, 2, leOption.Text, lefirm.EditValue, gsFinYear.Substring(0, 4), RegCount, "", gsCheckString)
            dtResult = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString)
            ' A Nothing result is treated as "no records", and focus returns to the option lookup.
            If dtResult Is Nothing Then
                Dim rs As DialogResult = XtraMessageBox.Show("No Record", "Alert " & Me.Text)
                Dim Bsds As Boolean = leOption.Focus()
                Exit Sub
            End If

            GrconData.DataSource = dtResult
            ' Hides every column, then reveals only the six named ones below with new captions, so
            ' those six columns are expected in the result.
            For i As Integer = 0 To grvwdata.Columns.Count - 1
                grvwdata.Columns(i).Visible = False
            Next

            grvwdata.Columns("chno").Visible = True
            grvwdata.Columns("chno").Caption = "Cheque-No"
            grvwdata.Columns("adrs").Visible = True
            grvwdata.Columns("adrs").Caption = "Address 1"
            grvwdata.Columns("employer").Visible = True
            grvwdata.Columns("employer").Caption = "Banker"
            grvwdata.Columns("sanctionlmt").Visible = True
            grvwdata.Columns("sanctionlmt").Caption = "Sanction Amount"
            grvwdata.Columns("acno").Visible = True
            grvwdata.Columns("acno").Caption = "Account No"
            grvwdata.Columns("addsno").Visible = True
            grvwdata.Columns("addsno").Caption = "Check Digit"

            ' Save is enabled here because ExportDishonorXL reads its rows back from
            ' GrconData.DataSource.
            cmdSave.Enabled = True
        Catch ex As Exception
            Call ShowErrors(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes two text files from the grid rows. For each row, two extra queries run per file, and
    ''' every returned row becomes one output line. ExportDone is set only after both files are
    ''' written.
    ''' </summary>
    Private Sub ExportDishonorXL()
        ExportDone = False

        Try
            Dim strResponse As String
            Dim normalstr As String
            Dim RegStrData As String = ""
            Dim TotStrData As String = ""
            Dim CmbO As String = ""
            Dim CmbS As String
            Dim errMsg As String = ""
            Dim loDatatable0 As DataTable = New DataTable
            Dim loDatatable1 As DataTable = New DataTable
            Dim loDatatable2 As DataTable = New DataTable
            Dim loDatatable3 As DataTable = New DataTable
            Dim ldatatable As DataTable = New DataTable
            Dim Descrpn As String
            Dim grcData As New DataTable


            ' The rows come from the grid's current data source, so the export reflects the last
            ' refresh.
            ldatatable = CType(GrconData.DataSource, DataTable)

            ' Any other option value leaves CmbO empty, and the suggested file name then starts
            ' with "_".
            If leOption.Text = "CM" Then
                CmbO = "Combined_Details"
            ElseIf leOption.Text = "C" Then
                CmbO = "Combined_Total"
            ElseIf leOption.Text = "T" Then
                CmbO = "Total_Only"
            End If


            ' Uses a 12-hour clock. For example, option "C" at 14:05 suggests
            ' "Combined_Total_02-05.txt".
            normalstr = CmbO + "_" + TimeOfDay.ToString("hh-mm") + ".txt"
            ' Same text as normalstr. It is kept separately because normalstr is reused as a line
            ' buffer in the second file's loop.
            CmbS = CmbO + "_" + TimeOfDay.ToString("hh-mm") + ".txt"

            SaveFileDialog1.FileName = normalstr
            ' Cancelling here returns with ExportDone still False, so nothing is inserted.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The Using block closes the writer even when an exception leaves the loop early.
            Using loTextFile As New System.IO.StreamWriter(SaveFileDialog1.FileName)

            Dim strTitle As String = ""
            Dim strOption As String = ""

            ' Each grid row's trimmed sanctionlmt is sent, together with the firm value, to
            ' queries 3 and 4.
            For n As Integer = 0 To ldatatable.Rows.Count - 1
                Descrpn = ldatatable.Rows(n)("sanctionlmt").ToString.Trim
                strResponse = obj.getDishnorEntry(gnLngCommanID, 3, "", lefirm.EditValue.ToString.Trim, "", "", Descrpn, gsCheckString)
                loDatatable2 = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString)

                strResponse = obj.getDishnorEntry(gnLngCommanID, 4, "", lefirm.EditValue.ToString.Trim, "", "", Descrpn, gsCheckString)
                loDatatable3 = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString)

                ' Rows with a blank sanctionlmt write no lines, although both queries for that row
                ' have already run.
                If ldatatable.Rows(n)("sanctionlmt").ToString.Trim <> "" Then
                    For sIndex = 0 To loDatatable2.Rows.Count - 1
                        ' Builds the layout "acno,Refno,brcode,znname,dd-MM-yyyy,Regular,addsno,"
                        ' with a trailing comma. For example, acno 501, Refno R7, brcode 12,
                        ' znname East and addsno 3 give "501,R7,12,East,<today>,Regular,3,".
                        RegStrData = ldatatable.Rows(n)("acno") & ","
                        RegStrData = RegStrData & Trim(loDatatable2.Rows(sIndex)("Refno")) & ","
                        RegStrData = RegStrData & Trim(loDatatable2.Rows(sIndex)("brcode")) & ","
                        RegStrData = RegStrData & Trim(loDatatable2.Rows(sIndex)("znname")) & ","
                        RegStrData = RegStrData & Now.Date.ToString("dd-MM-yyyy") & ","
                        RegStrData &= "Regular"
                        RegStrData &= "," & ldatatable.Rows(n)("addsno") & ","
                        loTextFile.WriteLine(RegStrData)
                    Next
                End If
                ' Appends the query-4 rows in the same layout, after all the query-3 lines of the
                ' same grid row.
                If ldatatable.Rows(n)("sanctionlmt").ToString.Trim <> "" Then
                    For sIndex = 0 To loDatatable3.Rows.Count - 1
                        TotStrData = ldatatable.Rows(n)("acno") & ","
                        TotStrData = TotStrData & Trim(loDatatable3.Rows(sIndex)("Refno")) & ","
                        TotStrData = TotStrData & Trim(loDatatable3.Rows(sIndex)("brcode")) & ","
                        TotStrData = TotStrData & Trim(loDatatable3.Rows(sIndex)("znname")) & ","
                        TotStrData = TotStrData & Now.Date.ToString("dd-MM-yyyy") & ","
                        TotStrData &= "Regular"
                        TotStrData &= "," & ldatatable.Rows(n)("addsno") & ","
                        loTextFile.WriteLine(TotStrData)
                    Next
                End If

            Next
            loTextFile.Flush()
            loTextFile.Close()
            End Using

            ' A second dialog opens with the same suggested name. Cancelling here keeps the first
            ' file but leaves ExportDone False.
            SaveFileDialog1.FileName = CmbS
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Using loTextFile2 As New System.IO.StreamWriter(SaveFileDialog1.FileName)
            For i As Integer = 0 To ldatatable.Rows.Count - 1

                Descrpn = ldatatable.Rows(i)("sanctionlmt").ToString.Trim
                ' Queries 5 and 6 feed the second file, and their rows supply column rm where the
                ' first file used Refno.
                strResponse = obj.getDishnorEntry(gnLngCommanID, 5, "", lefirm.EditValue.ToString.Trim, "", "", Descrpn, gsCheckString)
                loDatatable0 = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString)


                strResponse = obj.getDishnorEntry(gnLngCommanID, 6, "", lefirm.EditValue.ToString.Trim, "", "", Descrpn, gsCheckString)
                loDatatable1 = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString)


                If ldatatable.Rows(i)("sanctionlmt").ToString.Trim <> "" Then
                    For llreg = 0 To loDatatable0.Rows.Count - 1
                        normalstr = ldatatable.Rows(i)("acno") & ","
                        normalstr = normalstr & Trim(loDatatable0.Rows(llreg)("rm")) & ","
                        normalstr = normalstr & Trim(loDatatable0.Rows(llreg)("brcode")) & ","
                        normalstr = normalstr & Trim(loDatatable0.Rows(llreg)("znname")) & ","
                        normalstr = normalstr & Now.Date.ToString("dd-MM-yyyy") & ","
                        normalstr &= "Regular"
                        normalstr &= "," & ldatatable.Rows(i)("addsno") & ","
                        loTextFile2.WriteLine(normalstr)
                    Next
                End If
                If ldatatable.Rows(i)("sanctionlmt").ToString.Trim <> "" Then
                    For llTot = 0 To loDatatable1.Rows.Count - 1
                        TotStrData = ldatatable.Rows(i)("acno") & ","
                        TotStrData = TotStrData & Trim(loDatatable1.Rows(llTot)("rm")) & ","
                        TotStrData = TotStrData & Trim(loDatatable1.Rows(llTot)("brcode")) & ","
                        TotStrData = TotStrData & Trim(loDatatable1.Rows(llTot)("znname")) & ","
                        TotStrData = TotStrData & Now.Date.ToString("dd-MM-yyyy") & ","
                        TotStrData &= "Regular"
                        TotStrData &= "," & ldatatable.Rows(i)("addsno") & ","
                        loTextFile2.WriteLine(TotStrData)
                    Next
                End If

            Next
            loTextFile2.Flush()
            loTextFile2.Close()
            End Using
            ' Reached only after both files have been written and closed without an exception.
            ExportDone = True
        Catch ex As Exception
            ' Errors are reported with no owner form, and ExportDone stays False.
            Call ShowErrors(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The DataSource check loads the option list only once, even if the handle is created again.
    ''' </summary>
    Private Sub leOption_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leOption.HandleCreated
        Dim strResponse As String = ""
        Dim errMsg As String = ""
        Try
            With leOption
                If .Properties.DataSource Is Nothing Then
                    strResponse = obj.getDishnorEntry(gnLngCommanID, 7, "", "", "", "", "", gsCheckString)
                    .Properties.DataSource = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("dishdesc", 20, "dishdesc"))
                    Dim ff As Integer = .Properties.Columns.Add(New LookUpColumnInfo("dishdesc", 20, "dishdesc"))
                    ' Value and display member are both dishdesc, so leOption.Text is the exact
                    ' code sent to the queries and to the insert.
                    .Properties.ValueMember = "dishdesc"
                    .Properties.DisplayMember = "dishdesc"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            Call ShowErrors(ex, Nothing)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            ' Only Yes continues; No and Cancel both do nothing.
            Dim ans As String = XtraMessageBox.Show("Do yo want to Export this data in GL Upload", "Alert " & Me.Text, MessageBoxButtons.YesNoCancel)
            If ans = vbYes Then
                ExportDishonorXL()
                If Not ExportDone Then Exit Sub
                Dim alParm As New ArrayList
                'DMS_dishonorInsert
                With alParm
                    ' The first entry is the procedure name. Each parameter after it is an
                    ' "@name|C|0|value" string passed through dbsp_RunExecuteNonQuery.
                    .Add("DMS_dishonorInsert")
                    .Add("@dishdesc|C|0|" & leOption.Text.Trim)
                    ' The firm parameter is the lookup's ZnCode value, the same one used to filter
                    ' the queries.
                    .Add("@firmid|C|0|" & lefirm.EditValue.Trim)
                End With
                ' This insert runs only when ExportDishonorXL wrote and closed both files.
                Dim strResponse As String = CStr(ExecFunctionScaler("dbsp_RunExecuteNonQuery", alParm, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), 1))
                ' The first two characters of the reply are a status code, and the text after them
                ' is shown in either case. For example, "00Saved" displays "Saved".
                If strResponse.Substring(0, 2) <> "00" Then
                    Dim rs As DialogResult = XtraMessageBox.Show(strResponse.Substring(2), "Alert " & Me.Text, MessageBoxButtons.OK)
                Else
                    XtraMessageBox.Show(strResponse.Substring(2), "Alert " & Me.Text, MessageBoxButtons.OK)
                End If
            End If

        Catch ex As Exception
            Call ShowErrors(ex, Nothing)
        End Try
    End Sub

    Private Sub frmDishonorEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Save stays disabled until a refresh fills the grid.
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Only a Yes answer closes the form; No returns without changes.
        Dim ans As String = XtraMessageBox.Show("Are yo sure !!! Do yo want to Close " + Me.Text, "Alert " & Me.Text, MessageBoxButtons.YesNo)
        If ans = vbYes Then
            GrconData.DataSource = Nothing
            Me.Dispose()
            Me.Close()
            ' Re-enables the main menu entry that opens this form.
            My.Forms.frmMain.mnuDishonorExport.Enabled = True
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    Private Sub lefirm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefirm.HandleCreated
        Try
            Me.lefirm.Visible = True

            Dim strResponse As String = ""
            Dim errMsg As String = ""

            With lefirm
                If .Properties.DataSource Is Nothing Then
                    ' The firm list comes from loldmasterdet rather than obj, requested with 4.
                    strResponse = loldmasterdet.getALLFirmnumber(gnLngCommanID, 4, gsCheckString)
                    .Properties.DataSource = LoadXMLDMS(strResponse, gsDmsServer, gsDmsDatabase, gsDmsLogin(0), errMsg, gsCheckString).DefaultView

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The list never drops down, so the user picks a firm by typing, helped by
                    ' autocomplete.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False

                    .Properties.Columns.Add(New LookUpColumnInfo("firmname", 20, "Firm-No"))
                    Dim ff As Integer = .Properties.Columns.Add(New LookUpColumnInfo("ZnCode", 10, "Zone-Code"))
                    .Properties.DisplayMember = "firmname"
                    ' The box shows firmname while EditValue holds ZnCode, and ZnCode is the value
                    ' every query and the insert receive.
                    .Properties.ValueMember = "ZnCode"
                    .Properties.Columns("ZnCode").Visible = False
                End If
            End With
        Catch ex As Exception
            Call ShowErrors(ex, Me)
        End Try
    End Sub

End Class
