' Runs the dealer confirmation and F2 lookups for multi-firm details inside a DevExpress user
' control that works against the global loan-application form gofrmLdAppLim. The confirm handler
' checks the typed dealer code against LdApLdDetails, then checks Vw_MultiFirm_Setup, then loads
' MultiFirmDet rows to tick matching rows in the multi-firm grid and set flags and the receipt
' number on the main form. The F2 handlers open frmCommonSearch, pass it context through globals
' such as gcSearchText and pcSubBrokerCode, and read the pick back from pcSearchRetString split on
' CRLF. Every handler does nothing while gofrmLdAppLim.mcModuleName is empty, and all errors go to
' ErrHandler.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Used only for the dealer lookup in the confirm handler; the multi-firm setup lookup uses a
    ''' local clsValidate instead.
    ''' </summary>
    Private moValidate As clsValidate
    ''' <summary>
    ''' The handlers below declare local variables of the same name, and the confirm handler stores
    ''' its row index on gofrmLdAppLim rather than here.
    ''' </summary>
    Private Property lnrowfind As Integer

    Private Sub btnmfdummyconfirm_Click(sender As Object, e As EventArgs) Handles btnmfdummyconfirm.Click
        Try
            Dim lcRetVal As String, lcSQL As String, dtMultiFirmDetails As DataTable, lcErr As String
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            Dim loValidate As New clsValidate

            ' Under Option Compare Text this comparison ignores case; a blank or whitespace-only
            ' code skips all three queries.
            If Me.ctxtmfdummycode.Text.ToString.Trim <> "" Then
                lcSQL = ""
                lcSQL = lcSQL & " Select XnCstIntl "
                lcSQL = lcSQL & " From LdApLdDetails Where 1=1 "
                ' Doubling apostrophes keeps the code inside the SQL literal, for example AB'C
                ' becomes AB''C.
                lcSQL = lcSQL & " And XcTrCode='" & Me.ctxtmfdummycode.Text.ToString.Trim.Replace("'", "''") & "'"
                lcSQL = lcSQL & " And XcDelete<>'1' "
                lcSQL = lcSQL & " "
                lcSQL = lcSQL & " "
                lcRetVal = ""
                ' For application type 1 a random number goes after "--" so it only adds a
                ' comment, the plain query is logged, and the text is encrypted before GetRecord
                ' runs it.
                If gnApplicationType = 1 Then
                    lcdlrno = Rnd()
                    lcSQL += " --" & lcdlrno
                    Logger.WriteLog(LogCategory.Info, "Plain Qry Before Encryption-->CheckDealerDetails" & lcSQL)
                    lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, "<EncryptionKey>")
                End If
                lcRetVal = moValidate.GetRecord(lcSQL, gnApplicationType)
                ' An empty result means no undeleted dealer row matched the code.
                If lcRetVal = "" Then
                    XtraMessageBox.Show("Invalid Dealer Details...", Text)
                    Me.ctxtmfdummycode.Focus()
                    Exit Sub
                End If
                lcSQL = ""
                lcSQL = lcSQL & " Select * From Vw_MultiFirm_Setup Where XcDealerCd='" & Me.ctxtmfdummycode.Text.Trim.Replace("'", "''") & "'"
                If gnApplicationType = 1 Then
                    lcdlrno = Rnd()
                    lcSQL += " --" & lcdlrno
                    Logger.WriteLog(LogCategory.Info, "Plain Qry Before Encryption-->CheckMultiFirmDet" & lcSQL)
                    lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, "<EncryptionKey>")
                End If
                ' lcRetVal is overwritten here, so the value used later as the XnCstIntl filter
                ' and in CInt comes from the setup view query, not from the dealer query above.
                lcRetVal = loValidate.GetRecord(lcSQL, gnApplicationType)
                If lcRetVal <> "" Then
                    dtMultiFirmDetails = Nothing
                    lcSQL = ""
                    ' SrNO numbers the rows in XcAppyCD, XcSubBrk, XnSubPer order.
                    lcSQL = lcSQL & " Select ROW_NUMBER() Over (Order By XcAppyCD,XcSubBrk,XnSubPer) As SrNO,* "
                    lcSQL = lcSQL & " From MultiFirmDet Where XnCstIntl='" & lcRetVal.Replace("'", "''") & "'"
                    ' The firm filter comes from the main form's firm lookup; a null EditValue
                    ' throws here and the Catch reports it.
                    lcSQL = lcSQL & " And XcDealerCd='" & gofrmLdAppLim.loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & "'"
                    If gnApplicationType = 1 Then
                        lcdlrno = Rnd()
                        lcSQL += " --" & lcdlrno
                        Logger.WriteLog(LogCategory.Info, "Plain Qry Before Encryption-->CheckMultiFirmDet" & lcSQL)
                        lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, "<EncryptionKey>")
                    End If
                    dtMultiFirmDetails = SqlExecuteReader_CCM_Get(lcSQL, gsCMPName, goDBConnection, gcDBParams(0), lcErr, gnApplicationType)

                    If Not dtMultiFirmDetails Is Nothing Then
                        If dtMultiFirmDetails.Rows.Count > 0 Then
                            For lncnt = 0 To dtMultiFirmDetails.Rows.Count - 1
                                ' Searches from row 0 for a row whose column at index 1 equals the
                                ' returned Code; a negative handle means no grid row matched and
                                ' the row is skipped.
                                gofrmLdAppLim.lnrowfind = grVwMultifirmDetails.LocateByValue(0, grVwMultifirmDetails.Columns(1), dtMultiFirmDetails.Rows(lncnt)("Code").ToString)
                                If gofrmLdAppLim.lnrowfind >= 0 Then
                                    ' The view is made editable only for this write and locked
                                    ' again afterwards, so it stays read-only for the user.
                                    grVwMultifirmDetails.OptionsBehavior.Editable = True
                                    grVwMultifirmDetails.SetRowCellValue(gofrmLdAppLim.lnrowfind, grVwMultifirmDetails.Columns("Slip_Rcppy_Ind"), 1)
                                    grVwMultifirmDetails.OptionsBehavior.Editable = False
                                End If
                            Next
                            gofrmLdAppLim.gbCheckMultifirm = True
                            gofrmLdAppLim.gbCheckMultifirmpanneldata = True
                            'Below code is written for if panneldata is exist 
                            If gcAppRejStatus = gcAppRejvs Then
                                gofrmLdAppLim.gbmultifirmPanelwindowstatus = True
                                ' CInt throws on a non-numeric lcRetVal, which ends the handler
                                ' through the Catch before the flags below change.
                                gofrmLdAppLim.lcloadmultifirmdetailsfromsql(CInt(lcRetVal))
                                gofrmLdAppLim.gcmultiReceiptNo = dtMultiFirmDetails.Rows(0)("Code").ToString.Trim
                            End If

                            ' The receipt number is taken from the first returned row in either
                            ' branch.
                            gofrmLdAppLim.gcmultiReceiptNo = dtMultiFirmDetails.Rows(0)("Code").ToString.Trim
                            dtMultiFirmDetails.Dispose()
                        End If

                    End If
                End If
            End If


        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub


    Private Sub ctxtmfdummycode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtmfdummycode.KeyDown

        ' Created outside the Try so the Finally disposes it even when the handler leaves early
        ' through Exit Sub.
        Dim frm As New frmCommonSearch

        Try
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Dim frmcommonSearch As frmCommonSearch = frm
                Dim pcUserSearch As String, lcarrsearchlist() As String
                pcUserSearch = ""
                pcUserSearch += "Select "
                pcUserSearch += "XcTrCode "
                pcUserSearch += "Code"
                pcUserSearch += ","
                pcUserSearch += "XcDlrName "
                pcUserSearch += "Name"
                pcUserSearch += " "
                pcUserSearch += " From LdApLdDetails Where 1=1 "
                pcUserSearch += " And XcDelete<>'1' "
                pcUserSearch += " "
                pcUserSearch += " "
                With frmcommonSearch
                    ' Cleared so the search form opens without a preset filter.
                    gcSearchText = ""
                    .pcSearchFormCap = "Dealer Search Form"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "Code,Name,"
                    .SearchSQL = pcUserSearch
                    Dim lcSearchText As String = .ctxtSreachText.Text.ToUpper
                    .ShowDialog()
                    ' An empty ResultList means nothing was chosen, and the text box is left as it
                    ' was.
                    If .ResultList.Trim = "" Then Exit Sub
                    lcarrsearchlist = Split(frmcommonSearch.pcSearchRetString, vbCrLf, , vbTextCompare)
                    ' The first CRLF-separated part of the returned string is taken as the dealer
                    ' code.
                    Me.ctxtmfdummycode.Text = lcarrsearchlist(0).ToString.Trim
                End With
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub Repomfsubcode_KeyDown(sender As Object, e As KeyEventArgs) Handles repomfsubcode.KeyDown

        Dim frm As New frmCommonSearch
        Try
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            Dim lnrowfind As Integer = 0
            ' A negative handle means no data row is focused, so there is no sub-broker code to
            ' search on.
            If grVwMFSubbrk1and2.FocusedRowHandle < 0 Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' These globals tell the search form what to look up; gcSearchText is reset right
                ' after the dialog closes.
                gcSearchText = sgAppt_Method
                pcSubBrokerCode = grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "Code").ToString.Trim
                lnrowfind = grvwmfotherdet.LocateByValue("Code", grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "Code").ToString)
                ' When the code is not found in the other-details grid, pcSubBrkOtherName keeps
                ' whatever value it already had.
                If lnrowfind >= 0 Then
                    pcSubBrkOtherName = grvwmfotherdet.GetRowCellValue(lnrowfind, "Name").ToString.Trim
                    If pcSubBrkOtherName = "" Then
                        Dim lnDialog As DialogResult
                        lnDialog = XtraMessageBox.Show("Invalid Sub Broker Code - " & pcSubBrokerCode, Text)
                        Exit Sub
                    End If
                End If

                Dim lnDRes As DialogResult
                lnDRes = frm.ShowDialog(Me)
                gcSearchText = ""
                If frm.pcSearchRetString <> "" Then
                    Dim arr() As String = Split(frm.pcSearchRetString, vbCrLf, , vbTextCompare)
                    ' Writes the second part of the result into the editor through the late-bound
                    ' sender; a result with no CRLF throws and the Catch reports it.
                    sender.Text = arr(1)

                End If
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the sub-broker search for the grid holding sub-brokers 3 and 4, without the
    ''' other-details name check, and clears the other name first.
    ''' </summary>
    Private Sub Repomfsubcode1_KeyDown(sender As Object, e As KeyEventArgs) Handles Repomfsubcode1.KeyDown

        Dim frm As New frmCommonSearch
        Try
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            If grVwMFSubbrk3and4.FocusedRowHandle < 0 Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gcSearchText = sgAppt_Method
                pcSubBrokerCode = grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "Code").ToString.Trim
                pcSubBrkOtherName = ""

                Dim lnDRes As DialogResult
                lnDRes = frm.ShowDialog(Me)
                gcSearchText = ""
                If frm.pcSearchRetString <> "" Then
                    Dim arr() As String = Split(frm.pcSearchRetString, vbCrLf, , vbTextCompare)
                    sender.Text = arr(1)

                End If
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub repomfdpid_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoMFDPid.KeyDown
        Dim frm As New frmCommonSearch
        Try
            ' Captured before the dialog so the chosen id goes back into the row that was focused
            ' when F2 was pressed.
            Dim lnrowfind As Integer = grVwMFDpDetails.FocusedRowHandle
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            ' F2 only searches while the Dp_Dpid column has focus.
            If grVwMFDpDetails.FocusedColumn.FieldName = "Dp_Dpid" Then
                If e.KeyCode = Keys.F2 Then
                    gcSearchText = "EXCHANGE"
                    pcSubBrkOtherName = ""
                    pcSubBrokerCode = CStr(grVwMFDpDetails.GetRowCellValue(lnrowfind, "Code"))

                    Dim lnDRes As DialogResult
                    lnDRes = frm.ShowDialog(Me)
                    gcSearchText = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim arr() As String = Split(frm.pcSearchRetString, vbCrLf, , vbTextCompare)
                        ' The second CRLF-separated part of the result becomes the row's Dp_Dpid
                        ' value.
                        grVwMFDpDetails.SetRowCellValue(lnrowfind, "Dp_Dpid", arr(1).ToString)
                    End If
                End If
            End If

        Catch ex As Exception
            ErrHandler(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
End Class
