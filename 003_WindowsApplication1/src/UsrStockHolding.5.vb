' Looks up brokerage and charge settings for a rate sheet and scheme, and writes them into grids
' on this control and on the main form's loUsrLDDetails control. BindBrokerage runs its queries
' one after another: two of them set bank and stamp-duty charges, and four further lookups keyed
' by account group and scheme each pass their rows to UpdateBrokerageRows with a different
' brokerage grid. UpdateBrokerageRows compares those rows with the grid, dates the old row and
' appends an "OUT" row for each changed value. GetFirmDefault and GetFirmRecord return one value
' keyed on the firm chosen in leldfirmname. Every query is built by joining getsqldefColl
' fragments with values quoted through SqlText. Option Compare Text makes the string comparisons
' here case-insensitive.
Option Compare Text
Imports CCMService
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraRichEdit.Fields
Imports DevExpress.XtraRichEdit.Model
Imports System.Drawing.Drawing2D
Imports System.DateTime
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraCharts
Imports lcs = TORVEDOR.clsCCMSUtility
Imports ccm = CCMService.clsUtility
Imports System.Linq
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports TORVEDOR.ClsGenerateFileAPI
Imports CCMService.Cl_Authentication
Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Used by GetFirmDefault and GetFirmRecord to run single-value lookups, so it must be assigned
    ''' before either of them is called.
    ''' </summary>
    Dim lcValidate As clsValidate

    ''' <summary>
    ''' Doubles each single quote so that a value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil, and Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs its lookups strictly in order inside one Try, so an exception at any step stops all
    ''' later steps, while grid edits already made stay in place.
    ''' </summary>
    Private Sub BindBrokerage(ByVal fk_acschemeid As String, ByVal fk_acgroupid As String, ByVal pacratesheet As String)
        Dim lcs As String = ""
        Dim lcrslt As String = ""
        Dim lcfk_exchangeid As String = ""

        Dim dt As New DataTable()
        Try
            lcs = ""
            ' The first lookup is keyed on the rate sheet and on the scheme code typed in
            ' cTxtSchemeCode, not on the fk_acschemeid argument.
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("871e816800b7fa27181a71913711bd7c") + SqlText(pacratesheet) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("661d3de6264215c838cf2ce1898255ed") + SqlText(cTxtSchemeCode.Text.Trim()) + "'"

            dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)

            If dt.Rows.Count > 0 Then
                If GrVwBankChgDet.RowCount > 0 Then
                    ' The opening charge goes into grid row 0 and is also kept in
                    ' acopeningcharges. Text that cannot convert to Long throws here, which skips
                    ' every later lookup.
                    GrVwBankChgDet.SetRowCellValue(0, "bankchg", dt.Rows(0)("msdp").ToString.Trim())
                    ' This locks the whole bankchg column, not just row 0, once a value has been
                    ' loaded from the database.
                    GrVwBankChgDet.Columns("bankchg").OptionsColumn.AllowEdit = False
                    acopeningcharges = CType(dt.Rows(0)("msdp").ToString.Trim(), Long)
                End If

            End If


            If lcEnv.MainForm.loUsrLDDetails.grVwdpdetails.RowCount > 0 Then
                ' The stamp-duty lookup runs only when the first detail row has both a scheme id
                ' and a group. Because the condition uses And, both sides are always evaluated.
                If lcEnv.MainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, "fk_acschemeid").ToString.Trim <> "" _
                        And lcEnv.MainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, "grp").ToString.Trim <> "" Then
                    lcs = ""

                    lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("9392")
                    lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("cb2a7f4150cad302626bddb771b5006e") + SqlText(lcEnv.MainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, "fk_acschemeid").ToString.Trim) + "'"
                    lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("c6ac09815e3f34b59c0d0f6e0a600788") + SqlText(lcEnv.MainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, "grp").ToString.Trim) + "'"
                    lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("58e8a7f07514b519d081b162f4209cbd")

                    dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)

                    ' Stamp duty is also fetched when the scheme check returns no rows, as long as
                    ' the scheme is for "CM", matched in any letter case.
                    If dt.Rows.Count > 0 Or lcEnv.MainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, "fk_shareschemefor").ToString.Trim = "CM" Then

                        lcs = ""

                        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("386a58ede26c845e8a13a6778048cd32")
                        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("c227207c8b5d48217a1b156f9d87ff73")
                        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("dcb9efa5ab39fdd1ac58b1999a42e40b") + SqlText(lcEnv.MainForm.loUsrLDDetails.ctxtldbranchcode.Text.Trim()) + "d3d9446802a44259755d38e6d163e820" + SqlText(pacratesheet) + "'"
                        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("ed7b7c80300c9d798ae49e8d7fef8ffb") + SqlText(pacratesheet) + "'"


                        dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)
                        If dt.Rows.Count > 0 Then
                            If GrVwBankChgDet.RowCount > 0 Then
                                ' Stamp duty goes into the bankchg cell of the fourth grid row
                                ' (handle 3) and into stampdutycharges, with the same Long
                                ' conversion rule as the opening charge.
                                GrVwBankChgDet.SetRowCellValue(3, "bankchg", dt.Rows(0)("ACSCHEME_STAMPDUTY").ToString.Trim())
                                stampdutycharges = CType(dt.Rows(0)("ACSCHEME_STAMPDUTY").ToString.Trim(), Long)
                            End If
                        End If
                    End If

                End If

            End If
            lcs = ""
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("43da566314261dc433df65c26fbbffb2")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("95cacb22b042b4fec9b0b0c39c29bb91") + SqlText(pacratesheet) + "'"
            dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)
            If dt.Rows.Count > 0 Then
                ' Only the first returned row supplies the exchange id.
                lcfk_exchangeid = dt.Rows(0)("fk_exchangeid").ToString.Trim()
            End If
            dt = Nothing
            lcs = ""
            ' The four blocks below share one shape: a group filter, a fixed fragment, a scheme
            ' filter and the same fragment again. Each result reaches UpdateBrokerageRows only
            ' when at least one row comes back.
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("5fa3f73b8e3f7b6896a43fc0fead1714") + SqlText(fk_acgroupid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("21f30aaa3d2f5c8d147329b18d65e9c4")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("4e1a9c7b2d6f3085a1c9e7d4b2f60a38") + SqlText(fk_acschemeid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")

            dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' For jobbing brokerage the compared value column is fk_ammsid. The other
                    ' three grids get their column name from getsqldefColl.
                    UpdateBrokerageRows(lcEnv.MainForm.loUsrLDDetails.grvwldjobbingbrokerage, dt, "fk_ammsid")
                End If
            End If
            dt = Nothing
            lcs = ""
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("1f61782c328f8950a60934126f834415") + SqlText(fk_acgroupid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("21f30aaa3d2f5c8d147329b18d65e9c4")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("9b2e6d4f1a8c7350e2d9b6a4c1f83e57") + SqlText(fk_acschemeid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")
            dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    UpdateBrokerageRows(lcEnv.MainForm.loUsrLDDetails.grvwlddeliverybrokerage, dt, LdSchil.UsrLDSchilCls.getsqldefColl("e8b41d7a3c9f6025b7d1e4a8c3f92b61"))
                End If
            End If

            dt = Nothing
            lcs = ""
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8825d8ac21e544435e8e7d4bb9a62cf7") + SqlText(fk_acgroupid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("21f30aaa3d2f5c8d147329b18d65e9c4")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("c7d31f8a5e0b4296d8a3e1c6b9f24d70") + SqlText(fk_acschemeid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")
            dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    UpdateBrokerageRows(lcEnv.MainForm.loUsrLDDetails.grvwldturnoverbrokerage, dt, LdSchil.UsrLDSchilCls.getsqldefColl("5d9c2e8b1f4a7063c9e5d2b8a1f47c36"))
                End If
            End If

            dt = Nothing
            lcs = ""
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8730c9f3fb891093fc197b4d3b1ebfda") + SqlText(fk_acgroupid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("21f30aaa3d2f5c8d147329b18d65e9c4")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("2a6f9e1c4d7b8035f6e2a9d1c4b73e08") + SqlText(fk_acschemeid) + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8fc2d791140f98cc11098be1b04b57c1")
            dt = lcCore.GetDataTable(lcs, lcEnv.DbUser, lcEnv.DbPassword, lcEnv.DbServers(0), lcrslt, Nothing)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    UpdateBrokerageRows(lcEnv.MainForm.loUsrLDDetails.grvwextrabrokerage, dt, LdSchil.UsrLDSchilCls.getsqldefColl("a3f72c1e9d5b8406e1c7a3f9d2b65e14"))
                End If
            End If
        Catch ex As Exception
            ' Errors are shown to the user and are not rethrown, so callers cannot tell whether
            ' every grid was updated.
            lcEnv.ShowError(ex, Nothing)
        End Try


    End Sub
    ''' <summary>
    ''' For each source row, finds the grid rows with the same exchange, business type, group and
    ''' from-date. Where the cColumnfield value differs, it stamps today's date on the old row and
    ''' appends a row that carries the new value. E.g. a grid value of 0.05 against a source value
    ''' of 0.03 leaves the old row dated today and adds a row with 0.03, a blank from-date and
    ''' "OUT".
    ''' </summary>
    Private Sub UpdateBrokerageRows(ByVal gview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal dt As DataTable, ByVal cColumnfield As String)
        Dim lcCnt As Integer
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                For lcCnt = 0 To dt.Rows.Count - 1
                    With gview
                        ' VB evaluates the upper bound once, so rows appended during this pass are
                        ' not scanned again for the same source row.
                        For i = 0 To .RowCount - 1
                            ' The comparisons act on Object values and are late bound. And
                            ' evaluates all four of them even after one has failed.
                            If .GetRowCellValue(i, "fk_exchangeid") = dt.Rows(lcCnt)("fk_exchangeid") And .GetRowCellValue(i, "fk_businesstypeid") = dt.Rows(lcCnt)("fk_businesstypeid") And .GetRowCellValue(i, "fk_acgroupid") = dt.Rows(lcCnt)("fk_acgroupid") And .GetRowCellValue(i, "fd_fromdate") = dt.Rows(lcCnt)("fd_fromdate") Then

                                If .GetRowCellValue(i, cColumnfield) <> dt.Rows(lcCnt)(cColumnfield) Then

                                    ' The existing row is closed by setting its from-date to today
                                    ' as dd/MM/yyyy text. It then no longer matches source rows
                                    ' that carry its old date.
                                    .SetRowCellValue(i, "fd_fromdate", Format(Now, "dd/MM/yyyy"))
                                    ' Focus is saved because AddNewRow moves focus to the new row.
                                    ' It is restored right after the row is committed.
                                    Dim c As Integer = .FocusedRowHandle


                                    .AddNewRow()
                                    Dim flag As Boolean = .UpdateCurrentRow

                                    ' The code treats the last row handle as the row just
                                    ' appended, and fills it by that handle.
                                    Dim focour As Integer = .RowCount - 1

                                    .FocusedRowHandle = c

                                    ' The appended row copies the exchange, ledger, product,
                                    ' business type and group keys from the matched row. Only the
                                    ' compared column takes the source value.
                                    .SetRowCellValue(focour, "fk_exchangeid", .GetRowCellValue(i, "fk_exchangeid"))
                                    .SetRowCellValue(focour, "fk_acledgerid", .GetRowCellValue(i, "fk_acledgerid"))
                                    .SetRowCellValue(focour, cColumnfield, dt.Rows(lcCnt)(cColumnfield))


                                    ' The from-date is left blank and buysell is set to "OUT" to
                                    ' mark the appended row.
                                    .SetRowCellValue(focour, "fd_fromdate", "")
                                    .SetRowCellValue(focour, "fk_productid", .GetRowCellValue(i, "fk_productid"))
                                    .SetRowCellValue(focour, "fk_businesstypeid", .GetRowCellValue(i, "fk_businesstypeid"))
                                    .SetRowCellValue(focour, "fk_acgroupid", .GetRowCellValue(i, "fk_acgroupid"))
                                    .SetRowCellValue(focour, "buysell", "OUT")


                                End If

                            End If
                        Next
                    End With
                Next

            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a lookup keyed on the selected firm name, and returns the first column of the result
    ''' through lcValidate.GetRecord. leldfirmname must have a value, since its EditValue is
    ''' converted to text.
    ''' </summary>
    Private Function GetFirmDefault(ByVal pValue As String) As String
        Dim lcs As String = ""
        Dim lcdefault As String = ""
        lcs = ""
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8da6b82c0f3fcc9d31f8afdd1d115c51")
        lcs = lcs & "('" + SqlText(lcEnv.MainForm.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim) + "'"
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("560253f0507ae54a3be9bf4e06c7b9ee")
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("930b865aa095b2dc2a5db2fd6f6ee53a")
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("2ddf421ca6c7d911d4413b2626703d32")
        ' On a server database the query also filters by the login user. DbUser is trimmed but not
        ' passed through SqlText. Both branches end with the pValue filter.
        If lcEnv.DatabaseType = lcEnv.DbTypes.Server Then
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("5e22cf2a6a1348ed8dced2acd8d67409") + lcEnv.DbUser.Trim() + "'"
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("5f56417edcd9069ff53c8829f509762b")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8cbab9c76337ff1685c571e4ee8230ff")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("e0dce59084460f54db65eb150b6671be") + SqlText(pValue) + "'"
        Else
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("75d00cd78c27c8ccc8d7cc9af64115d5")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("8cbab9c76337ff1685c571e4ee8230ff")
            lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("e0dce59084460f54db65eb150b6671be") + SqlText(pValue) + "'"
        End If
        lcdefault = lcValidate.GetRecord(lcs, 0)
        Return lcdefault
    End Function
    ''' <summary>
    ''' Returns the first column of a lookup that matches the selected firm name and pCode. The
    ''' closing parenthesis added after pCode closes a group that one of the fragments opens.
    ''' </summary>
    Private Function GetFirmRecord(ByVal pCode As String) As String
        Dim lcs As String = ""
        Dim lcdefault As String = ""

        lcs = ""
        lcs = ""
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("411bfa78559efd477d52ee00abeb1fcf")
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("f7112ab241b5daeec2a4b016634d39be") + SqlText(lcEnv.MainForm.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim) + "'"
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("7c449799cc8348af0ad79ebb2a16b6da") + SqlText(pCode) + "')"
        lcs = lcs & LdSchil.UsrLDSchilCls.getsqldefColl("427fb5b1db94c1f80f5d37f9f60bb6fc")

        lcdefault = lcValidate.GetRecord(lcs, 0)
        Return lcdefault
    End Function
End Class
