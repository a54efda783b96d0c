' Form logic for bulk sub-brokerage setup. Exchange and client grids share a selection column that
' the select-all boxes and a text-file import set to 1 or 0. Selected client rows are then written
' to a pipe-delimited file and passed to LdUtil.DownloadFile. The branch list is loaded from an
' Oracle query built from resource SQL fragments, which is optionally encrypted with a random
' token. The sub-broker checkbox switches its rate fields on, or turns them off and resets them.
' Option Compare Text makes every = and Select Case string test here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Connection helper; FillBranchCode runs its query through LD_DataReader.
    ''' </summary>
    Dim mobjLDconnection As LDconnection
    ''' <summary>
    ''' Form-level fields rather than locals; ImportClientList refills them on every import.
    ''' </summary>
    Dim dat As OpenFileDialog
    Dim OpenFile As String
    Dim FileNam As String
    Dim MyReadFile2 As StreamReader
    Dim LineStr As String
    ''' <summary>
    ''' Export file name and relative path; ExportClientList sets them before calling
    ''' GetClientListExport.
    ''' </summary>
    Dim strexport As String
    Dim strexportpath As String


    Private Sub nchkSelectAllExch_CheckedChanged(sender As Object, e As EventArgs) Handles nchkSelectAllExch.CheckStateChanged
        Try
            If grVwExchange.RowCount = 0 Then
                If nchkSelectAllExch.CheckState = CheckState.Unchecked Then Exit Sub
                Dim dr As DialogResult
                dr = XtraMessageBox.Show(My.Resources.Resource.no_rec_found, Resources.Resource.dealo & Text, MessageBoxButtons.OK)
                nchkSelectAllExch.Checked = False
                Exit Sub
            End If
            If nchkSelectAllExch.CheckState = CheckState.Checked Then
                ' Writes 1 (checked) or 0 into the selection column of every row; with 3 rows, i
                ' runs 0 to 2.
                For i As Integer = 0 To grVwExchange.RowCount - 1
                    grVwExchange.SetRowCellValue(i, Resources.Resource.unm, 1)
                Next
            Else
                For i As Integer = 0 To grVwExchange.RowCount - 1
                    grVwExchange.SetRowCellValue(i, Resources.Resource.unm, 0)
                Next
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the exchange handler, for the client grid; GetClientListExport later reads this
    ''' column as UNM.
    ''' </summary>
    Private Sub nchkSelectAllClient_CheckedChanged(sender As Object, e As EventArgs) Handles nchkSelectAllClient.CheckStateChanged
        Try
            If grVwClientList.RowCount = 0 Then
                If nchkSelectAllClient.CheckState = CheckState.Unchecked Then Exit Sub
                Dim dr As DialogResult
                dr = XtraMessageBox.Show(My.Resources.Resource.no_rec_found, Resources.Resource.dealo & Text, MessageBoxButtons.OK)
                nchkSelectAllClient.Checked = False
                Exit Sub
            End If
            If nchkSelectAllClient.CheckState = CheckState.Checked Then
                For i As Integer = 0 To grVwClientList.RowCount - 1
                    grVwClientList.SetRowCellValue(i, Resources.Resource.unm, 1)
                Next
            Else
                For i As Integer = 0 To grVwClientList.RowCount - 1
                    grVwClientList.SetRowCellValue(i, Resources.Resource.unm, 0)
                Next
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub


    Private Sub cmdImportClientList_Click(sender As Object, e As EventArgs) Handles cmdImportClientList.Click
        ImportClientList()
    End Sub


    ''' <summary>
    ''' A firm name is required first. Each file line is trimmed and looked up in the client-code
    ''' column, and a matching row gets selection 1. Unmatched lines are ignored and existing
    ''' selections are never cleared, so an import adds to the current selection. For example, " A01
    ''' " found at row 4 marks row 4, while "ZZ9" returns a negative index and is skipped.
    ''' </summary>
    Private Sub ImportClientList()
        Try
            If leldfirmname.Text.Trim = "" Then
                Dim dr1 As DialogResult
                dr1 = XtraMessageBox.Show("Sub Broker Name cannot be blank !", Me.Text)
                leldfirmname.Focus()
                Exit Sub
            End If
            dat = New OpenFileDialog
            If dat.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                OpenFile = dat.FileName
                If dat.FileName = "" Then Exit Sub
                FileNam = dat.SafeFileName
                Dim cc As Integer = 0
                Dim strClientCode As String
                strClientCode = ""
                If File.Exists(OpenFile) Then
                    MyReadFile2 = File.OpenText(OpenFile)
                    Do
                        LineStr = MyReadFile2.ReadLine
                        ' ReadLine returns Nothing only at end of file; a blank line comes back
                        ' empty and simply fails the lookup.
                        If LineStr Is Nothing Then Exit Do
                        strClientCode = LineStr.Trim()
                        cc = grVwClientList.LocateByValue(Resources.Resource.clac, strClientCode)
                        If cc >= 0 Then
                            grVwClientList.SetRowCellValue(cc, Resources.Resource.unm, 1)
                        End If
                    Loop While LineStr IsNot Nothing
                    MyReadFile2.Close()
                End If
            End If
        Finally
            ' Runs whether or not the dialog was confirmed or the file existed.
            dat.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Overwrites the target (append False) using the system default encoding. It returns False
    ''' when no row is selected or an error occurs, and True only after every selected row and the
    ''' end marker are written.
    ''' </summary>
    Private Function GetClientListExport(ByVal fName As String, ByVal FNameWithPath As String) As Boolean
        Dim Sb As New StringBuilder
        Dim MyWriteFile As New StreamWriter(LocalDirectory & FNameWithPath, False, System.Text.Encoding.Default)
        Dim croTmp As Object = Nothing
        Try
            ' ToTable copies only the rows that pass the view's current filter, in its sort order,
            ' so hidden rows are not exported.
            Dim NewTable1 = TryCast(grVwClientList.DataSource, DataView).ToTable()
            ' CBool maps the grid's 1/0 selection values to True/False.
            croTmp = (From s In NewTable1.Rows
                      Where CBool(s.Item("UNM"))
                      Select s).ToArray

            If croTmp.Length = 0 Then
                ShowMessageBox(My.Resources.Resource.sel_rec, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                grVwClientList.Focus()
                MyWriteFile.Close()
                Return False
            End If

            For Each row In croTmp
                ' Each line is code, name and a trailing pipe, e.g. "A01|Name One|"; the builder
                ' is cleared so lines don't accumulate.
                Sb.Append(row.ITEM(Resources.Resource.clac) & "|" & row.ITEM(Resources.Resource.dealnames) & "|")
                MyWriteFile.WriteLine(Sb.ToString())
                Sb.Clear()
            Next
            ' Terminator line written after all client rows.
            MyWriteFile.WriteLine("<END>")
            MyWriteFile.Close()
        Catch ex As Exception
            ErrorMsg(ex, Me)
            Return False
        Finally
            Sb = Nothing
            ' Dispose also covers the error path, where Close was never reached.
            If MyWriteFile IsNot Nothing Then
                MyWriteFile.Dispose()
            End If
            MyWriteFile = Nothing
        End Try
        Return True

    End Function

    Private Sub ExportClientList()
        ' A timestamp in the resource format keeps each export's name distinct.
        strexport = "ClientListBulkBrokerage_" + Now.ToString(Resources.Resource.dmmhmm) + ".txt"
        strexportpath = Resources.Resource.exportdirectory & "\" & strexport
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Export, Constants.mnuldBulkBrokUpdate)
        ' The wait indicator is shown here, and every exit path below sets it back to False.
        WaitForm.Instance(Resources.Resource.pleasewait, Me) = True
        Try
            If Not GetClientListExport(strexport, strexportpath) Then
                WaitForm.Instance(Resources.Resource.norecfound, Nothing) = False
                Exit Sub
            Else
                Logger.WriteLog(LogCategory.Debug, Resources.Resource.ok_clientsexport)
            End If
            ' Runs only after the file was written successfully; each failure is logged nowhere
            ' else but closes the wait indicator.
            If Not LdUtil.DownloadFile(LocalDirectory, strexport) Then
                WaitForm.Instance(Resources.Resource.norecfound, Nothing) = False
                Exit Sub
            Else
                Logger.WriteLog(LogCategory.Debug, Resources.Resource.ok_sendclientslist)
            End If
            WaitForm.Instance(Resources.Resource.norecfound, Nothing) = False
        Catch ex As Exception
            WaitForm.Instance(Resources.Resource.norecfound, Nothing) = False
            ErrorMsg(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only when lcvalue matches the branch key, compared case-insensitively. Branch-level
    ''' users get an extra join and a branch condition added to the SQL. The firm name has its
    ''' quotes doubled before being placed in the literal, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Public Sub FillBranchCode(ByRef lcvalue As String)
        Dim reader As OracleDataReader
        Dim strError As String = ""
        Dim strSql As String = ""
        Try
            GC.Collect()
            Select Case lcvalue
                Case Resources.Resource.fillbranch_key
                    ' Cleared up front, so a failed or empty query leaves the list empty rather
                    ' than stale.
                    ccboBranch.Properties.Items.Clear()
                    strSql = ""
                    strSql += Resources.Resource.sql_branch_select
                    strSql += Resources.Resource.sql_branch_from
                    If UserLevel = UserLevels.Branch Then strSql += Resources.Resource.sql_branch_join
                    strSql &= Resources.Resource.sql_branch_firm & Replace(leldfirmname.EditValue & "", "'", "''") & Resources.Resource.sql_branch_firm_end
                    If UserLevel = UserLevels.Branch Then strSql += GetBranchCondition(Resources.Resource.sql_branch_column, Resources.Resource.sql_branch_alias)
                    strSql += Resources.Resource.sql_branch_order
                    ' Four random bytes form a UInt32; shifting right by 8 keeps 24 bits, and
                    ' dividing by 16777216 (2^24) gives a fraction in [0,1). For example,
                    ' 0x80000000 becomes 8388608, which yields 0.5. The token is kept in
                    ' QueryToken and appended before encryption, and both the plain and encrypted
                    ' SQL are logged.
                    If SqlMode = Resources.Resource.sqlmode_encrypted Then
                        Dim tokenBytes(3) As Byte
                        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                            rng.GetBytes(tokenBytes)
                        End Using
                        QueryToken = CStr(CSng((BitConverter.ToUInt32(tokenBytes, 0) >> 8) / 16777216.0))
                        strSql = strSql + Resources.Resource.sql_token_sep + QueryToken
                        Logger.WriteLog(LogCategory.Debug, Resources.Resource.log_sql_plain + strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "SQL_CRYPTO_KEY_PLACEHOLDER")
                        Logger.WriteLog(LogCategory.Debug, Resources.Resource.log_sql_encrypted + strSql)
                    End If
                    GC.Collect()
                    ' SqlMode is passed along so the call receives the same mode used to build the
                    ' text.
                    reader = mobjLDconnection.LD_DataReader(strSql, ConnServer, ConnUser, ConnSchemas(0), strError, Nothing, SqlMode)
                    Logger.WriteLog(LogCategory.Debug, strSql)
                    If reader Is Nothing Then Exit Sub
                    If Not reader.HasRows Then
                        reader.Close()
                        Exit Sub
                    End If
                    With reader
                        While .Read()
                            ' A null branch code becomes an empty item. F4 closes the dropdown,
                            ' and the hidden editor means values can only be picked from the list.
                            ccboBranch.Properties.Items.Add(IIf(IsDBNull(reader(Resources.Resource.col_branchcode)), "", reader(Resources.Resource.col_branchcode)))
                            ccboBranch.Properties.CloseUpKey = New KeyShortcut(Keys.F4)
                            ccboBranch.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                        End While
                    End With
                    reader.Close()
                    ' Reached only after rows were read.
                    leldfirmname.Properties.Appearance.Font = New System.Drawing.Font(Resources.Resource.font_name, 7.8F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End Select
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checked enables the code, the four rate boxes with their type selectors, SLBM and volume
    ''' brokerage. Unchecked disables them, sets rates to "0" and selectors to "Value", and clears
    ''' the code and the shown name, so no stale sub-broker values remain.
    ''' </summary>
    Private Sub chksubrokflag1_CheckedChanged(sender As Object, e As EventArgs) Handles chksubrokflag1.CheckStateChanged
        If chksubrokflag1.CheckState = CheckState.Checked Then
            ctxtsubcode1.Enabled = True
            lejobbing1per.Enabled = True
            leoptions1per.Enabled = True
            lefutures1per.Enabled = True
            ledelivery1per.Enabled = True
            ntxtjobbing1.Enabled = True
            ntxtdelivery1.Enabled = True
            ntxtoptions1.Enabled = True
            ntxtfutures1.Enabled = True
            ctxtvolbrokerage1.Enabled = True
            ntxtslbm1.Enabled = True
            leslbm1per.Enabled = True
        Else
            ctxtsubcode1.Enabled = False
            ntxtslbm1.Enabled = False
            ctxtsubcode1.Text = ""
            lejobbing1per.Enabled = False
            leoptions1per.Enabled = False
            lefutures1per.Enabled = False
            ledelivery1per.Enabled = False
            ntxtjobbing1.Enabled = False
            ntxtdelivery1.Enabled = False
            ntxtoptions1.Enabled = False
            ntxtfutures1.Enabled = False

            ntxtjobbing1.Text = "0"
            ntxtdelivery1.Text = "0"
            ntxtoptions1.Text = "0"
            ntxtfutures1.Text = "0"
            ntxtslbm1.Text = "0"
            leslbm1per.Text = "Value"
            leslbm1per.Enabled = False

            lejobbing1per.Text = "Value"
            leoptions1per.Text = "Value"
            lefutures1per.Text = "Value"
            ledelivery1per.Text = "Value"
            lblsubbroker1name.Text = ""
            ctxtvolbrokerage1.Enabled = False
        End If
    End Sub
End Class
