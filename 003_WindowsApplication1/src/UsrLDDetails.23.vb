' Validates the bank account number box on the LD bank details control and pushes the accepted
' bank and account into the grids and depository controls of the shared client master form. With
' no bank name the check stops early. With a bank name, an empty account is rejected. Otherwise,
' in the matching entry mode, a change from grid row 0 either rebuilds the grid with the edited
' bank on top, or overwrites row 0 after a server-side lookup. Other modes overwrite row 0
' directly. Finally the values are mirrored into the multi-firm control and the CDSL/NSDL
' controls, depending on strFirm, blNSDLInsertFlg and strBankTyp.
Option Compare Text

Imports clientlevel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldbankacno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldbankacno.Validating
        ' Validation is skipped entirely until the client master form holds a client code, so
        ' nothing is checked or propagated for a blank client.
        If glbFrmClientMaster.strClientCode = "" Then Exit Sub
        Dim vSQl As String = String.Empty
        Dim vResult As String = String.Empty
        Try
            ' Everything below needs a bank name. The Else at the end only warns about a typed
            ' account with no bank.
            If leldbankname.Text <> "" Then
                ' A bank chosen with no account is rejected: e.Cancel keeps focus in the account
                ' box until a number is entered.
                If ctxtldbankacno.Text = "" Then
                    XtraMessageBox.Show(StringTable.GetString(1667155), StringTable.GetString(1386589))
                    e.Cancel = True
                    Me.ctxtldbankacno.Focus()
                    Exit Sub
                Else
                    Dim lbFlag As Boolean = CCMMain.clsNse.objUserControlMainmodule.checkDuplicateRecord(StringTable.GetString(1667204), leldbankname.Text.ToString().Trim(), ctxtldbankacno.Text.ToString().Trim())
                    ' Only this entry mode compares the typed values with the grid and asks the
                    ' user. Any other mode falls through to the direct overwrite in the Else
                    ' branch.
                    If gstrClientEntryMode = StringTable.GetString(1149475) Then
                        ' Row 0 of the grid is treated as the current bank. A difference in either
                        ' the bank name or the account number triggers the prompt below, while an
                        ' unchanged pair skips straight to propagation.
                        If (leldbankname.Text.Trim() <> grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1437779)).ToString().Trim()) Or (ctxtldbankacno.Text.Trim() <> grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1538407)).ToString().Trim()) Then
                            ' Yes rebuilds the whole grid with the form values as a new top row.
                            ' No overwrites row 0 in place after a duplicate lookup.
                            If XtraMessageBox.Show(StringTable.GetString(1667231), "Information", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                Dim arlIdentity As New ArrayList
                                Dim i As Integer
                                For i = 0 To grVwldbankdetails.RowCount - 1 Step 1
                                    arlIdentity.Add(grVwldbankdetails.GetRowCellValue(i, StringTable.GetString(1539359)).ToString())
                                Next
                                ' The statement is made only of string-table fragments, so no
                                ' typed value enters this query.
                                vSQl = StringTable.GetString(1667367)
                                vSQl += StringTable.GetString(1667503)
                                vSQl += StringTable.GetString(1667683)
                                vSQl += StringTable.GetString(1667835)
                                vSQl += StringTable.GetString(1667999)
                                vSQl += StringTable.GetString(1668197)
                                vSQl += StringTable.GetString(1668387)
                                vSQl += StringTable.GetString(1668599)
                                ' In add mode 1, a colon and lblGlobalDocNo are appended, the
                                ' plain statement is logged, and then it is encrypted before it is
                                ' sent. The same steps are repeated for the lookup query further
                                ' down.
                                If lblClientAddMode = 1 Then
                                    lblGlobalDocNo = Rnd()
                                    vSQl = vSQl + Chr(58) + lblGlobalDocNo
                                    CCMService.Common.Logger.WriteLog(LogCategory.Information, StringTable.GetString(38023) + vSQl)
                                    vSQl = CCMService.Common.CommonCryptoEngine.EncryptSql(vSQl, StringTable.GetString(38056))
                                End If
                                oDataTableForLDWrite = ClientCall.ExecuteServerTransaction(vSQl, gstrUserCode, gstrClientCode, gstrServerCode(0), vResult, lblClientAddMode)
                                ' The returned rows are discarded at once, so the result only
                                ' supplies the column layout (indexes 0 to 27) that the rows below
                                ' fill.
                                oDataTableForLDWrite.Clear()
                                Dim dtrow As DataRow
                                ' The top row is built from the form controls. Column 14 is its
                                ' sequence number 1, and column 15 takes the identity of the
                                ' current grid row 0. The edited bank therefore keeps the identity
                                ' of the record it replaces.
                                dtrow = oDataTableForLDWrite.NewRow
                                dtrow(0) = leldbankname.Text
                                dtrow(1) = ctxtldbankacno.Text
                                dtrow(2) = leldbankactype.Text
                                dtrow(3) = ctxtldbankbranchcode.Text
                                dtrow(4) = ctxtldbankmicrcode.Text
                                dtrow(5) = leldbankpoaflag.Text
                                ' The cheque print name is capped at 70 characters. A name of
                                ' exactly 70 goes through Substring and comes out unchanged.
                                If ctxtchqprintname.Text.Length < 70 Then
                                    dtrow(6) = ctxtchqprintname.Text
                                Else
                                    dtrow(6) = ctxtchqprintname.Text.Substring(0, 70)
                                End If
                                dtrow(7) = leldbankname.EditValue
                                dtrow(8) = StringTable.GetString(1647760)
                                dtrow(9) = leldbankname.EditValue
                                dtrow(10) = 10
                                dtrow(11) = 0
                                dtrow(12) = "Update"
                                dtrow(13) = 0
                                dtrow(14) = 1
                                dtrow(15) = grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1539359)).ToString()
                                dtrow(16) = StringTable.GetString(1668618)
                                dtrow(17) = StringTable.GetString(2134)
                                dtrow(18) = StringTable.GetString(38878)
                                dtrow(19) = StringTable.GetString(5403)
                                dtrow(20) = StringTable.GetString(5403)
                                dtrow(21) = StringTable.GetString(5403)
                                dtrow(22) = StringTable.GetString(2193)
                                dtrow(23) = StringTable.GetString(2193)
                                dtrow(24) = StringTable.GetString(5403)
                                dtrow(25) = StringTable.GetString(5403)
                                dtrow(26) = StringTable.GetString(5403)
                                dtrow(27) = StringTable.GetString(5403)

                                oDataTableForLDWrite.Rows.InsertAt(dtrow, 0)

                                With Me.grVwldbankdetails

                                    ' Existing rows are copied below the new top row, skipping
                                    ' rows with a blank bank name. Example: grid rows A (identity
                                    ' 17) and B (identity 23) become the form row (identity 17,
                                    ' seq 1), then A (identity 0, seq 2), then B (identity 23, seq
                                    ' 3). The old top row thus gets identity 0.
                                    For k As Integer = 0 To .RowCount - 1 Step 1
                                        If .GetRowCellValue(k, StringTable.GetString(1437779)).ToString().Trim() <> "" Then

                                            dtrow = oDataTableForLDWrite.NewRow
                                            dtrow(0) = .GetRowCellValue(k, StringTable.GetString(1437779))
                                            dtrow(1) = .GetRowCellValue(k, StringTable.GetString(1538407))
                                            dtrow(2) = .GetRowCellValue(k, StringTable.GetString(1538594))
                                            dtrow(3) = .GetRowCellValue(k, StringTable.GetString(1538634))
                                            dtrow(4) = .GetRowCellValue(k, StringTable.GetString(1437633))
                                            dtrow(5) = .GetRowCellValue(k, StringTable.GetString(1538801))
                                            dtrow(6) = .GetRowCellValue(k, StringTable.GetString(1538864))
                                            dtrow(7) = .GetRowCellValue(k, StringTable.GetString(1538955))
                                            dtrow(8) = .GetRowCellValue(k, StringTable.GetString(1530215))
                                            dtrow(9) = .GetRowCellValue(k, StringTable.GetString(1539086))
                                            dtrow(10) = .GetRowCellValue(k, StringTable.GetString(1539143)).ToString()
                                            dtrow(11) = .GetRowCellValue(k, StringTable.GetString(1130443))
                                            dtrow(12) = .GetRowCellValue(k, StringTable.GetString(1539214))
                                            dtrow(13) = .GetRowCellValue(k, StringTable.GetString(1530402)).ToString()
                                            dtrow(14) = k + 2
                                            If k = 0 Then
                                                dtrow(15) = 0
                                            Else
                                                dtrow(15) = .GetRowCellValue(k, StringTable.GetString(1539359)).ToString()
                                            End If
                                            dtrow(16) = .GetRowCellValue(k, StringTable.GetString(1539442))
                                            dtrow(17) = StringTable.GetString(2134)
                                            dtrow(18) = .GetRowCellValue(k, StringTable.GetString(1668631))
                                            dtrow(19) = .GetRowCellValue(k, StringTable.GetString(1539706))
                                            dtrow(20) = .GetRowCellValue(k, StringTable.GetString(1539637))
                                            dtrow(21) = .GetRowCellValue(k, StringTable.GetString(1539773))
                                            dtrow(22) = .GetRowCellValue(k, StringTable.GetString(1539862))
                                            dtrow(23) = .GetRowCellValue(k, StringTable.GetString(1539925))
                                            dtrow(24) = .GetRowCellValue(k, StringTable.GetString(1668642))
                                            dtrow(25) = .GetRowCellValue(k, StringTable.GetString(1540274))
                                            dtrow(26) = .GetRowCellValue(k, StringTable.GetString(1540352))
                                            dtrow(27) = .GetRowCellValue(k, StringTable.GetString(1540443))
                                            ' When a blank row was skipped, k + 1 is past the row
                                            ' count, and DataRowCollection.InsertAt then appends
                                            ' to the end. Sequence numbers keep the gap.
                                            oDataTableForLDWrite.Rows.InsertAt(dtrow, k + 1)
                                        End If
                                    Next
                                End With
                                ' Clearing DataSource first forces the grid to rebind to the new
                                ' view rather than keep its old binding. The grid keeps the view
                                ' after the field is released.
                                grConldbankdetails.DataSource = Nothing
                                grConldbankdetails.DataSource = oDataTableForLDWrite.DefaultView
                                oDataTableForLDWrite = Nothing
                            Else
                                ' In effect a row is added only when the grid is empty, so the row
                                ' 0 reads and writes below have a target.
                                If grVwldbankdetails.RowCount = 0 OrElse grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1437779)) IsNot Nothing Then
                                    If grVwldbankdetails.RowCount = 0 Then
                                        grVwldbankdetails.AddNewRow()
                                    End If
                                End If
                                Dim dtClientldbank As New DataTable
                                ' The lookup is keyed on firm, own code and the bank code and
                                ' account already in grid row 0, not the typed ones, because row 0
                                ' is updated only after this check. Single quotes are doubled so
                                ' the values stay inside their SQL literals.
                                vSQl = StringTable.GetString(1668657)
                                vSQl = vSQl & StringTable.GetString(1668746) & Convert.ToString(leldfirmname.EditValue).Replace("'", "''") & StringTable.GetString(4414)
                                vSQl += StringTable.GetString(1668821) + ctxtldowncode.Text.Trim.Replace("'", "''") + StringTable.GetString(4414)
                                vSQl += StringTable.GetString(1668888) + grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1539086)).ToString().Trim.Replace("'", "''") + StringTable.GetString(4414)
                                vSQl += StringTable.GetString(1668963) + grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1538407)).ToString().Trim().Replace("'", "''") + StringTable.GetString(4414)
                                If lblClientAddMode = 1 Then
                                    lblGlobalDocNo = Rnd()
                                    vSQl = vSQl + Chr(58) + lblGlobalDocNo
                                    CCMService.Common.Logger.WriteLog(LogCategory.Information, StringTable.GetString(38023) + vSQl)
                                    vSQl = CCMService.Common.CommonCryptoEngine.EncryptSql(vSQl, StringTable.GetString(38056))
                                End If

                                Dim obj As New clsValidate
                                Dim msg As String
                                ' A non-empty message from GetRecord means the lookup found a
                                ' conflict. The box is kept focused with e.Cancel, and row 0 is
                                ' left untouched.
                                msg = obj.GetRecord(vSQl, lblClientAddMode)
                                If msg <> "" Then
                                    Dim resulDialog As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.GetString(1669056), StringTable.GetString(1127371) + Me.Text)
                                    e.Cancel = True
                                    Me.ctxtldbankacno.Focus()
                                    Exit Sub
                                End If

                                ' Row 0 gets the bank key from EditValue and the display text from
                                ' Text, so the two columns stay paired.
                                If leldbankname.Text.ToString().Trim() <> "" Then
                                    grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1539086), leldbankname.EditValue.ToString())
                                    grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1437779), leldbankname.Text.ToString())
                                    ' The two status columns are reset unless the imported setting
                                    ' matches that string-table value and the second column
                                    ' already holds a value. In that case the existing status is
                                    ' kept.
                                    If (m_arrstrImportedList(16) <> StringTable.GetString(1099793)) Then
                                        grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1530402), 0)
                                        grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1530215), StringTable.GetString(1647760))
                                    ElseIf ((m_arrstrImportedList(16) = StringTable.GetString(1099793) And grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1530215)).ToString() = String.Empty)) Then
                                        grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1530402), 0)
                                        grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1530215), StringTable.GetString(1647760))
                                    End If

                                    grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1538407), ctxtldbankacno.Text)
                                    ' This write targets row 1, not row 0, and sets its identity
                                    ' column to 0.
                                    grVwldbankdetails.SetRowCellValue(1, StringTable.GetString(1539359), 0)
                                End If
                            End If
                        End If
                    Else
                        ' In other entry modes, row 0 is overwritten with no prompt and no server
                        ' lookup. A blank identity defaults to 0.
                        With grVwldbankdetails
                            If leldbankname.Text.ToString().Trim() <> "" Then
                                grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1539086), leldbankname.EditValue.ToString())
                                grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1437779), leldbankname.Text.ToString())
                                grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1538407), ctxtldbankacno.Text)
                                .SetRowCellValue(0, StringTable.GetString(1530402), 0)
                                .SetRowCellValue(0, StringTable.GetString(1530215), StringTable.GetString(1647760))
                                ' The length test uses the right-trimmed text, but Substring cuts
                                ' the untrimmed text and is trimmed afterwards. For example, 80
                                ' characters become the first 70 with any trailing spaces removed.
                                If Len(RTrim(ctxtchqprintname.Text)) > 70 Then
                                    .SetRowCellValue(0, StringTable.GetString(1538864), RTrim(ctxtchqprintname.Text.Substring(0, 70)))
                                Else
                                    .SetRowCellValue(0, StringTable.GetString(1538864), RTrim(ctxtchqprintname.Text))
                                End If
                                If .GetRowCellValue(0, StringTable.GetString(1539359)).ToString().Trim() = "" Then
                                    .SetRowCellValue(0, StringTable.GetString(1539359), 0)
                                End If
                                .SetRowCellValue(0, StringTable.GetString(1539862), StringTable.GetString(2193))

                            End If
                        End With
                    End If

                    ' Under this imported setting, an empty multi-firm jobbing grid ends the
                    ' handler before any multi-firm or depository propagation.
                    If m_arrstrImportedList(16) = StringTable.GetString(1379802) Then
                        If glbFrmClientMaster.loUsrMultiFirm.grVwMFJobbing.RowCount = 0 Then
                            Exit Sub
                        End If
                    End If
                    ' Multi-firm sync runs only for this strFirm value. A mismatch with the
                    ' multi-firm bank or account is copied over, and a match only fills an empty
                    ' first row.
                    If (strFirm = StringTable.GetString(2193)) Then

                        If (leldbankname.Text.Trim() <> glbFrmClientMaster.loUsrMultiFirm.leMFbankname.Text.Trim()) Or (ctxtldbankacno.Text.Trim() <> glbFrmClientMaster.loUsrMultiFirm.ctxtMFbankacno.Text.Trim()) Then
                            Dim dg As GridView
                            dg = glbFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails
                            ' Until blNSDLInsertFlg is set, the user is asked before the
                            ' multi-firm bank is overwritten. Answering Yes sets the flag, so
                            ' later validations take the silent Else path.
                            If Not glbFrmClientMaster.blNSDLInsertFlg Then
                                If XtraMessageBox.Show(StringTable.GetString(1669192), "Information", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                    ' Copying is refused while the jobbing grid is empty. The flag
                                    ' stays unset, so the prompt appears again next time.
                                    If (glbFrmClientMaster.loUsrMultiFirm.grVwMFJobbing.RowCount = 0) Then
                                        Call XtraMessageBox.Show(StringTable.GetString(1669281), StringTable.GetString(1669348))
                                        Exit Sub
                                    End If
                                    glbFrmClientMaster.blNSDLInsertFlg = True

                                    ' The repository lookups are refreshed for the current IFSC
                                    ' first, so the editors assigned to the columns next hold
                                    ' matching data before row 0 is written.
                                    glbFrmClientMaster.SetRepoGridLookupEdit(StringTable.GetString(1646466), glbFrmClientMaster.strMultiFirmIfsc, StringTable.GetString(2193), "")
                                    glbFrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue = leldbankname.EditValue
                                    glbFrmClientMaster.loUsrMultiFirm.leMFbankname.Text = leldbankname.Text
                                    dg.Columns(StringTable.GetString(1437779)).ColumnEdit = glbFrmClientMaster.repoMFBankName
                                    dg.SetRowCellValue(0, StringTable.GetString(1539086), glbFrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue.ToString())
                                    dg.SetRowCellValue(0, StringTable.GetString(1437779), leldbankname.Text.ToString())
                                    dg.Columns(StringTable.GetString(4259)).ColumnEdit = glbFrmClientMaster.repoMFBankCode
                                End If
                            Else
                                glbFrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue = leldbankname.EditValue
                                glbFrmClientMaster.loUsrMultiFirm.leMFbankname.Text = leldbankname.Text
                                glbFrmClientMaster.SetRepoGridLookupEdit(StringTable.GetString(1646466), glbFrmClientMaster.strMultiFirmIfsc, StringTable.GetString(2193), "")
                                dg.Columns(StringTable.GetString(1437779)).ColumnEdit = glbFrmClientMaster.repoMFBankName
                                ' Row 0 is written only if the multi-firm grid already has rows.
                                If glbFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.RowCount > 0 Then
                                    dg.SetRowCellValue(0, StringTable.GetString(1539086), glbFrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue.ToString())
                                    dg.SetRowCellValue(0, StringTable.GetString(1437779), glbFrmClientMaster.loUsrMultiFirm.leMFbankname.Text.ToString())
                                End If

                            End If
                        Else
                            With glbFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails

                                ' When the values already match, row 0 is filled only if its bank
                                ' name cell is DBNull, and the multi-firm grid is then locked
                                ' against edits.
                                If IsDBNull(.GetRowCellValue(0, StringTable.GetString(1437779))) Then
                                    If glbFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.RowCount > 0 Then
                                        .SetRowCellValue(0, StringTable.GetString(1539086), glbFrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue.ToString())
                                        .SetRowCellValue(0, StringTable.GetString(1437779), glbFrmClientMaster.loUsrMultiFirm.leMFbankname.Text.ToString())
                                    End If

                                End If
                            End With
                            glbFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.OptionsBehavior.Editable = False
                        End If
                    End If
                    ' The LD grid is made editable again on every path that reaches this point.
                    grVwldbankdetails.OptionsBehavior.Editable = True
                    ' Depository propagation is skipped only when the imported setting equals that
                    ' value and the entry mode is also the one handled above.
                    If m_arrstrImportedList(16) <> StringTable.GetString(985802) Or (m_arrstrImportedList(16) = StringTable.GetString(985802) And gstrClientEntryMode <> StringTable.GetString(1149475)) Then
                        ' strBankTyp 3 copies the account to CDSL, 5 copies the bank name and
                        ' account to NSDL, and 7 copies the account to both. Any other value
                        ' copies nothing.
                        If strBankTyp = 3L Then
                            glbFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = ctxtldbankacno.Text
                        ElseIf strBankTyp = 5L Then
                            glbFrmClientMaster.loUsrNSDLDetails.ctxtnsdlbankname.Text = leldbankname.Text
                            glbFrmClientMaster.loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = ctxtldbankacno.Text
                        ElseIf strBankTyp = 7L Then
                            glbFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = ctxtldbankacno.Text
                            glbFrmClientMaster.loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = ctxtldbankacno.Text
                        End If
                        ' Once the Yes prompt has set the flag, each later validation re-syncs the
                        ' multi-firm grid. A missing jobbing data source stops this silently.
                        If (strFirm = StringTable.GetString(2193)) And glbFrmClientMaster.blNSDLInsertFlg Then

                            With glbFrmClientMaster.loUsrMultiFirm.grVwMFJobbing

                                If .DataSource Is Nothing Then
                                    Exit Sub
                                End If

                            End With

                            ' The account is taken from sender, which is the account box raising
                            ' this event.
                            glbFrmClientMaster.loUsrMultiFirm.ctxtMFbankacno.Text = sender.Text
                            ' Without an IFSC on the client master form the bank lookup cannot be
                            ' refreshed, so the user is told and the sync stops.
                            If glbFrmClientMaster.strMultiFirmIfsc = "" Then
                                Dim resuldialog As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.GetString(1669403), "Information")

                                Exit Sub
                            End If

                            glbFrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue = leldbankname.EditValue
                            glbFrmClientMaster.loUsrMultiFirm.leMFbankname.Text = leldbankname.Text
                            ' Unlike the calls above, this refresh passes the string-table value
                            ' 2134 as the third argument.
                            glbFrmClientMaster.SetRepoGridLookupEdit(StringTable.GetString(1646466), glbFrmClientMaster.strMultiFirmIfsc, StringTable.GetString(2134), "")
                            With glbFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails
                                .Columns(StringTable.GetString(1437779)).ColumnEdit = glbFrmClientMaster.repoMFBankName
                                .SetRowCellValue(0, StringTable.GetString(1539086), glbFrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue.ToString())
                                .SetRowCellValue(0, StringTable.GetString(1437779), glbFrmClientMaster.loUsrLDDetails.leldbankname.Text.ToString())
                                .SetRowCellValue(0, StringTable.GetString(1538407), glbFrmClientMaster.loUsrMultiFirm.ctxtMFbankacno.Text)
                            End With

                        End If

                    End If
                End If
            Else
                ' With no bank name, the property named by the string-table entry is read from the
                ' typed text by name. A non-empty result warns and moves focus to the bank name
                ' box without cancelling the event.
                If CallByName(sender.Text, StringTable.GetString(1366179), CallType.Get) <> "" Then
                    XtraMessageBox.Show(StringTable.GetString(1669438), "Information")
                    Me.leldbankname.Focus()
                End If
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception goes to HandleError, and e.Cancel is left as it was, so focus can
            ' still leave the box.
            HandleError(ex, Nothing)
        End Try
    End Sub

End Class
