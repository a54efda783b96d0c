' Holds the event handlers and data-loading routines for the trading member master form, with all
' string comparisons in the file case-insensitive. Each routine asks objBAl for a request string
' and passes it to daBase.LatestGetDataTable, then binds the returned table to the firm grid, the
' firm checked combo, the exchange lookup, the navigator or the approved grid. pcEditingMode sets
' the source of the firm filter for client lookups: in add mode it is the checked combo's value,
' otherwise it is the grid rows ticked in CheckItem. FillData ticks those grid rows by joining the
' master rows for a trading member code against the firm table.
Option Compare Text

Imports TORVEDOR.clsLdmasterdetails
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every routine in this file calls it to build its request string, so it must be assigned
    ''' before any of them runs.
    ''' </summary>
    Dim objBAl As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Master rows fetched with selector 2 for one trading member code; FillData matches them by
    ''' FirmNumber to tick firms.
    ''' </summary>
    Dim dtmst As DataTable
    ''' <summary>
    ''' Navigator source, fetched with selector 3.
    ''' </summary>
    Dim dtdeatil As DataTable
    ''' <summary>
    ''' Compared with PC_CONST_MODEADD and PC_CONST_MODEEDIT, case-insensitively under Option
    ''' Compare Text.
    ''' </summary>
    Dim pcEditingMode As String

#Region " Event "
    ''' <summary>
    ''' Runs only in add or edit mode with a non-empty code, and checks whether that client code
    ''' exists for the selected firms. An empty result shows a message and returns without setting
    ''' e.Cancel.
    ''' </summary>
    Private Sub cTxtReplaceClientCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtReplaceClientCode.Validating
        Try
            If pcEditingMode = PC_CONST_MODEADD Or pcEditingMode = PC_CONST_MODEEDIT Then
                If cTxtReplaceClientCode.Text <> "" Then
                    Dim pcstrSQL As String = ""
                    Dim pcstrErrMsg As String = ""
                    Dim pcDTSource As New DataTable
                    Dim pcFrmSearch As New frmCommonSearch
                    ' Moves focus to the handle equal to RowCount, one past the last data row; the
                    ' FocusedRowChanged handler ignores this because it acts only outside add and
                    ' edit mode.
                    grVwFirm.FocusedRowHandle = grVwFirm.RowCount
                    Dim firm As String = ""
                    Dim firmstr As String = ""
                    Dim rowTerminal As Integer
                    ' Builds a comma-terminated list of ticked firms; ticked rows with FirmNumber
                    ' 10 and 12 give "10,12,".
                    For rowTerminal = 0 To grVwFirm.RowCount() - 1 Step 1
                        If grVwFirm.GetRowCellValue(rowTerminal, "CheckItem") = 1 Then
                            firm = firm & grVwFirm.GetRowCellValue(rowTerminal, "FirmNumber").ToString() & ","
                        End If
                    Next

                    ' Add mode takes the combo value with single quotes doubled. Other modes strip
                    ' the trailing comma, so "10,12," becomes "10,12"; with no ticked row,
                    ' Substring(0, -1) throws and pcErrHandle reports it.
                    If pcEditingMode = PC_CONST_MODEADD Then
                        firmstr = String.Format("{0}", ChkCmbFirm.EditValue.ToString().Replace("'", "''"))
                    Else
                        firmstr = String.Format("{0}", firm.Substring(0, firm.Length - 1))
                    End If
                    ' Selector 1 with the trimmed client code, quotes doubled, narrows the lookup
                    ' to that code.
                    pcstrSQL = objBAl.getLDTradingMemberMAster(pcAuthStr, 1, "", firmstr, cTxtReplaceClientCode.Text.Trim.Replace("'", "''"), pccResponseFormat)
                    pcDTSource = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), pcstrErrMsg, pccResponseFormat)

                    If pcDTSource.Rows.Count = 0 Then
                        Dim pcResponse As DialogResult = XtraMessageBox.Show("", "")
                        Return
                    End If
                End If
            End If


        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the common search over ClientCode and ClientName for the same firm filter that
    ''' Validating uses.
    ''' </summary>
    Private Sub cTxtReplaceClientCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtReplaceClientCode.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim pcstrSQL As String = ""
                Dim pcstrErrMsg As String = ""
                Dim pcDTSource As New DataTable
                Dim pcFrmSearch As New frmCommonSearch
                Dim firm As String = ""
                Dim firmstr As String = ""
                Dim rowTerminal As Integer
                For rowTerminal = 0 To grVwFirm.RowCount() - 1 Step 1
                    If grVwFirm.GetRowCellValue(rowTerminal, "CheckItem") = 1 Then
                        firm = firm & grVwFirm.GetRowCellValue(rowTerminal, "FirmNumber").ToString() & ","
                    End If
                Next

                If pcEditingMode = PC_CONST_MODEADD Then
                    firmstr = String.Format("{0}", ChkCmbFirm.EditValue.ToString().Replace("'", "''"))
                Else
                    firmstr = String.Format("{0}", firm.Substring(0, firm.Length - 1))
                End If

                ' An empty client code leaves the search unfiltered by code.
                pcstrSQL = objBAl.getLDTradingMemberMAster(pcAuthStr, 1, "", firmstr, "", pccResponseFormat)
                pcDTSource = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), pcstrErrMsg, pccResponseFormat)

                ' When the response format is "True" the request string is encrypted, so it is
                ' decrypted and only the text before the first "|" is given to the search form as
                ' its SQL.
                If pccResponseFormat = "True" Then
                    pcstrSQL = CommonCryptoEngine.DecryptSql(pcstrSQL, "SQL_CRYPTO_KEY_PLACEHOLDER")
                    Dim splitArray As String() = Split(pcstrSQL, "|")
                    pcstrSQL = splitArray(0)
                End If

                With pcFrmSearch
                    .pcSearchFormCap = ""
                    .SearchFiledsList = "ClientCode|ClientName"
                    .SearchSQL = pcstrSQL
                End With

                Dim pcresult As DialogResult = pcFrmSearch.ShowDialog
                ' The search returns "code;name", for example "C01;Alpha" fills code C01 and name
                ' Alpha; an empty return leaves both boxes unchanged.
                Dim MySplitString As String() = Split(pcFrmSearch.pcSearchRetString, ";")
                If pcFrmSearch.pcSearchRetString <> "" Then
                    cTxtReplaceClientCode.Text = MySplitString(0)
                    cTxtReplaceClientName.Text = MySplitString(1)
                End If
            End If

            Exit Sub
        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The space key opens the exchange dropdown from the keyboard.
    ''' </summary>
    Private Sub leexchange_KeyDown(sender As Object, e As KeyEventArgs) Handles leexchange.KeyDown
        If e.KeyCode = Keys.Space Then
            leexchange.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Outside add and edit mode, focusing a ticked firm row reloads the trading member data and
    ''' shows that firm's name in the combo.
    ''' </summary>
    Private Sub grVwFirm_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            If pcEditingMode <> PC_CONST_MODEADD And pcEditingMode <> PC_CONST_MODEEDIT Then
                If grVwFirm.RowCount > 0 Then
                    If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "CheckItem") = "True" Then
                        fillTradingMember(cTxtTMClientCode.Text)
                        ChkCmbFirm.Text = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "FirmName")
                    End If
                End If
            End If
        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

#End Region
#Region "Function"
    ''' <summary>
    ''' Binds the exchange lookup to exchanges for the firms chosen in the combo, and uses
    ''' ExchangeCode as both shown text and stored value.
    ''' </summary>
    Private Sub FillLeExchange()
        Try
            Dim pcstrSQL As String = ""
            Dim str As String
            If ChkCmbFirm.EditValue <> "" Then
                str = String.Format("{0}", ChkCmbFirm.EditValue).Replace(",", "''")
            Else
                str = ""
            End If

            pcstrSQL = objBAl.getldExchange(pcAuthStr, 1, str, "", pccResponseFormat)
            With leexchange
                .Properties.DataSource = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), 1, pccResponseFormat)
                .Properties.DisplayMember = "ExchangeCode"
                .Properties.ValueMember = "ExchangeCode"
            End With
        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The grid and the combo each get their own fetch of the same request, so ticking CheckItem in
    ''' dtfirm does not change the combo's source.
    ''' </summary>
    Private Sub FillFirmData()
        Try
            Dim pcstrSQL As String = ""
            Dim pcstrErrMsg As String = ""
            pcstrSQL = objBAl.getALLFirmnumber(pcAuthStr, 1, pccResponseFormat)
            dtfirm = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), pcstrErrMsg, pccResponseFormat)
            grConFirm.DataSource = dtfirm
            With ChkCmbFirm
                .Properties.DataSource = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), pcstrErrMsg, pccResponseFormat)
                .Properties.DisplayMember = "FirmName"
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the firm grid with nothing ticked. For a non-empty TMCode it fetches master rows
    ''' with selector 2, ticks each firm found in them and shows the first master row's firm name.
    ''' </summary>
    Private Sub FillData(ByVal TMCode As String, Optional ByVal FirmNumber As String = Nothing)
        Try
            Dim pcstrSQL As String = ""
            Dim pcstrErrMsg As String = ""
            pcstrSQL = objBAl.getALLFirmnumber(pcAuthStr, 1, pccResponseFormat)
            dtfirm = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), pcstrErrMsg, pccResponseFormat)
            grConFirm.DataSource = dtfirm
            If TMCode <> "" Then
                Dim mstrSQL As String = ""
                Dim mstrErrMsg As String = ""
                mstrSQL = objBAl.getLDTradingMemberMAster(pcAuthStr, 2, TMCode, FirmNumber, "", pccResponseFormat)
                dtmst = daBase.LatestGetDataTable(mstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), mstrErrMsg, pccResponseFormat)
                If Not dtmst Is Nothing Then
                    If dtmst.Rows.Count > 0 Then
                        For row As Integer = 0 To dtmst.Rows.Count
                            ' Checked stores 1, and unchecked, grayed and null all map to 0, which
                            ' matches the CheckItem = 1 tests in the handlers.
                            Dim chkedit As RepositoryItemCheckEdit = RepositoryItemCheckEdit1
                            chkedit.ValueChecked = 1D
                            chkedit.ValueUnchecked = 0D
                            chkedit.ValueGrayed = 0D
                            chkedit.NullStyle = 0
                            chkedit.NullText = 0D
                            ' Joins on FirmNumber to keep the dtfirm rows whose firm appears in
                            ' dtmst; for dtfirm firms 10, 11 and 12 and dtmst firms 10 and 12,
                            ' rows 10 and 12 get ticked.
                            Dim pcResult = From tempA As DataRow In dtfirm.Rows Join tempB In dtmst.AsEnumerable() On tempA.Item("FirmNumber") Equals tempB.Item("FirmNumber") Select tempA
                            For Each tempA As DataRow In pcResult.ToList()
                                tempA.Item("CheckItem") = 1
                            Next
                            grConFirm.DataSource = dtfirm
                            grVwFirm.Columns("CheckItem").ColumnEdit = RepositoryItemCheckEdit1
                        Next

                        ChkCmbFirm.Text = dtmst.Rows(0)("FirmName").ToString().Trim()
                    End If

                End If
            End If

        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' An empty result leaves the navigator bound to whatever it showed before.
    ''' </summary>
    Private Sub FillNavigator()
        Try
            Dim pcstrSQL As String = ""
            Dim pcstrErrMsg As String = ""
            pcstrSQL = objBAl.getLDTradingMemberMAster(pcAuthStr, 3, "", "", "", pccResponseFormat)
            dtdeatil = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), pcstrErrMsg, pccResponseFormat)
            If dtdeatil.Rows.Count > 0 Then
                dnFillDisplay.DataSource = dtdeatil
            End If
        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Selector 4 fills the approved grid; an empty result keeps the previous binding.
    ''' </summary>
    Private Sub FillApprovedGrid()
        Try
            Dim pcstrSQL As String = ""
            Dim pcapproveddata As New DataTable
            Dim pcstrErrMsg As String = ""

            pcstrSQL = objBAl.getLDTradingMemberMAster(pcAuthStr, 4, "", "", "", pccResponseFormat)
            pcapproveddata = daBase.LatestGetDataTable(pcstrSQL, pccDbURL, pccAuthKey, pccSessionInfo(0), pcstrErrMsg, pccResponseFormat)
            If pcapproveddata.Rows.Count > 0 Then
                grConTradingMember.DataSource = pcapproveddata
            End If

        Catch ex As Exception
            pcErrHandle(ex, Me)
        End Try
    End Sub

#End Region

End Class
