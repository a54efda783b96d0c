' Handles F2 lookups in the client-detail grid, fills lookup editors with code lists, and reacts
' when the product text box is validated. On F2 in the C/M ID or T/M ID column of grvwUCCDetails,
' a handler builds a LIKE query from column 1 of the focused row, shows it in frmCommonSearch, and
' writes the chosen value back into that row. The HandleCreated handlers query gen_tab_dtl once
' per editor and bind the result, encrypting the SQL first when gstrSecondDBApplicable is 1. They
' share the globals clientlevel.gstrClientIntCode, pubSearchString, pubDocNo and the connection
' settings, and every Try block hands its exceptions to HandleException.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls


Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Opens a C/M ID search from the grid and writes the selected code into the focused row's
    ''' nolvcdslcmid cell.
    ''' </summary>
    Private Sub repolecdslCMID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repolecdslCMID.KeyDown
        Try
            Dim frmcomsearch As frmCommonSearch
            Dim strsearchQuery As String
            Dim strgridcolvalue As String
            Dim indexval As Integer
            Dim temp_str() As String
            Dim strsearchfield As String
            ' The search term is the text before the first "-" in column 1, so "12345 - NAME"
            ' gives "12345". This parse runs only after F2 on the C/M ID column.
            ' With no "-" in the cell, IndexOf returns -1, Substring throws, and the Catch passes
            ' that to HandleException.
            ' With no client loaded, F2 does nothing.
            If clientlevel.gstrClientIntCode = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                Select Case 1
                    Case 1
                        ' Under Option Compare Text this caption test ignores case, so "c/m id"
                        ' would also match.
                        If grvwUCCDetails.FocusedColumn.Caption = "C/M ID" Then

                            strsearchQuery = ""
                            indexval = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString().IndexOf("-")
                            strgridcolvalue = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString().Substring(0, indexval).Trim()
                            strsearchQuery += " SELECT G.CM_INTERNAL_CODE ""C/M ID"",L0.LONG_TXT "
                            ' The search term goes inside '%...%' and so can match anywhere in
                            ' CM_INTERNAL_CODE. Single quotes are doubled first, so a term O'NEIL
                            ' becomes 'O''NEIL' in the SQL. Only active rows of table 4080 at
                            ' hierarchy 0 or 1 can match.
                            strsearchQuery = strsearchQuery & " FROM GENERAL_TABLES G LEFT OUTER JOIN GENERAL_IDENTIFIER I ON  ""CM ID"" = ""TM ID"" AND I.""TABLE_NO""  = G.TABLE_NO AND I.HIERARCHY=G.HIERARCHY WHERE  G.TABLE_NO = 4080 AND G.HIERARCHY IN (0,1) AND G.CM_INTERNAL_CODE LIKE '%" + strgridcolvalue.Replace("'", "''") + "%' AND G.ACTIVE_STATUS='Y' "
                            ' The shared pubSearchString is emptied before each search form opens.
                            pubSearchString = ""
                            frmcomsearch = New frmCommonSearch
                            frmcomsearch.pcSearchFormCap = "Search Results"
                            frmcomsearch.StartPosition = FormStartPosition.CenterParent
                            frmcomsearch.SearchFiledsList = "nolvcdslcmid:C/M ID,ltxtdescription:Description"
                            frmcomsearch.SearchSQL = strsearchQuery
                            Dim strsearchtext As String = frmcomsearch.ctxtSreachText.Text.ToUpper
                            frmcomsearch.OrderBy = "C/M ID"
                            frmcomsearch.ShowDialog()
                            ' An empty or blank ResultList means nothing was chosen: the form is
                            ' disposed and the row is left unchanged.
                            If frmcomsearch.ResultList.Trim() = "" Then
                                frmcomsearch.Dispose()
                                Exit Sub
                            Else
                                ' The return string is split on ":" and part 1 is used, so
                                ' "X:12345" writes "12345". It is read before Dispose. A string
                                ' with no ":" makes temp_str(1) throw, and the Catch passes that
                                ' to HandleException.
                                temp_str = Split(frmcomsearch.pcSearchRetString, ":")
                                frmcomsearch.Dispose()
                                Me.grvwUCCDetails.SetRowCellValue(Me.grvwUCCDetails.FocusedRowHandle, "nolvcdslcmid", temp_str(1))
                            End If
                            frmcomsearch = Nothing
                        End If
                End Select
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as the C/M ID handler, but for the T/M ID column: it writes into nolvcdsltmid
    ''' and labels the result column "T/M ID". The WHERE clause is the same, still on
    ''' CM_INTERNAL_CODE.
    ''' </summary>
    Private Sub repolecdslTMID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repolecdslTMID.KeyDown
        Try
            Dim frmcomsearch As frmCommonSearch
            Dim strsearchQuery As String
            Dim strgridcolvalue As String
            Dim indexval As Integer
            Dim temp_str() As String
            Dim strsearchfield As String
            If clientlevel.gstrClientIntCode = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                Select Case 1
                    Case 1
                        If grvwUCCDetails.FocusedColumn.Caption = "T/M ID" Then
                            strsearchQuery = ""
                            ' Like the C/M handler, this parses column 1 only after F2 on the
                            ' T/M ID column, so other keys never hit the "-" parse.
                            indexval = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString().IndexOf("-")
                            strgridcolvalue = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString().Substring(0, indexval).Trim()
                            strsearchQuery += " SELECT G.CM_INTERNAL_CODE ""T/M ID"", L0.LONG_TXT "
                            strsearchQuery = strsearchQuery & " FROM GENERAL_TABLES G LEFT OUTER JOIN GENERAL_IDENTIFIER I ON  ""CM ID"" = ""TM ID"" AND I.""TABLE_NO""  = G.TABLE_NO AND I.HIERARCHY=G.HIERARCHY WHERE  G.TABLE_NO = 4080 AND G.HIERARCHY IN (0,1) AND G.CM_INTERNAL_CODE LIKE '%" + strgridcolvalue.Replace("'", "''") + "%' AND G.ACTIVE_STATUS='Y' "

                            pubSearchString = ""
                            frmcomsearch = New frmCommonSearch
                            frmcomsearch.pcSearchFormCap = "Search Results"
                            frmcomsearch.StartPosition = FormStartPosition.CenterParent
                            frmcomsearch.SearchFiledsList = "nolvcdsltmid:T/M ID,ltxtdescription:Description"
                            frmcomsearch.SearchSQL = strsearchQuery
                            Dim strsearchtext = frmcomsearch.ctxtSreachText.Text.ToUpper
                            frmcomsearch.OrderBy = "T/M ID"
                            Dim dlgresult As DialogResult
                            ' The dialog result is stored, but only ResultList decides whether the
                            ' row is updated.
                            dlgresult = frmcomsearch.ShowDialog()
                            If frmcomsearch.ResultList.Trim() = "" Then
                                frmcomsearch.Dispose()
                                Exit Sub
                            Else
                                temp_str = Split(frmcomsearch.pcSearchRetString, ":")
                                frmcomsearch.Dispose()

                                Me.grvwUCCDetails.SetRowCellValue(Me.grvwUCCDetails.FocusedRowHandle, "nolvcdsltmid", temp_str(1))
                            End If
                            frmcomsearch = Nothing
                        End If
                End Select
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the account-opening-source lookup from active rows of table 4898, sorted by code.
    ''' </summary>
    Private Sub lecdslacopeningsource_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslacopeningsource.HandleCreated
        Dim strSQLQuery As String = ""
        Dim strmsg As String = ""
        Try
            With lecdslacopeningsource
                ' The list is loaded only while DataSource is unset. If the handle is created
                ' again, the editor is not queried again and no second column is added.
                If .Properties.DataSource Is Nothing Then
                    strSQLQuery += " Select TABLE_CODE ""Acopeningsource"" , LONG_TXT ""Description"" "
                    strSQLQuery += " From gen_tab_dtl Where table_no = 4898 And active_status = 'Y' ORDER BY 1"
                    If gstrSecondDBApplicable = 1 Then
                        pubDocNo = CStr(Rnd())
                        strSQLQuery += "/*" & pubDocNo
                        Logger.WriteLog(LogCategory.Trace, "lefcdslacopeningsource:" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    ' HandleDtTable takes the SQL, the connection settings and the second-DB flag;
                    ' strmsg is passed in with it. The returned table's DefaultView becomes the
                    ' data source.
                    .Properties.DataSource = DAL.DALHelper.HandleDtTable(strSQLQuery, pubDBCnStr, gstrCDSLConStr, gstrConnectionAccess(0), strmsg, gstrSecondDBApplicable).DefaultView

                    ' The popup shows one column, the code, 50 wide, under the caption "A/c
                    ' opening Source".
                    With .Properties.Columns.Add(New LookUpColumnInfo("Acopeningsource", 50, "A/c opening Source"))
                    End With

                    ' Display and value both use the code, so the selected text and EditValue are
                    ' the same string.
                    .Properties.DisplayMember = "Acopeningsource"
                    .Properties.ValueMember = "Acopeningsource"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves three PAN-verification lookups. Because sender is typed Object,
    ''' .Properties is resolved at run time on whichever editor raised the event.
    ''' </summary>
    Private Sub leshcdslpanverificationcode_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshcdslpanverificationcode.HandleCreated, lethcdslpanverificationcode.HandleCreated, lefhcdslpanverificationcode.HandleCreated
        Dim strSQLQuery As String = ""
        Dim strmsg As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strSQLQuery += " Select TABLE_CODE ""Pan Verification Code"",LONG_TXT ""Description"" "
                    ' Unlike the account-opening-source query, this one has no active_status
                    ' filter, so every row of table 4845 is listed, sorted by code.
                    strSQLQuery += " From gen_tab_dtl Where table_no = 4845 ORDER BY  1 "
                    If gstrSecondDBApplicable = 1 Then
                        pubDocNo = CStr(Rnd())
                        strSQLQuery += "/*" & pubDocNo
                        Logger.WriteLog(LogCategory.Trace, "lefcdslacopeningsource:" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = DAL.DALHelper.HandleDtTable(strSQLQuery, pubDBCnStr, gstrCDSLConStr, gstrConnectionAccess(0), strmsg, gstrSecondDBApplicable).DefaultView

                    .Properties.DisplayMember = "Pan Verification Code"
                    .Properties.ValueMember = "Pan Verification Code"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A non-blank product, after trimming, is passed to loadcdslannualincome together with
    ''' lecdslaicode. A blank entry skips the call.
    ''' </summary>
    Private Sub ntxtcdslproduct_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtcdslproduct.Validating
        If ntxtcdslproduct.Text.ToString.Trim <> "" Then
            loadcdslannualincome(ntxtcdslproduct.Text.ToString.Trim, lecdslaicode)
        End If
    End Sub

    ''' <summary>
    ''' Fills the mode-of-operation lookup from table 4845's sibling table 50, sorted by code, with
    ''' the same load-once guard and second-DB handling as above.
    ''' </summary>
    Private Sub lecdslmodeofoperation_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslmodeofoperation.HandleCreated
        Dim strSQLQuery As String = ""
        Dim strmsg As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strSQLQuery += " Select TABLE_CODE ""MODE OF OPERATION CODE"",LONG_TXT ""Description"" " & " From gen_tab_dtl Where table_no = 50 ORDER BY 1"
                    If gstrSecondDBApplicable = 1 Then
                        pubDocNo = CStr(Rnd())
                        strSQLQuery += "/*" & pubDocNo
                        Logger.WriteLog(LogCategory.Trace, "lefcdslacopeningsource:" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = DAL.DALHelper.HandleDtTable(strSQLQuery, pubDBCnStr, gstrCDSLConStr, gstrConnectionAccess(0), strmsg, gstrSecondDBApplicable).DefaultView

                    With .Properties.Columns.Add(New LookUpColumnInfo("MODE OF OPERATION CODE", 2, "MODE OF OPERATION CODE"))
                    End With
                    .Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))

                    ' EditValue holds the code while the editor shows the description, so a saved
                    ' value stays a code even though users pick by text.
                    .Properties.ValueMember = "MODE OF OPERATION CODE"
                    .Properties.DisplayMember = "Description"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Hiding column 0, the code, leaves only the description visible in the popup.
                    .Properties.Columns(0).Visible = False

                End If
            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
