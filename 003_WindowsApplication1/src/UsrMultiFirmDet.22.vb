Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private moValidate As clsValidate
    Private Property lnrowfind As Integer

    ''' <summary>
    ''' Checks the typed dealer code, marks each firm of its multi-firm setup in the grid, and
    ''' loads saved panel data when the status calls for it. Nothing happens for a blank code.
    ''' </summary>
    Private Sub btnmfdummyconfirm_Click(sender As Object, e As EventArgs) Handles btnmfdummyconfirm.Click
        Try
            Dim lcRetVal As String, lcSQL As String, dtMultiFirmDetails As DataTable, lcErr As String
            ' No module name means the parent form is not set up yet, so nothing is looked up.
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            Dim loValidate As New clsValidate

            If Me.ctxtmfdummycode.Text.ToString.Trim <> "" Then
                lcSQL = ""
                lcSQL = lcSQL & " Select XnCstIntl "
                lcSQL = lcSQL & " From LdApLdDetails Where 1=1 "
                ' Quotes are doubled so the code stays inside the SQL string literal.
                lcSQL = lcSQL & " And XcTrCode='" & Me.ctxtmfdummycode.Text.ToString.Trim.Replace("'", "''") & "'"
                lcSQL = lcSQL & " And XcDelete<>'1' "
                lcSQL = lcSQL & " "
                lcSQL = lcSQL & " "
                lcRetVal = ""
                If gnApplicationType = 1 Then
                    ' The random number goes after "--", so it is an SQL comment. The plain
                    ' text differs on every call but the query runs the same. It must be added
                    ' before encryption.
                    lcdlrno = Rnd()
                    lcSQL += " --" & lcdlrno
                    Logger.WriteLog(LogCategory.Info, "Plain Qry Before Encryption-->CheckDealerDetails" & lcSQL)
                    lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, "<EncryptionKey>")
                End If
                lcRetVal = moValidate.GetRecord(lcSQL, gnApplicationType)
                ' An empty result means no dealer with this code is left that is not deleted.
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
                lcRetVal = loValidate.GetRecord(lcSQL, gnApplicationType)
                ' The firm rows are only read when the dealer has a multi-firm setup.
                If lcRetVal <> "" Then
                    dtMultiFirmDetails = Nothing
                    lcSQL = ""
                    ' SrNO numbers the rows in applicant code, sub-broker and percentage
                    ' order.
                    lcSQL = lcSQL & " Select ROW_NUMBER() Over (Order By XcAppyCD,XcSubBrk,XnSubPer) As SrNO,* "
                    lcSQL = lcSQL & " From MultiFirmDet Where XnCstIntl='" & lcRetVal.Replace("'", "''") & "'"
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
                                ' This searches the second grid column from row 0. A negative
                                ' handle means the code is not in the grid, and that row is
                                ' skipped.
                                gofrmLdAppLim.lnrowfind = grVwMultifirmDetails.LocateByValue(0, grVwMultifirmDetails.Columns(1), dtMultiFirmDetails.Rows(lncnt)("Code").ToString)
                                If gofrmLdAppLim.lnrowfind >= 0 Then
                                    ' The grid is editable only around the write and is left
                                    ' read-only afterwards.
                                    grVwMultifirmDetails.OptionsBehavior.Editable = True
                                    grVwMultifirmDetails.SetRowCellValue(gofrmLdAppLim.lnrowfind, grVwMultifirmDetails.Columns("Slip_Rcppy_Ind"), 1)
                                    grVwMultifirmDetails.OptionsBehavior.Editable = False
                                End If
                            Next
                            ' These flags are set whenever rows came back, even if no grid row
                            ' matched.
                            gofrmLdAppLim.gbCheckMultifirm = True
                            gofrmLdAppLim.gbCheckMultifirmpanneldata = True
                            'Below code is written for if panneldata is exist 
                            If gcAppRejStatus = gcAppRejvs Then
                                gofrmLdAppLim.gbmultifirmPanelwindowstatus = True
                                ' CInt throws on a non-numeric value, and the Catch passes it
                                ' to ErrHandler.
                                gofrmLdAppLim.lcloadmultifirmdetailsfromsql(CInt(lcRetVal))
                                gofrmLdAppLim.gcmultiReceiptNo = dtMultiFirmDetails.Rows(0)("Code").ToString.Trim
                            End If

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


    ''' <summary>
    ''' F2 opens the dealer search and puts the chosen code in the box.
    ''' </summary>
    Private Sub ctxtmfdummycode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtmfdummycode.KeyDown

        Dim frm As New frmCommonSearch

        Try
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Dim frmcommonSearch As New frmCommonSearch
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
                    gcSearchText = ""
                    .pcSearchFormCap = "Dealer Search Form"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "Code,Name,"
                    .SearchSQL = pcUserSearch
                    Dim lcSearchText As String = .ctxtSreachText.Text.ToUpper
                    .ShowDialog()
                    ' An empty ResultList means nothing was chosen, so the box is left as it
                    ' is.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The returned fields come in SearchFiledsList order, so element 0 is the
                    ' Code.
                    lcarrsearchlist = Split(frmcommonSearch.pcSearchRetString, vbCrLf, , vbTextCompare)
                    Me.ctxtmfdummycode.Text = lcarrsearchlist(0).ToString.Trim
                End With
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 on the sub-broker 1/2 editor fills it with the second field of the search result.
    ''' </summary>
    Private Sub Repomfsubcode_KeyDown(sender As Object, e As KeyEventArgs) Handles repomfsubcode.KeyDown

        Dim frm As New frmCommonSearch
        Try
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            Dim lnrowfind As Integer = 0
            ' Negative row handles are not data rows, so there is no code to search for.
            If grVwMFSubbrk1and2.FocusedRowHandle < 0 Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' gcSearchText holds only while the dialog is open and is cleared right after
                ' it closes.
                gcSearchText = sgAppt_Method
                pcSubBrokerCode = grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "Code").ToString.Trim
                lnrowfind = grvwmfotherdet.LocateByValue("Code", grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "Code").ToString)
                ' A code with a blank Name in the other-details grid is rejected. A code
                ' missing from that grid still goes to the search.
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
                    ' sender is late-bound here. The editor text receives the second field of
                    ' the result.
                    sender.Text = arr(1)

                End If
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This does the same for sub-broker 3/4 but skips the other-name check and clears
    ''' pcSubBrkOtherName instead.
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
        End Try
    End Sub

    ''' <summary>
    ''' F2 works only in the Dp_Dpid column, and the chosen DP ID is written to the focused
    ''' row's cell.
    ''' </summary>
    Private Sub repomfdpid_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoMFDPid.KeyDown
        Dim frm As New frmCommonSearch
        Try
            Dim lnrowfind As Integer = grVwMFDpDetails.FocusedRowHandle
            If gofrmLdAppLim.mcModuleName = "" Then Exit Sub
            If grVwMFDpDetails.FocusedColumn.FieldName = "Dp_Dpid" Then
                If e.KeyCode = Keys.F2 Then
                    ' The "EXCHANGE" search mode is cleared again once the dialog returns.
                    gcSearchText = "EXCHANGE"
                    pcSubBrkOtherName = ""
                    pcSubBrokerCode = CStr(grVwMFDpDetails.GetRowCellValue(lnrowfind, "Code"))

                    Dim lnDRes As DialogResult
                    lnDRes = frm.ShowDialog(Me)
                    gcSearchText = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim arr() As String = Split(frm.pcSearchRetString, vbCrLf, , vbTextCompare)
                        grVwMFDpDetails.SetRowCellValue(lnrowfind, "Dp_Dpid", arr(1).ToString)
                    End If
                End If
            End If

        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a bracketed, quoted, comma-separated list of the MUTUALFUND_CODE values of
    ''' beneficiary rows. For example, codes A and B give ('A','B'). With no beneficiary rows it
    ''' returns String.Empty, never "()".
    ''' </summary>
    Private ReadOnly Property GetMFcode As String
        Get
            Dim mfcode As String = String.Empty
            ' ToTable copies only the rows the DataView currently exposes, so its row filter
            ' limits which funds are listed. A row is kept only when BENEFICIARY_STATUS compares
            ' equal to True.
            Dim lstber = TryCast(grVwMultifirmDetails.DataSource, DataView).ToTable.Rows.Cast(Of Object).Where(Function(z) CBool(z.Item("BENEFICIARY_STATUS") = True)).Select(Function(z) z)
            For Each dr1 In lstber
                ' Every code is quoted and followed by a comma, including the last one.
                mfcode &= "'" & dr1("MUTUALFUND_CODE").ToString & "',"
            Next
            ' Catches the case where no row was added, so an empty pair of brackets is never
            ' built.
            If String.IsNullOrEmpty(mfcode.Trim) Then Return String.Empty
            ' Every entry ends with a comma, so the last comma is always the trailing separator.
            ' Cutting there turns 'A','B', into 'A','B'.
            mfcode = mfcode.Substring(0, mfcode.LastIndexOf(","))
            mfcode = "(" & mfcode & ")"
            Return mfcode
        End Get
    End Property

    ''' <summary>
    ''' Runs when a cell value is edited: a row flagged as non-demat is barred from data entry, and
    ''' clearing the flag lifts that bar again.
    ''' </summary>
    Private Sub grVwMFBankDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMFBankDetails.CellValueChanged
        ' With no client loaded, edits are left unchanged.
        If Common.objClientMaster.strClientCode = "" Then Exit Sub
        Try
            ' The first row (handle 0) never has its data entry flag adjusted here.
            If e.RowHandle = 0 Then Exit Sub
            If e.Column.FieldName = "SBTR_NON_DE" Then
                If e.Value = 1 Then
                    grVwMFBankDetails.SetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE", "N")
                Else
                    ' Only an "N" is restored, so any other data entry value the user set is kept.
                    ' A blank read-only fore value restores "Y", otherwise "0".
                    If grVwMFBankDetails.GetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE") = "N" Then
                        If grVwMFBankDetails.GetRowCellValue(e.RowHandle, "SBTR_Allow_MFReadOnlyFore").ToString.Trim = "" Then
                            grVwMFBankDetails.SetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE", "Y")
                        Else
                            grVwMFBankDetails.SetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE", "0")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Common.catchParam(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the column the user has just left (PrevFocusedColumn), so each entry is validated
    ''' when focus moves off it.
    ''' </summary>
    Private Sub grVwMFBankDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFBankDetails.FocusedColumnChanged
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView
        Dim i As Integer = 0
        If Common.objClientMaster.strClientCode = "" Then Exit Sub
        Try
            ' Negative handles are not data rows, so they are skipped.
            If grVwMFBankDetails.FocusedRowHandle < 0 Then Exit Sub
            gv = grVwMFBankDetails
            With gv
                ' Nothing is checked until the row has both a linked bank and a firm ID.
                If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "CMFT_Bank_Linked")) And Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "CMFT_FIRM_ID")) Then
                    Select Case e.PrevFocusedColumn.FieldName
                        Case "CMFT_Bank_Linked"
                            ' The linked bank must be valid for this row's firm. Defaults are
                            ' written only into blank cells, so values the user entered survive.
                            If Common.objClientMaster.ValidateEntry("SBTR_FIRM_ID", .GetRowCellValue(.FocusedRowHandle, "CMFT_Bank_Linked"), grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID"), "", "") = True Then
                                .SetRowCellValue(.FocusedRowHandle, "SBTR_Active", Common.objClientMaster.cbyes)
                                If .GetRowCellValue(.FocusedRowHandle, "SBTR_ALLOW_DE").ToString.Trim = "" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_ALLOW_DE", "Y")
                                End If
                                If .GetRowCellValue(.FocusedRowHandle, "SBTR_MFT_TYPE").ToString.Trim = "" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_MFT_TYPE", "C")
                                End If
                                If Common.StrIc = "CCR" Then
                                    If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnly")) Then
                                        ' Under CCR, a zero read-only flag is copied to the fore
                                        ' column so both stay at 0.
                                        If .GetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnly") = 0 Then
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnlyFore", 0)
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnly", 0)
                                        End If
                                    End If
                                End If
                            Else
                                ' Only a message is shown; the invalid bank stays in the cell.
                                Dim dlgRes As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("By Current ID Details Not Found", "Information", MessageBoxButtons.OK)
                            End If

                        Case "MFT_Clientid"
                            If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "MFT_Clientid")) Then
                                If Common.objClientMaster.ValidateEntry("SBTR_Sub_Brok_Code", .GetRowCellValue(.FocusedRowHandle, "MFT_Clientid"), Common.objClientMaster.strvalidctp, "", "") Then
                                    .SetRowCellValue(.FocusedRowHandle, gv.Columns("SBTR_Active"), Common.objClientMaster.strActive)
                                    If Common.CntrlAry(16) = "CCR" Then
                                        ' Only the exact text "MF DEMAT HOLDING" (case and
                                        ' surrounding spaces ignored) forces type "C".
                                        If .GetRowCellValue(.FocusedRowHandle, "MFT_Clientid").ToString.ToUpper.Trim = "MF DEMAT HOLDING" Then
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_MFT_TYPE", "C")
                                        End If
                                    End If
                                End If
                            End If
                        Case "USSM_Type"
                            If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "USSM_Type")) Then
                                ' The type maps to a ratio: Operative to 1, Dormant to 2, Suspend
                                ' to 3. Any other text leaves the ratio as it was. Option Compare
                                ' Text makes these matches ignore case.
                                If .GetRowCellValue(.FocusedRowHandle, "USSM_Type") = "1 Year-Operative" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_RATIO", 1)
                                ElseIf .GetRowCellValue(.FocusedRowHandle, "USSM_Type") = "3 Year-Dormant" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_RATIO", 2)
                                ElseIf .GetRowCellValue(.FocusedRowHandle, "USSM_Type") = "5 Year-Suspend" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_RATIO", 3)
                                End If
                            End If

                        Case "MFT_US_ID"
                            If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "MFT_US_ID")) Then
                                ' Under CCR the holder code is always reset to "N". Otherwise it
                                ' is filled only when blank and only if a code is found for the
                                ' ID.
                                If Common.CntrlAry(16) = "CCR" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd", "N")
                                Else
                                    If .GetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd").ToString.Trim = "" Or CType(.GetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd").ToString.Trim, Object) Is Nothing Then
                                        If Not Common.objClientMaster.GetIFCICode(Trim(.GetRowCellValue(.FocusedRowHandle, "MFT_US_ID"))) = "" Then
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd", Common.objClientMaster.GetIFCICode(Trim(.GetRowCellValue(.FocusedRowHandle, "MFT_US_ID"))))
                                        End If
                                    End If
                                End If
                            End If
                        Case "SBTR_IFSC_Description"
                            If Val(gv.GetRowCellValue(lnrowfind, "SBTR_NON_DE").ToString.Trim) = 1 And gv.GetRowCellValue(i, "SBTR_IFSC_Description") = "Y" Then
                                Dim dlgResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Bank details are  same as NON DEMAT HELD client. So please fill newly", "Information, check", MessageBoxButtons.OK)
                                Exit Sub
                            End If
                    End Select
                End If
            End With
            gv = Nothing
        Catch ex As Exception
            Common.catchParam(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Before a cell opens for editing, reloads the lookup list for that column, filtered by the
    ''' row's firm ID.
    ''' </summary>
    Private Sub grVwMFBankDetails_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwMFBankDetails.ShowingEditor
        Dim currRowHandle As Integer
        Dim blrefCtrl As Boolean
        Try
            currRowHandle = grVwMFBankDetails.FocusedRowHandle
            If Common.objClientMaster.strClientCode = "" Then
                Exit Sub
            Else
                If grVwMFBankDetails.FocusedRowHandle >= 0 Then
                    If grVwMFBankDetails.FocusedColumn.FieldName = "CMFT_Bank_Linked" Then
                        ' Quotes are doubled so a firm ID containing an apostrophe stays inside
                        ' the SQL string literal.
                        Common.objClientMaster.SetRepoGridLookupEdit("REPSETT_Fund_ID", "Select tblFundID.Fund_ID,tblFundID.Fund_Name,tblFundID.Fund_Staxnbr from tblFundID(nolock) Where tblFundID.Fund_BrokCode = '" & Convert.ToString(grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID")).Replace("'", "''") & "'")
                    ElseIf grVwMFBankDetails.FocusedColumn.FieldName = "MFT_Clientid" Then
                        Common.objClientMaster.SetRepoGridLookupEdit("REPSETT_settlement_type", "Select tblFundID.Fund_ID,tblFundID.Fund_Name,tblFundID.Fund_Staxnbr from tblFundID(nolock) Where tblFundID.Fund_BrokCode = '" & Convert.ToString(grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID")).Replace("'", "''") & "'")
                    ElseIf grVwMFBankDetails.FocusedColumn.FieldName = "SBTR_MFT_TYPE" Then
                        Common.objClientMaster.SetRepoGridLookupEdit("REPCMFT_Bank_Linked", "Select tblFundID.Fund_ID,tblFundID.Fund_Name,tblFundID.Fund_Staxnbr from tblFundID(nolock) Where tblFundID.Fund_BrokCode = '" & Convert.ToString(grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID")).Replace("'", "''") & "'")
                    End If

                    ' The fund transfer reference can be edited only while the row's active flag
                    ' is "Y" (trimmed, any case).
                    If grVwMFBankDetails.FocusedColumn.FieldName = "SBTR_ACFundTrnsfrRef" Then
                        blrefCtrl = Not grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "SBTR_Active").ToString.ToUpper.Trim.Equals("Y")
                        e.Cancel = blrefCtrl
                    End If
                    ' On the first row, the doe cell is explicitly left editable.
                    If (currRowHandle = 0) And (grVwMFBankDetails.FocusedColumn.FieldName = "doe") Then
                        e.Cancel = False
                    End If
                End If
            End If
        Catch ex As Exception
            Common.catchParam(ex, Nothing)
        End Try
    End Sub

End Class
