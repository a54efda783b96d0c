' Loads a client's sub-broker, exchange-base and trade-segment details from the firm database and
' shows them either on this control or on the main form's multi-firm control. FillSubbrokerDetails
' walks the selected rows of gMainForm.loUsrMultiFirm.grVwMultifirmDetails twice, once for
' sub-brokers 1 and 2 and once for 3 and 4, building one query per selected firm, and then runs
' the exchange-base and trade-rule queries once each. Results for the firm shown in leldfirmname
' go to this control's grids and text boxes, while results for other firms are merged into tables
' bound to the multi-firm grids. Every query passes through the same optional nonce, logging and
' encryption step before gFetchDetailsClient runs it. Option Compare Text makes the firm-name
' comparisons with = and <> case-insensitive.
Option Compare Text
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.ServiceModel.Description
Imports System.Security
Imports System.Net.Mail
Imports CCMService.Common
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Friend Sub FillSubbrokerDetails(ByRef sClientName As String, ByRef sClientID As String, ByRef sBranchID As String)"

    ''' <summary>
    ''' The three ByRef parameters are only read here, so nothing is written back to the caller.
    ''' sClientID and sFirmName filter every query. sBranchID is added only when sLevel matches one
    ''' StrTable value.
    ''' </summary>
    Friend Sub FillSubbrokerDetails(ByRef sClientName As String, ByRef sClientID As String, ByRef sBranchID As String)
        Try
            Dim sSQL, sErrMsg As String
            Dim hf As DataTable
            Dim hfCur, hfMF, hfMF34 As DataTable
            Dim bCurFirm As Boolean
            Dim sFirmName As String
            ' sErrMsg is passed ByRef to every gFetchDetailsClient call but is never read
            ' afterwards, so fetch errors do not stop the later queries.
            sSQL = String.Empty : sErrMsg = String.Empty : sSQL = String.Empty
            ' Exit Try jumps past End Try, so no query runs and no control changes when no firm is
            ' set. VB string comparison treats Nothing as equal to "", so a Nothing cFirmName also
            ' exits here.
            If gMainForm.cFirmName = "" Then Exit Try

            'Sub-broker details 1 and 2 for every selected firm
            With gMainForm.loUsrMultiFirm.grVwMultifirmDetails
                For iRow As Integer = 0 To .RowCount - 1
                    ' Only rows whose flag cell reads 1 are processed. Unflagged firms get no
                    ' query and leave their grids as they were.
                    If .GetRowCellValue(iRow, StrTable.GetString(1546969)).ToString = 1 Then
                        sFirmName = .GetRowCellValue(iRow, StrTable.GetString(4259)).ToString
                        ' The ElseIf below is the exact complement of this test, so each selected
                        ' firm gets exactly one of the two query shapes: this one for the firm on
                        ' this control, the other for the rest.
                        If sFirmName = leldfirmname.EditValue Then
                            sSQL = String.Empty
                            sSQL &= StrTable.GetString(1660880)
                            sSQL &= StrTable.GetString(1661012)
                            sSQL &= StrTable.GetString(1661146)
                            sSQL &= StrTable.GetString(1661282)
                            sSQL &= StrTable.GetString(1661416)
                            sSQL &= StrTable.GetString(1661546)
                            sSQL &= StrTable.GetString(1661633)
                            ' Each apostrophe is doubled so the value stays inside its quoted SQL
                            ' literal. For example, a client ID A'B is sent as A''B. The same
                            ' escaping is applied to the branch ID and the firm name.
                            sSQL = sSQL & StrTable.GetString(1661684) & Replace(sClientID, "'", "''") & StrTable.GetString(14452)
                            If sLevel = StrTable.GetString(1661759) Then sSQL = sSQL & StrTable.GetString(1661772) & Replace(sBranchID, "'", "''") & StrTable.GetString(1124398)
                            sSQL = sSQL & StrTable.GetString(1661841) & Replace(sFirmName, "'", "''") & StrTable.GetString(14452)
                            sSQL &= StrTable.GetString(1661910)
                        ElseIf sFirmName <> leldfirmname.EditValue Then
                            sSQL = String.Empty
                            sSQL &= StrTable.GetString(1661981)
                            sSQL &= StrTable.GetString(1662143)
                            sSQL &= StrTable.GetString(1662295)
                            sSQL &= StrTable.GetString(1662435)
                            sSQL &= StrTable.GetString(1662569)
                            ' The query for other firms places the firm name in the text twice,
                            ' once here and once in the filter a few lines down.
                            sSQL = sSQL & StrTable.GetString(1662699) & Replace(sFirmName, "'", "''") & StrTable.GetString(1652931)
                            sSQL &= StrTable.GetString(1661633)
                            sSQL = sSQL & StrTable.GetString(1661684) & Replace(sClientID, "'", "''") & StrTable.GetString(4414)
                            If sLevel = StrTable.GetString(1661759) Then sSQL = sSQL & StrTable.GetString(1661772) & Replace(sBranchID, "'", "''") & StrTable.GetString(1124398)
                            sSQL = sSQL & StrTable.GetString(1661841) & Replace(sFirmName, "'", "''") & StrTable.GetString(14452)
                            sSQL &= StrTable.GetString(1661910)
                        End If
                        ' When encryption is on, a nonce from Rnd (a Single in [0, 1) turned into
                        ' text) is appended first. The plain query is then logged, and only after
                        ' that is it encrypted. Because of this order, the log shows exactly the
                        ' text that was encrypted. gSqlNonce is a shared field and is overwritten
                        ' by every query.
                        If gSqlEncryptFlag = 1 Then
                            gSqlNonce = CStr(Rnd())
                            sSQL = sSQL & StrTable.GetString(38018) & gSqlNonce
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, StrTable.GetString(38023) & sSQL)
                            sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                        End If
                        ' Every firm is fetched from the same cFirmDB. Firms are told apart only
                        ' by the firm name embedded in the SQL. hf is reassigned on each pass, so
                        ' after the loop it holds the last fetch, which may be Nothing or empty.
                        hf = gFetchDetailsClient(sSQL, cFirmDB, LogFileName, gVerify(0), sErrMsg, gSqlEncryptFlag)
                        If hf IsNot Nothing Then
                            If hf.Rows.Count > 0 Then
                                If sFirmName = leldfirmname.EditValue Then
                                    ' Rows for the current firm are bound straight away. hfCur
                                    ' keeps them so the text-box step after the loop can find them
                                    ' even if other firms are fetched later.
                                    grconldsubbrk1and2.DataSource = hf.DefaultView
                                    grVwldsubbrk1and2.OptionsBehavior.Editable = False
                                    hfCur = hf
                                Else
                                    ' The first result for another firm is copied so that it
                                    ' survives when hf is reassigned. Later results are merged
                                    ' into that copy. DataTable.Merge matches rows on a primary
                                    ' key when the table has one and otherwise appends them. With
                                    ' firms X and Y selected besides the current one, the
                                    ' multi-firm grid ends up with X's rows followed by Y's.
                                    If hfMF Is Nothing Then hfMF = hf.Copy Else hfMF.Merge(hf)
                                    gMainForm.loUsrMultiFirm.grconmfSubbrk1and2.DataSource = hfMF.DefaultView
                                End If
                            End If
                        End If
                    End If
                Next
            End With

            ' After the loop, hf and sFirmName hold the current firm's result when it was selected,
            ' else the last selected firm's result. The text boxes below are filled only for the
            ' firm shown in leldfirmname.
            If hfCur IsNot Nothing Then hf = hfCur : sFirmName = CStr(leldfirmname.EditValue)
            If hf IsNot Nothing Then
                If hf.Rows.Count > 0 Then
                    If sFirmName = leldfirmname.EditValue Then
                        grconldsubbrk1and2.DataSource = hf.DefaultView
                        With hf
                            ctxtsubcode1.Text = .Rows(0)(StrTable.GetString(1502655)).ToString.Trim
                            ' IIf evaluates both arguments, then substitutes a fixed StrTable
                            ' string when the value is blank or whitespace. Only row 0 fills the
                            ' boxes, and any further rows appear only in the grid.
                            ntxtjobbing1.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1502743)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1502743)).ToString)
                            ntxtfutures1.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1502996)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1502996)).ToString)
                            ntxtoptions1.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1503113)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1503113)).ToString)
                            ntxtdelivery1.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1502869)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1502869)).ToString)
                            ntxtSLBM1.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1503232)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1503232)).ToString)

                            ctxtsubcode2.Text = .Rows(0)(StrTable.GetString(1503375)).ToString.Trim
                            ntxtjobbing2.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1503428)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1503428)).ToString)
                            ntxtfutures2.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1503672)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1503672)).ToString)
                            ntxtoptions2.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1503789)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1503789)).ToString)
                            ntxtdelivery2.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1503545)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1503545)).ToString)
                            ntxtSLBM2.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1503908)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1503908)).ToString)

                            ctxtvolbrokcode1.Text = .Rows(0)(StrTable.GetString(1503339)).ToString.Trim
                            ctxtvolbrokcode2.Text = .Rows(0)(StrTable.GetString(1504015)).ToString.Trim
                        End With

                        ' Groups 2 to 4 and their code boxes are enabled only after the current
                        ' firm's details load. The branch-level check at the end of the method can
                        ' disable the groups again.
                        grpldsubbrokerdetailes2.Enabled = True
                        grpldsubbrokerdetailes3.Enabled = True
                        grpldsubbrokerdetailes4.Enabled = True
                        ctxtsubcode2.Enabled = True
                        ctxtldsubcode3.Enabled = True
                        ctxtldsubcode4.Enabled = True
                    Else
                        ' This branch runs only when hf came from another firm. It rebinds the
                        ' same merged table that the loop already bound.
                        gMainForm.loUsrMultiFirm.grconmfSubbrk1and2.DataSource = hfMF.DefaultView
                    End If
                    grVwldsubbrk1and2.OptionsBehavior.Editable = False
                End If
            End If
            ' hf and hfCur are cleared before the second pass so the test after it can only pick
            ' up a sub-broker 3 and 4 result. Without this, the first pass's table would be
            ' treated as the current firm's.
            hf = Nothing
            hfCur = Nothing
            sSQL = String.Empty

            'Sub-broker details 3 and 4 for every selected firm
            With gMainForm.loUsrMultiFirm.grVwMultifirmDetails
                For iRow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(iRow, StrTable.GetString(1546969)).ToString = 1 Then
                        sFirmName = .GetRowCellValue(iRow, StrTable.GetString(4259)).ToString
                        If sFirmName = leldfirmname.EditValue Then
                            ' bCurFirm records that the current firm was flagged, even if its
                            ' query later returns nothing. The code after this pass relies on it
                            ' to restore the firm name.
                            bCurFirm = True
                            sSQL = String.Empty
                            sSQL &= StrTable.GetString(1662740)
                            sSQL &= StrTable.GetString(1662900)
                            sSQL &= StrTable.GetString(1663050)
                            sSQL &= StrTable.GetString(1663218)
                            sSQL &= StrTable.GetString(1663376)
                            sSQL &= StrTable.GetString(1663439)
                            sSQL = sSQL & StrTable.GetString(1663488) & Replace(sClientID, "'", "''") & StrTable.GetString(14452)
                            If sLevel = StrTable.GetString(1661759) Then sSQL = sSQL & StrTable.GetString(1661772) & Replace(sBranchID, "'", "''") & StrTable.GetString(1124398)
                            sSQL = sSQL & StrTable.GetString(1661841) & Replace(sFirmName, "'", "''") & StrTable.GetString(14452)
                            sSQL &= StrTable.GetString(1661910)
                        ElseIf sFirmName <> leldfirmname.EditValue Then
                            sSQL = String.Empty
                            sSQL &= StrTable.GetString(1663561)
                            sSQL &= StrTable.GetString(1662900)
                            sSQL &= StrTable.GetString(1663050)
                            sSQL &= StrTable.GetString(1663218)
                            sSQL &= StrTable.GetString(1663723)
                            sSQL = sSQL & StrTable.GetString(1663840) & Replace(sFirmName, "'", "''") & StrTable.GetString(1652931)
                            sSQL &= StrTable.GetString(1663857)
                            sSQL = sSQL & StrTable.GetString(1663488) & Replace(sClientID, "'", "''") & StrTable.GetString(14452)
                            If sLevel = StrTable.GetString(1661759) Then sSQL = sSQL & StrTable.GetString(1661772) & Replace(sBranchID, "'", "''") & StrTable.GetString(1124398)
                            sSQL = sSQL & StrTable.GetString(1661841) & Replace(sFirmName, "'", "''") & StrTable.GetString(14452)
                            sSQL &= StrTable.GetString(1661910)
                        End If
                        If gSqlEncryptFlag = 1 Then
                            gSqlNonce = CStr(Rnd())
                            sSQL = sSQL & StrTable.GetString(38018) & gSqlNonce
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, StrTable.GetString(38023) & sSQL)
                            sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                        End If
                        hf = gFetchDetailsClient(sSQL, cFirmDB, LogFileName, gVerify(0), sErrMsg, gSqlEncryptFlag)
                        If hf IsNot Nothing Then
                            If hf.Rows.Count > 0 Then
                                If sFirmName = leldfirmname.EditValue Then
                                    ' As in the first pass, the current firm's rows are bound at
                                    ' once and kept in hfCur for the text boxes filled after the
                                    ' loop.
                                    grConldsubbrk3and4.DataSource = hf.DefaultView
                                    grVwldsubbrk3and4.OptionsBehavior.Editable = False
                                    hfCur = hf
                                Else
                                    ' This uses its own accumulator, hfMF34, so rows for
                                    ' sub-brokers 3 and 4 never mix with the rows merged for 1 and
                                    ' 2.
                                    If hfMF34 Is Nothing Then hfMF34 = hf.Copy Else hfMF34.Merge(hf)
                                    gMainForm.loUsrMultiFirm.grconMFSubbrk3and4.DataSource = hfMF34.DefaultView
                                End If
                            End If
                        End If
                    End If
                Next
            End With
            If hfCur IsNot Nothing Then hf = hfCur : sFirmName = CStr(leldfirmname.EditValue)

            If hf IsNot Nothing Then
                If hf.Rows.Count > 0 Then
                    If sFirmName = leldfirmname.EditValue Then
                        grConldsubbrk3and4.DataSource = hf.DefaultView
                        With hf
                            ' The date picker is set only when the value is non-blank, so an empty
                            ' value leaves the previous date in place. CDate parses the text using
                            ' the current culture.
                            If .Rows(0)(StrTable.GetString(1526467)).ToString.Trim <> "" Then ddpldsubbrokvaliddate.DateTime = CDate(.Rows(0)(StrTable.GetString(1526467)).ToString.Trim)

                            ' As above, these boxes are filled only when the current firm was
                            ' selected.
                            ctxtldsubcode3.Text = .Rows(0)(StrTable.GetString(1525076)).ToString.Trim
                            ntxtjobbing3.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1525164)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1525164)).ToString)
                            ntxtfutures3.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1525408)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1525408)).ToString)
                            ntxtoptions3.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1525525)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1525525)).ToString)
                            ntxtdelivery3.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1525281)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1525281)).ToString)
                            ntxtSLBM3.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1525644)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1525644)).ToString)

                            ctxtldsubcode4.Text = .Rows(0)(StrTable.GetString(1525787)).ToString.Trim
                            ntxtjobbing4.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1525840)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1525840)).ToString)
                            ntxtfutures4.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1526084)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1526084)).ToString)
                            ntxtoptions4.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1526201)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1526201)).ToString)
                            ntxtdelivery4.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1525957)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1525957)).ToString)
                            ntxtSLBM4.Text = IIf(Trim(.Rows(0)(StrTable.GetString(1526320)).ToString) = "", StrTable.GetString(38878), .Rows(0)(StrTable.GetString(1526320)).ToString)

                            ctxtvolbrokcode3.Text = .Rows(0)(StrTable.GetString(1525751)).ToString.Trim
                            ctxtvolbrokcode4.Text = .Rows(0)(StrTable.GetString(1526427)).ToString.Trim
                        End With
                    Else
                        ' Other-firm results reach this line only when no current-firm result was
                        ' kept. It rebinds the merged 3 and 4 table.
                        gMainForm.loUsrMultiFirm.grconMFSubbrk3and4.DataSource = hfMF34.DefaultView
                    End If
                    ' This runs for both branches above, so this control's 3 and 4 grid is
                    ' read-only whenever any rows came back.
                    grVwldsubbrk3and4.OptionsBehavior.Editable = False
                End If
            End If
            hf = Nothing
            ' This covers the case where the current firm was flagged but its query returned no
            ' rows. Without it, sFirmName would still name the last flagged firm, and the single
            ' queries below would filter on that firm.
            If bCurFirm Then sFirmName = CStr(leldfirmname.EditValue)

            'Exchange base
            sSQL = String.Empty
            sSQL &= StrTable.GetString(1663908)
            sSQL &= StrTable.GetString(1664086)
            sSQL &= StrTable.GetString(1664296)
            ' The exchange base and trade rule queries run once, not per firm. They use the
            ' current firm when it was selected, else the last selected firm.
            sSQL = sSQL & StrTable.GetString(1661684) & Replace(sClientID, "'", "''") & StrTable.GetString(14452)
            ' The branch filter is added under the same sLevel test used by the per-firm queries.
            ' The exchange-base and trade queries therefore see the same client and branch scope.
            If sLevel = StrTable.GetString(1661759) Then sSQL = sSQL & StrTable.GetString(1661772) & Replace(sBranchID, "'", "''") & StrTable.GetString(1124398)
            sSQL = sSQL & StrTable.GetString(1661841) & Replace(sFirmName, "'", "''") & StrTable.GetString(14452)
            sSQL &= StrTable.GetString(1661910)
            If gSqlEncryptFlag = 1 Then
                gSqlNonce = CStr(Rnd())
                sSQL = sSQL & StrTable.GetString(38018) & gSqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, StrTable.GetString(38023) & sSQL)
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If
            ' This is a single fetch. Its result goes to this control's grid when sFirmName is the
            ' current firm, and otherwise to the multi-firm exchange-base grid.
            hf = gFetchDetailsClient(sSQL, cFirmDB, LogFileName, gVerify(0), sErrMsg, gSqlEncryptFlag)
            If hf IsNot Nothing Then
                If hf.Rows.Count > 0 Then
                    If sFirmName = leldfirmname.EditValue Then
                        grConldexchbase.DataSource = hf.DefaultView
                        grVwldexchbase.OptionsBehavior.Editable = False
                    Else
                        gMainForm.loUsrMultiFirm.grConMFExchbase.DataSource = hf.DefaultView
                    End If
                End If
            End If
            hf = Nothing

            'Trade segments and rules
            sSQL = String.Empty
            sSQL &= StrTable.GetString(1664349)
            sSQL &= StrTable.GetString(1664499)
            sSQL &= StrTable.GetString(1664296)
            sSQL = sSQL & StrTable.GetString(1661684) & Replace(sClientID, "'", "''") & StrTable.GetString(14452)
            If sLevel = StrTable.GetString(1661759) Then sSQL = sSQL & StrTable.GetString(1661772) & Replace(sBranchID, "'", "''") & StrTable.GetString(1124398)
            sSQL = sSQL & StrTable.GetString(1661841) & Replace(sFirmName, "'", "''") & StrTable.GetString(14452)
            sSQL &= StrTable.GetString(1661910)
            ' The trade query adds one more StrTable fragment after the common client, branch and
            ' firm filter. The other queries end at that filter.
            sSQL &= StrTable.GetString(1664663)
            If gSqlEncryptFlag = 1 Then
                gSqlNonce = CStr(Rnd())
                sSQL = sSQL & StrTable.GetString(38018) & gSqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, StrTable.GetString(38023) & sSQL)
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If
            ' The trade segments and rules are shown only for the current firm. When sFirmName
            ' names another firm, the fetched rows are dropped.
            hf = gFetchDetailsClient(sSQL, cFirmDB, LogFileName, gVerify(0), sErrMsg, gSqlEncryptFlag)
            If hf IsNot Nothing Then
                If hf.Rows.Count > 0 Then
                    If sFirmName = leldfirmname.EditValue Then
                        ' Only row 0 is used. Each value is trimmed, and each box is then disabled
                        ' so the values are shown but cannot be edited here.
                        ctxtldcashsegment.Text = hf.Rows(0)(StrTable.GetString(1526813)).ToString.Trim
                        ctxtldfuturestrades.Text = hf.Rows(0)(StrTable.GetString(1526937)).ToString.Trim
                        ctxtldoptiontrades.Text = hf.Rows(0)(StrTable.GetString(1527077)).ToString.Trim
                        ctxtNiftyRules.Text = hf.Rows(0)(StrTable.GetString(1527215)).ToString.Trim
                        ctxtBankRules.Text = hf.Rows(0)(StrTable.GetString(1527330)).ToString.Trim
                        ctxtStockRules.Text = hf.Rows(0)(StrTable.GetString(1527443)).ToString.Trim
                        ctxtLDSLBMTrade.Text = hf.Rows(0)(StrTable.GetString(1527556)).ToString.Trim
                        ctxtldcashsegment.Enabled = False
                        ctxtldfuturestrades.Enabled = False
                        ctxtldoptiontrades.Enabled = False
                        ctxtNiftyRules.Enabled = False
                        ctxtBankRules.Enabled = False
                        ctxtStockRules.Enabled = False
                        ctxtLDSLBMTrade.Enabled = False
                    End If
                End If
            End If

            ' And evaluates both sides even when sLevel does not match. Because this runs last, it
            ' overrides the earlier enabling of groups 2 to 4. When both conditions hold and
            ' cFirmDB differs from the StrTable value, all four groups and all four grids are
            ' locked, including the two on the multi-firm control.
            If sLevel = StrTable.GetString(1661759) And gUserSettings(16) = StrTable.GetString(1379802) Then
                If cFirmDB <> StrTable.GetString(131420) Then
                    grpldsubbrokerdetailes1.Enabled = False
                    grpldsubbrokerdetailes2.Enabled = False
                    grpldsubbrokerdetailes3.Enabled = False
                    grpldsubbrokerdetailes4.Enabled = False

                    grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    grVwldsubbrk3and4.OptionsBehavior.Editable = False

                    gMainForm.loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = False
                    gMainForm.loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = False
                End If
            End If
            hf = Nothing
        Catch ex As Exception
            ' Any exception ends the method here. Grids and boxes filled before the failure keep
            ' their new values, and the later queries are skipped.
            HandleError(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
