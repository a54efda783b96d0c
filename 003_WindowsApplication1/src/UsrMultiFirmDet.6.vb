' Keeps the first row of the multi-firm bank details grid in step with the bank entry editors.
' Each editor's Validated or Validating handler copies its value into row 0 and then moves focus
' to the next editor, in this order: bank name, account number, account type, MICR, POA, branch
' code. Every handler first checks the client master's group name and does nothing while it is
' empty; most also return early until a bank is chosen. SQL built here goes through gsbGetData and
' is encrypted first when gblSqlEncryptMode is 1. Option Compare Text makes the =, <> and Select
' Case string tests in this file case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Written only by bankDefaultModeCheck. It is cleared at the start of each "bnkDefMode" check
    ''' and then holds the fnBANKID of the first matching row, or stays empty when nothing matches.
    ''' </summary>
    Private msMFFirmDetbankID As String

    ''' <summary>
    ''' Only chkUserId "bnkDefMode" runs a query; any other value falls through and returns False.
    ''' LoginLevel is matched against fnEditFlag and affinitylevel against fnAccnumber. The result
    ''' is True when at least one joined row exists, and False for no rows, a Nothing table, or an
    ''' exception passed to ErrHandler.
    ''' </summary>
    Private Function bankDefaultModeCheck(ByVal chkUserId As String, Optional ByVal affinitylevel As String = "", Optional ByRef LoginLevel As String = "", Optional ByVal brcode As String = "", Optional ByVal Branchmode As String = "") As Boolean
        Dim bnkDefMode As Boolean
        Dim lcSqlSelectQuery As String = ""
        Dim TCorresSelectQuery As String = ""
        Dim DtExistinfo As DataTable
        Dim strCriteria As String

        Try
            Select Case chkUserId
                'Check Bank Default Mode value.
                Case "bnkDefMode"
                    msMFFirmDetbankID = ""
                    lcSqlSelectQuery = ""
                    lcSqlSelectQuery &= " " &
                        "SELECT coalesce(TA_MULTIFIRMBANKDETAILS.fnBANKDEFAULTMODE,0) as FNBANKDEFAULTMODE, TA_MULTIFIRMBANKDETAILS.fnBANKID as fnBANKID  " &
                        "FROM TA_CLIENTDOCUMENTDETAILS   " &
                        "LEFT OUTER JOIN TA_BANKNAME ON TA_CLIENTDOCUMENTDETAILS.fnBANKID = TA_BANKNAME.FNBANKID    " &
                        "INNER JOIN TA_MULTIFIRMBANKDETAILS ON TA_CLIENTDOCUMENTDETAILS.fnBANKID = TA_MULTIFIRMBANKDETAILS.fnBANKID   " &
                        "WHERE  "
                    ' Doubling single quotes keeps each value inside its SQL literal. For example,
                    ' O'Neil is sent as O''Neil.
                    lcSqlSelectQuery = lcSqlSelectQuery & "(TA_MULTIFIRMBANKDETAILS.fnEditFlag = '" & Replace(LoginLevel, "'", "''") & "') "
                    lcSqlSelectQuery = lcSqlSelectQuery & "And (TA_CLIENTDOCUMENTDETAILS.fnAccnumber = '" & Replace(affinitylevel, "'", "''") & "') "
                    ' In encryption mode a fresh Rnd value is appended after the separator, so
                    ' repeated identical queries encrypt differently. The plain text is logged at
                    ' debug level before it is encrypted. gblSqlRandomKey is global and is
                    ' overwritten on every query. A non-numeric mode makes CDbl throw into the
                    ' Catch.
                    If CDbl(gblSqlEncryptMode) = 1 Then
                        gblSqlRandomKey = CStr(Rnd())
                        lcSqlSelectQuery = lcSqlSelectQuery & "<NONCE_SEPARATOR>" & gblSqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "<LOG_PREFIX>" & lcSqlSelectQuery)
                        lcSqlSelectQuery = CommonCryptoEngine.EncryptSql(lcSqlSelectQuery, "<SQL_ENCRYPTION_KEY>")
                    End If
                    DtExistinfo = gsbGetData(lcSqlSelectQuery, gblMFSqlConn, gblMFOLEDBConn, gblDBType(0), TCorresSelectQuery, gblSqlEncryptMode)

                    If DtExistinfo IsNot Nothing Then
                        If DtExistinfo.Rows.Count > 0 Then
                            ' When several rows match, only the first row's bank ID is kept.
                            msMFFirmDetbankID = DtExistinfo.Rows(0)("fnBANKID").ToString
                            bnkDefMode = True
                        Else
                            bnkDefMode = False
                        End If
                        DtExistinfo.Dispose()
                    End If
                    DtExistinfo = Nothing
            End Select
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
        Return bnkDefMode
    End Function

    ''' <summary>
    ''' Runs after the bank name lookup is accepted and rewrites row 0 from the current editors.
    ''' Whenever the bank changes, it resets the default mode to 0, the product to ALL and
    ''' BClassifiction to 1.
    ''' </summary>
    Private Sub leMFbankname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leMFbankname.Validated
        Try
            If gfrmClientMaster.strGroupName = "" Then Exit Sub
            If sender.EditValue Is Nothing OrElse sender.EditValue.ToString = "" Then Exit Sub
            Dim lcSqlSelectQuery As String = ""
            Dim vrtxt As String = ""
            With grVwMFBankDetails
                .OptionsBehavior.Editable = True
                If grVwMFBankDetails.GetRowCellValue(0, "Bank_Name") Is Nothing Then
                    ' Adds a row only when the grid is empty, after switching the toolbar to
                    ' AddNew, so that the row-0 writes below have a target.
                    If .RowCount = 0 Then
                        gfrmClientMaster.DisplayAndManipulateToolBars("AddNew")
                        .AddNewRow()
                    End If
                End If
                If leMFbankname.Text.ToString.Trim <> "" Then
                    ' Detaching the handler stops each SetRowCellValue below from raising
                    ' grVwMFBankDetails_CellValueChanged. It is attached again once all cells are
                    ' written.
                    RemoveHandler grVwMFBankDetails.CellValueChanged, AddressOf grVwMFBankDetails_CellValueChanged
                    .SetRowCellValue(0, "AffinityLevel", lemfbankfirmedit.Text.Trim)
                    .SetRowCellValue(0, "fnBankID", leMFbankname.EditValue.ToString())
                    .SetRowCellValue(0, "Bank_Name", leMFbankname.Text.ToString)
                    .SetRowCellValue(0, "fnBankDefaultMode", 0)
                    .SetRowCellValue(0, "ProductName", "ALL")
                    ' The cheque print name is capped at 70 characters. For example, an
                    ' 85-character name keeps its first 70 characters, with trailing spaces then
                    ' trimmed.
                    If Len(RTrim(gfrmClientMaster.loUsrLDDetails.ctxtchqprintname.Text)) > 70 Then
                        .SetRowCellValue(0, "BankAccountName", RTrim(gfrmClientMaster.loUsrLDDetails.ctxtchqprintname.Text.Substring(0, 70)))
                    Else
                        .SetRowCellValue(0, "BankAccountName", RTrim(gfrmClientMaster.loUsrLDDetails.ctxtchqprintname.Text))
                    End If
                    ' The account type is defaulted to 0 only when the cell is blank. A Nothing
                    ' cell makes ToString throw, and the exception reaches ErrHandler.
                    If .GetRowCellValue(0, "fnBankAcType").ToString.Trim = "" Then
                        .SetRowCellValue(0, "fnBankAcType", 0)
                    End If
                    .SetRowCellValue(0, "BClassifiction", 1)
                    leMFbankactype.Enabled = True
                    ctxtMFbankacno.Focus()
                    AddHandler grVwMFBankDetails.CellValueChanged, AddressOf grVwMFBankDetails_CellValueChanged
                Else
                    ' With no bank text, the grid is made read-only instead of being filled.
                    .OptionsBehavior.Editable = False
                End If
            End With
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Automatic tab order is off while focus is in the account number or bank name, and the Leave
    ''' handler turns it back on. Meanwhile the explicit Focus calls in the validating handlers
    ''' choose the next editor.
    ''' </summary>
    Private Sub ctxtMFbankacno_Enter(sender As Object, e As EventArgs) Handles ctxtMFbankacno.Enter, leMFbankname.Enter
        LayoutControl1.OptionsFocus.EnableAutoTabOrder = False
    End Sub

    Private Sub ctxtMFbankacno_Leave(sender As Object, e As EventArgs) Handles ctxtMFbankacno.Leave, leMFbankname.Leave
        LayoutControl1.OptionsFocus.EnableAutoTabOrder = True
    End Sub

    ''' <summary>
    ''' A non-empty account number goes to BAccountNo and focus moves to the account type. An empty
    ''' one shows a note and refocuses the box, but e.Cancel is never set, so validation still
    ''' completes.
    ''' </summary>
    Private Sub ctxtMFbankacno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMFbankacno.Validating
        Try
            If gfrmClientMaster.strGroupName = "" Then Exit Sub
            If leMFbankname.EditValue Is Nothing OrElse leMFbankname.EditValue.ToString.Trim = "" Then Exit Sub
            If ctxtMFbankacno.Text <> "" Then
                grVwMFBankDetails.SetRowCellValue(0, "BAccountNo", ctxtMFbankacno.Text)
                leMFbankactype.Focus()
            Else
                Dim Loading As DialogResult
                Loading = XtraMessageBox.Show(Me, "Note : Please Enter Account Code  ", "msg")
                ctxtMFbankacno.Focus()
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the MICR text to fnBranchCode. The IFCI code is looked up from the MICR only while
    ''' that cell is blank, so an existing code is kept.
    ''' </summary>
    Private Sub ctxtMFbankmicr_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMFbankmicr.Validating
        'Validate and assign value to fields---MICR, branch code, AC type, account type
        Try
            If gfrmClientMaster.strGroupName = "" Then Exit Sub
            If leMFbankname.EditValue Is Nothing OrElse leMFbankname.EditValue.ToString.Trim = "" Then Exit Sub

            With grVwMFBankDetails

                .OptionsBehavior.Editable = True

                .SetRowCellValue(0, "fnBranchCode", ctxtMFbankmicr.Text)
                .SetRowCellValue(0, "BankAccountDefinition", leMFbankactype.Text.Trim)
                If .GetRowCellValue(0, "fnIfciCode").ToString.Trim = "" Or .GetRowCellValue(0, "fnIfciCode").ToString.Trim Is Nothing Then
                    .SetRowCellValue(0, "fnIfciCode", gfrmClientMaster.GetIFCICode(ctxtMFbankmicr.Text))
                End If

                ' Maps the account type text to a number; for example, "Current" gives 2. Text
                ' outside the four cases leaves mnBankAccountType, a field of the client master
                ' form, at its previous value, and that value is still written to BAccountType.
                Select Case leMFbankactype.Text
                    Case "Savings" : gfrmClientMaster.mnBankAccountType = 1
                    Case "Current" : gfrmClientMaster.mnBankAccountType = 2
                    Case "Overdraft" : gfrmClientMaster.mnBankAccountType = 3
                    Case "NRI" : gfrmClientMaster.mnBankAccountType = 4
                End Select
                .SetRowCellValue(0, "BAccountType", gfrmClientMaster.mnBankAccountType)
                ' fnAccNOType defaults to "Financial" only when it is blank.
                If .GetRowCellValue(0, "fnAccNOType").ToString.Trim = "" Then
                    .SetRowCellValue(0, "fnAccNOType", "Financial")
                End If
                leMFbankpoa.Focus()
            End With
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one does not require a chosen bank. A blank entry or
    ''' "--Select--" is stored as "--Select--". Any other choice stores one fixed value rather than
    ''' the selected text.
    ''' </summary>
    Private Sub leMFbankpoa_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFbankpoa.Validating
        Try
            If gfrmClientMaster.strGroupName = "" Then Exit Sub
            If leMFbankpoa.Text = "" Or leMFbankpoa.Text = "--Select--" Then
                grVwMFBankDetails.SetRowCellValue(0, "Bpoa", "--Select--")
            Else
                grVwMFBankDetails.SetRowCellValue(0, "Bpoa", "<POA_VALUE>")
            End If
            ctxtMFbankbrcode.Focus()
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the product text is non-empty, the product's EditValue replaces the 0 default mode
    ''' set by the bank name handler. Unlike the other handlers, the group-name check here sits
    ''' outside the Try block.
    ''' </summary>
    Private Sub leMFbankproduct_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFbankproduct.Validating
        If gfrmClientMaster.strGroupName = "" Then Exit Sub
        Try
            If leMFbankname.EditValue Is Nothing OrElse leMFbankname.EditValue.ToString.Trim = "" Then Exit Sub
            grVwMFBankDetails.SetRowCellValue(0, "ProductName", leMFbankproduct.Text)
            If leMFbankproduct.Text <> "" Then
                grVwMFBankDetails.SetRowCellValue(0, "fnBankDefaultMode", leMFbankproduct.EditValue)
            End If

            ' When shared parameter 16 is "1" and the product is ALL, the default mode editor is
            ' set to Yes and copied into fnBankDefaultModeType.
            If gblClShareParam(16) = "1" Then
                If leMFbankproduct.Text.ToUpper = "ALL" Then
                    leMFBankdefaultmode.Text = "Yes"
                    grVwMFBankDetails.SetRowCellValue(0, "fnBankDefaultModeType", leMFBankdefaultmode.Text)
                End If
            End If
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the account type list when the editor's handle is created. It queries TA_BANKACTYPE
    ''' only while the data source is still unset, so a recreated handle does not query again.
    ''' </summary>
    Private Sub leMFbankactype_HandleCreated(sender As Object, e As EventArgs) Handles leMFbankactype.HandleCreated
        Dim strBankAcTypeSQ As String = ""
        Dim strCriteria As String = ""
        Try
            With leMFbankactype
                If .Properties.DataSource Is Nothing Then
                    If strBankAcTypeSQ = "" Then
                        strBankAcTypeSQ = "SELECT TA_BANKACTYPE.BankAccountCode, TA_BANKACTYPE.BankAccountDefinition  "
                        strBankAcTypeSQ &= "FROM TA_BANKACTYPE "
                    End If
                    If CDbl(gblSqlEncryptMode) = 1 Then
                        gblSqlRandomKey = CStr(Rnd())
                        strBankAcTypeSQ = strBankAcTypeSQ & "<NONCE_SEPARATOR>" & gblSqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "<LOG_PREFIX>" & strBankAcTypeSQ)
                        strBankAcTypeSQ = CommonCryptoEngine.EncryptSql(strBankAcTypeSQ, "<SQL_ENCRYPTION_KEY>")
                    End If
                    ' An exception here, such as a Nothing result making .DefaultView fail,
                    ' reaches ErrHandler and leaves the data source unset.
                    .Properties.DataSource = gsbGetData(strBankAcTypeSQ, gblMFSqlConn, gblMFOLEDBConn, gblDBType(0), strCriteria, gblSqlEncryptMode).DefaultView
                End If
                ' A column is added only when none exist, so repeated handle creation does not
                ' duplicate it.
                If .Properties.Columns.Count = 0 Then .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BankAccountDefinition", 20, "Account Code"))
                ' Both the value and the display come from BankAccountDefinition. This puts that
                ' definition text in leMFbankactype.Text, which the MICR handler maps to a number
                ' and stores as BankAccountDefinition.
                .Properties.ValueMember = "BankAccountDefinition"
                .Properties.DisplayMember = "BankAccountDefinition"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub leMFbankactype_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFbankactype.Validating
        If gfrmClientMaster.strGroupName = "" Then Exit Sub
        Try
            If leMFbankname.EditValue Is Nothing OrElse leMFbankname.EditValue.ToString.Trim = "" Then Exit Sub
        Catch ex As Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub

End Class
