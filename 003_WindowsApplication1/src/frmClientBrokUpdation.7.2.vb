' Loads one client's brokerage assignments for a firm into four grids (jobbing, delivery, turnover
' and extra charges) and checks valid-upto dates as the user edits the jobbing grid.
' ShowLDGridData reads the firm's product-separation flag once and uses it in all four grid
' queries. It then reloads the field moproducttable. The grid handlers read the shared mcUact and
' leFirm.EditValue, and an empty mcUact turns off both date checking and the detail dialog. Option
' Compare Text makes every String comparison in this file case-insensitive, including lcproductsty
' = "N" and the late-bound cell comparisons in Searchbrok.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs five queries in a fixed order: the setup flag first, because each later grid query
    ''' reads lcproductsty, then the jobbing, delivery, turnover and extra-charges grids, then the
    ''' product table. Each grid query is a UNION ALL of the client's stored rows and generated
    ''' 'NIL' rows for every exchange-group and product pair the client has no stored row for.
    ''' </summary>
    Private Sub ShowLDGridData(ByVal mnNewCommonClientnumber As Integer, ByVal mcNewAccountType As String)
        Dim lcproductsty As String = ""
        Dim lcsql_str As String = ""
        Dim lctitle As String = ""
        Dim lcNewAcc As String = ""
        Dim lninttrq As Integer = 0
        Dim lndeliintrq As Integer = 0
        Dim ldTable As New DataTable
        Try
            lcsql_str = ""

            ' Reads the firm's product-separation flag. If the firm has no setup row, lcproductsty
            ' stays "" and the product-code filter below is never added.
            lcsql_str = lcsql_str & "SELECT LDBO.TBLSETUPPARAMETERS.CPRODUCTSEPERATEBROKERAGE "
            lcsql_str = lcsql_str & "FROM LDBO.TBLSETUPPARAMETERS@CMLDLINK where cfirmnumber='" & leFirm.EditValue.ToString & "' "
            ldTable = LD_DataTable(lcsql_str, gcUserId, gcUserPass, gcDataString(LocationType.mIntranet), lctitle)
            If ldTable.Rows.Count > 0 Then
                lcproductsty = ldTable.Rows(0).Item("CPRODUCTSEPERATEBROKERAGE").ToString.Trim()
            End If
            ldTable = Nothing

            lcsql_str = ""
            ' The first branch returns the client's stored jobbing rows joined to their product
            ' description. rowidtochar exposes each row's identifier as crowid, and the generated
            ' rows below set crowid to '0', so a value of '0' marks a row that does not exist in
            ' the table.
            lcsql_str = lcsql_str & "select tblLDClJobbingBrok.cexchcode,tblLDClJobbingBrok.CBOOKTYPE,tblLDClJobbingBrok.CJOBBINGBROKCODE,tblLDClJobbingBrok.DVALIDUPTO, "
            lcsql_str = lcsql_str & "ldbo.tblproductinformation.cproductdescription,tblLDClJobbingBrok.Cgroupcode,tblLDClJobbingBrok.nprouctcode,rowidtochar(tblLDClJobbingBrok.rowid) as crowid "
            lcsql_str = lcsql_str & "from tblLDClJobbingBrok,ldbo.tblproductinformation@cmldlink "
            lcsql_str = lcsql_str & "where tblLDClJobbingBrok.nprouctcode=ldbo.tblproductinformation.nproductcode "
            lcsql_str = lcsql_str & "and ldbo.tblproductinformation.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClJobbingBrok.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClJobbingBrok.ncommonclientnumber = " & mnNewCommonClientnumber & " "

            ' The second branch pairs each exchange-group row of the firm with each product of the
            ' same firm. Each pair gets the code 'NIL' padded to ten characters and the far date
            ' 31/12/2999, which Searchbrok and the BeforeLeaveRow handler treat as the open-ended
            ' date. The column positions line up with the first branch.
            lcsql_str = lcsql_str & " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CJOBBINGBROKCODE"", "
            lcsql_str = lcsql_str & "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql_str = lcsql_str & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid "
            lcsql_str = lcsql_str & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql_str = lcsql_str & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            ' Leaves out the pairs the client already has stored rows for, by comparing
            ' concatenated keys. For example, exchange code 'EX ' with group 'G1' and product 12
            ' becomes 'EXG112' on both sides, because both sides trim the codes the same way.
            lcsql_str = lcsql_str & "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql_str = lcsql_str & "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from tblLDClJobbingBrok "
            lcsql_str = lcsql_str & "where tblLDClJobbingBrok.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClJobbingBrok.ncommonclientnumber = " & mnNewCommonClientnumber & " ) "

            ' This AND comes after the NOT IN subquery closes, so it narrows only the generated
            ' branch. With the flag 'N' or 'n', only product code 0 gets placeholder rows, and
            ' stored rows for other products still appear.
            If lcproductsty = "N" Then
                lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If

            ' The ORDER BY sorts the whole union. Within one exchange, book type and product, rows
            ' come in date order, so the 31/12/2999 placeholder sorts after any stored row with an
            ' earlier date. The date check in Searchbrok looks only at rows above the edited one.
            lcsql_str = lcsql_str & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldTable = LD_DataTable(lcsql_str, gcUserId, gcUserPass, gcDataString(LocationType.mIntranet), lctitle)
            ' When the query returns no rows, DataSource is left as it was, so the grid keeps its
            ' previous binding. ClearGrids is what unbinds all four grids.
            If Not (ldTable Is Nothing) Then
                If ldTable.Rows.Count > 0 Then
                    grconldjobbingbrokerage.DataSource = ldTable.DefaultView
                    grvwldjobbingbrokerage.BestFitColumns()
                End If
            End If

            ' setLDGrids runs whether or not the query bound any data. The key names which grid it
            ' applies to.
            setLDGrids("LDJOBBING")
            SetRepoGridLookupEdit("CyteVo", leFirm.EditValue.ToString, "N")

            ldTable = Nothing

            lcsql_str = ""
            ' Builds the same two-branch query against the delivery table, with CDELIVERYBROKCODE
            ' in place of the jobbing code.
            lcsql_str = lcsql_str & "Select tblLDClDeliveryBrok.CEXCHCODE,tblLDClDeliveryBrok.CBOOKTYPE,tblLDClDeliveryBrok.CDELIVERYBROKCODE,tblLDClDeliveryBrok.DVALIDUPTO, "
            lcsql_str = lcsql_str & "ldbo.tblproductinformation.cproductdescription,tblLDClDeliveryBrok.Cgroupcode,tblLDClDeliveryBrok.nprouctcode,rowidtochar(tblLDClDeliveryBrok.rowid) as crowid "
            lcsql_str = lcsql_str & "from tblLDClDeliveryBrok,ldbo.tblproductinformation@cmldlink "
            lcsql_str = lcsql_str & "where tblLDClDeliveryBrok.nprouctcode=ldbo.tblproductinformation.nproductcode "
            lcsql_str = lcsql_str & "and ldbo.tblproductinformation.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClDeliveryBrok.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClDeliveryBrok.ncommonclientnumber = " & mnNewCommonClientnumber & " "

            lcsql_str = lcsql_str & " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CDELIVERYBROKCODE"", "
            lcsql_str = lcsql_str & "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql_str = lcsql_str & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid  "
            lcsql_str = lcsql_str & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql_str = lcsql_str & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            lcsql_str = lcsql_str & "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql_str = lcsql_str & "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from tblLDClDeliveryBrok "
            lcsql_str = lcsql_str & "where tblLDClDeliveryBrok.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClDeliveryBrok.ncommonclientnumber = " & mnNewCommonClientnumber & " ) "

            If lcproductsty = "N" Then
                lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcsql_str = lcsql_str & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldTable = LD_DataTable(lcsql_str, gcUserId, gcUserPass, gcDataString(LocationType.mIntranet), lctitle)
            If Not (ldTable Is Nothing) Then
                If ldTable.Rows.Count > 0 Then
                    grconlddeliverybrokerage.DataSource = ldTable.DefaultView
                    grvwlddeliverybrokerage.BestFitColumns()
                End If
            End If
            setLDGrids("LDDELIVERY")

            ldTable = Nothing
            lcsql_str = ""
            ' Builds the same two-branch query against the turnover table, with CTURNOVERBROKCODE
            ' as the code column.
            lcsql_str = lcsql_str & "select tblLDClTurnOver.CEXCHCODE,tblLDClTurnOver.CBOOKTYPE,tblLDClTurnOver.CturnoverbrokCODE,tblLDClTurnOver.DVALIDUPTO, "
            lcsql_str = lcsql_str & "ldbo.tblproductinformation.cproductdescription,tblLDClTurnOver.Cgroupcode ,tblLDClTurnOver.nprouctcode,rowidtochar(tblLDClTurnOver.rowid) as crowid "
            lcsql_str = lcsql_str & "from tblLDClTurnOver,ldbo.tblproductinformation@cmldlink "
            lcsql_str = lcsql_str & "where tblLDClTurnOver.nprouctcode = ldbo.tblproductinformation.nproductcode "
            lcsql_str = lcsql_str & "and ldbo.tblproductinformation.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClTurnOver.ncommonclientnumber = " & mnNewCommonClientnumber & " "
            lcsql_str = lcsql_str & "and tblLDClTurnOver.cfirmnumber='" & leFirm.EditValue.ToString & "' "

            lcsql_str = lcsql_str & " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CTURNOVERBROKCODE"", "
            lcsql_str = lcsql_str & "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql_str = lcsql_str & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"" ,'0' as crowid "
            lcsql_str = lcsql_str & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql_str = lcsql_str & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            lcsql_str = lcsql_str & "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql_str = lcsql_str & "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from tblLDClTurnOver "
            lcsql_str = lcsql_str & "where tblLDClTurnOver.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and tblLDClTurnOver.ncommonclientnumber = " & mnNewCommonClientnumber & " ) "

            If lcproductsty = "N" Then
                lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcsql_str = lcsql_str & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"

            ldTable = LD_DataTable(lcsql_str, gcUserId, gcUserPass, gcDataString(LocationType.mIntranet), lctitle)
            If Not (ldTable Is Nothing) Then
                If ldTable.Rows.Count > 0 Then
                    grconldturnoverbrokerage.DataSource = ldTable.DefaultView
                    grvwldturnoverbrokerage.BestFitColumns()
                End If
            End If
            setLDGrids("LDTURNOVER")
            ldTable = Nothing
            lcsql_str = ""
            ' Builds the same two-branch query against the extra-charges table. Its result is
            ' bound through grconldextrabrokerage, and columns are fitted on grvwextrabrokerage.
            lcsql_str = lcsql_str & "SELECT TBLLDCLEXTRACHARGES.CEXCHCODE,TBLLDCLEXTRACHARGES.CBOOKTYPE,TBLLDCLEXTRACHARGES.CEXTRACHARGESCODE,TBLLDCLEXTRACHARGES.DVALIDUPTO,"
            lcsql_str = lcsql_str & "LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION,TBLLDCLEXTRACHARGES.CGROUPCODE,TBLLDCLEXTRACHARGES.NPROUCTCODE ,rowidtochar(TBLLDCLEXTRACHARGES.rowid) as crowid "
            lcsql_str = lcsql_str & "FROM TBLLDCLEXTRACHARGES,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql_str = lcsql_str & "WHERE TBLLDCLEXTRACHARGES.NPROUCTCODE=LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "AND TBLLDCLEXTRACHARGES.NCOMMONCLIENTNUMBER = " & mnNewCommonClientnumber & " "
            lcsql_str = lcsql_str & "AND TBLLDCLEXTRACHARGES.cfirmnumber='" & leFirm.EditValue.ToString & "' "

            lcsql_str = lcsql_str & " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CEXTRACHARGESCODE"", "
            lcsql_str = lcsql_str & "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql_str = lcsql_str & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid  "
            lcsql_str = lcsql_str & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql_str = lcsql_str & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            lcsql_str = lcsql_str & "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql_str = lcsql_str & "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from TBLLDCLEXTRACHARGES "
            lcsql_str = lcsql_str & "where TBLLDCLEXTRACHARGES.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "and TBLLDCLEXTRACHARGES.ncommonclientnumber = " & mnNewCommonClientnumber & " ) "

            If lcproductsty = "N" Then
                lcsql_str = lcsql_str & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If

            lcsql_str = lcsql_str & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldTable = LD_DataTable(lcsql_str, gcUserId, gcUserPass, gcDataString(LocationType.mIntranet), lctitle)
            If Not (ldTable Is Nothing) Then
                If ldTable.Rows.Count > 0 Then
                    grconldextrabrokerage.DataSource = ldTable.DefaultView
                    grvwextrabrokerage.BestFitColumns()
                End If
            End If
            setLDGrids("LDEXTRACHARGE")

            ldTable = Nothing
            ' Clears moproducttable before the reload. If the query below throws, the field stays
            ' Nothing instead of holding another client's products.
            moproducttable = Nothing

            lcsql_str = ""
            ' Loads the client's product rows into moproducttable in product-code order. Unlike
            ' the other results, this table is not bound to a grid here.
            lcsql_str = lcsql_str & "Select CPRODUCTDESCRIPTION,CFLAG ,CSTATUSQUO,NPRODUCTCODE, NDEBIT, NCREDIT "
            lcsql_str = lcsql_str & "from tblLDClProduct "
            lcsql_str = lcsql_str & "where ncommonclientnumber = " & mnNewCommonClientnumber & " "
            lcsql_str = lcsql_str & "and tblLDClProduct.cfirmnumber='" & leFirm.EditValue.ToString & "' "
            lcsql_str = lcsql_str & "order by NPRODUCTCODE"

            moproducttable = LD_DataTable(lcsql_str, gcUserId, gcUserPass, gcDataString(LocationType.mIntranet), lctitle)
            Exit Sub

        Catch ex As Exception
            ' Any failing query ends the method at that point. Grids bound before the failure keep
            ' their new data, and the grids after it keep their old data.
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unbinds the four brokerage grids. moproducttable and the setLDGrids settings are left
    ''' unchanged.
    ''' </summary>
    Private Sub ClearGrids()
        Try
            grconldjobbingbrokerage.DataSource = Nothing
            grconlddeliverybrokerage.DataSource = Nothing
            grconldturnoverbrokerage.DataSource = Nothing
            grconldextrabrokerage.DataSource = Nothing
            Exit Sub

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True when the row at lncurrentrow conflicts with other rows that have the same
    ''' exchange code, book type and product code. When mcUact is empty it exits before any check,
    ''' and the result is the default False. lnrecs is used as the row handle and counts up
    ''' alongside lni, so row handle 0 through RowCount - 1 are visited.
    ''' </summary>
    Private Function Searchbrok(ByRef lcexch As String, ByRef lcBooktype As String, ByRef logrid As DevExpress.XtraGrid.Views.Grid.GridView, ByVal lncurrentrow As Integer, ByRef ldvalidupto As Date, ByVal lnprod As Integer, ByVal lcbrokcode As String, ByVal lcbrokfield As String) As Boolean
        Dim lnrecs As Integer = 0
        Dim lnBadData As Boolean = False
        Dim lni As Integer
        If mcUact = "" Then
            Exit Function
        End If
        ' Open-ended mode: any other row in the grid with the same key that also holds 31/12/2999
        ' is a conflict, so only one open-ended row per key passes. This mode shows no message.
        If Format(ldvalidupto, "dd/MM/yyyy") = "31/12/2999" Then
            For lni = 0 To logrid.RowCount - 1
                If lnrecs <> lncurrentrow AndAlso logrid.GetRowCellValue(lnrecs, "CEXCHCODE") = lcexch Then
                    If logrid.GetRowCellValue(lnrecs, "CBOOKTYPE") = lcBooktype Then
                        If logrid.GetRowCellValue(lnrecs, "NPROUCTCODE") = lnprod Then
                            If logrid.GetRowCellValue(lnrecs, "DVALIDUPTO") = "31/12/2999" Then
                                lnBadData = True
                            End If
                        End If
                    End If
                End If
                lnrecs = lnrecs + 1
            Next
        Else
            ' Dated mode: only rows above the current one are checked, and they must also carry
            ' the same brokerage code in the column named by lcbrokfield.
            For lni = 0 To logrid.RowCount - 1
                If lnrecs < lncurrentrow Then
                    If logrid.GetRowCellValue(lnrecs, "CEXCHCODE") = lcexch Then
                        If logrid.GetRowCellValue(lnrecs, "CBOOKTYPE") = lcBooktype Then
                            If logrid.GetRowCellValue(lnrecs, "NPROUCTCODE") = lnprod Then
                                If logrid.GetRowCellValue(lnrecs, lcbrokfield) = lcbrokcode Then
                                    ' Each earlier row's date is formatted to a day string and
                                    ' converted back before comparing. An earlier row whose date
                                    ' is the same as or later than the new date raises the message
                                    ' and marks the row bad. Only strictly earlier dates pass.
                                    If CDate(Format(logrid.GetRowCellValue(lnrecs, "DVALIDUPTO"), "dd/MM/yyyy")) = ldvalidupto Or CDate(Format(logrid.GetRowCellValue(lnrecs, "DVALIDUPTO"), "dd/MM/yyyy")) > ldvalidupto Then
                                        XtraMessageBox.Show("Brokerage valid upto date can not smaller than previously assigned date", "ZENSATRO -  Brokerage Validation")
                                        lnBadData = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                lnrecs = lnrecs + 1
            Next
        End If
        Return lnBadData
    End Function
    ''' <summary>
    ''' Double-clicking a row's book-type cell opens frmDisplayJobBrok modally for that row's
    ''' jobbing code. Nothing happens when mcUact is empty or another column is focused.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        If mcUact = "" Then
            Exit Sub
        End If
        If grvwldjobbingbrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' The check only catches Nothing. A DBNull cell passes it, and ToString then yields an
            ' empty code.
            If grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("CJOBBINGBROKCODE")) Is Nothing Then
                Exit Sub
            End If
            ' These shared values are set before the dialog is created and shown.
            mbCalledFromClient = True
            mbCalledFrombrokslabverify = False
            pcLDFirmcode = CStr(leFirm.EditValue)
            Dim lcjobbcode As String = grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("CJOBBINGBROKCODE")).ToString
            Dim objfrm As New frmDisplayJobBrok(lcjobbcode)
            objfrm.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            objfrm.Dispose()
            objfrm = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Runs only when the focused cell is the valid-upto date. Negative handles, such as the
    ''' new-item row, are skipped.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        Dim lnrowhandle As Integer = grvwldjobbingbrokerage.FocusedRowHandle
        If lnrowhandle < 0 Then
            Exit Sub
        End If
        Try
            If grvwldjobbingbrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then
                ' An empty date blocks leaving the row until the user enters one.
                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(lnrowhandle, "DVALIDUPTO")) Then
                    XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    e.Allow = False
                    Exit Sub
                End If
                Dim lcnewexch As String = grvwldjobbingbrokerage.GetRowCellValue(lnrowhandle, "CEXCHCODE")
                Dim lcnewbook As String = grvwldjobbingbrokerage.GetRowCellValue(lnrowhandle, "CBOOKTYPE")
                ' If Searchbrok finds a conflict, the date is set back to the open-ended
                ' 31/12/2999 and the row is left without blocking, because e.Allow is not set to
                ' False in this case.
                If Searchbrok(lcnewexch, lcnewbook, grvwldjobbingbrokerage, lnrowhandle, grvwldjobbingbrokerage.GetRowCellValue(lnrowhandle, "DVALIDUPTO"), grvwldjobbingbrokerage.GetRowCellValue(lnrowhandle, "NPROUCTCODE"), grvwldjobbingbrokerage.GetRowCellValue(lnrowhandle, "CJOBBINGBROKCODE"), "CJOBBINGBROKCODE") = True Then
                    grvwldjobbingbrokerage.SetRowCellValue(lnrowhandle, "DVALIDUPTO", "31/12/2999")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Unlike the other methods in this file, errors here are passed to CatchOperations
            ' with Nothing rather than the form.
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class
