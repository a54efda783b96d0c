' Fills the bank, account-type, POA-flag and state lookups from small queries, and copies the
' single-bank entry controls into row 0 of the bank details grid from their Validating handlers.
' setGridBank gives the grid a one-row blank template when it is empty and attaches the repository
' editors that SetRepoGridLookupEdit configures. Shared KeyPress and EditValueChanging handlers
' check typing in the text editors against the rule named in each control's Tag. The mode in
' mcUact decides what runs: "I" and "U" turn on whole-value validation and block grid-click
' reloads, while an empty mode skips the POA and grid cell-change handling. Option Compare Text
' makes string comparisons in this file case-insensitive, so "n" matches "N" and "i" matches "I".
Option Compare Text

Imports System.Math
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports WindowsApplication1.clsValidate
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    Private Sub leldBankCMS_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leldBankCMS.HandleCreated
        Dim lcQuery As String = ""
        Dim lcAllowedLet As String = ""
        ' The data source is cleared first, so the check below always passes and the list is
        ' rebuilt each time the control's handle is created.
        leldBankCMS.Properties.DataSource = Nothing
        Try
            With leldBankCMS
                If .Properties.DataSource Is Nothing Then
                    lcQuery = ""
                    ' The union returns five one-column rows: a blank row, so that no bank can be
                    ' chosen, followed by HDFC, UTI, CITI and ICICI.
                    lcQuery += "Select ' ' as ""ccmsbank"" from dual union all  Select 'HDFC' as ""ccmsbank"" from dual union all Select 'UTI' as ""ccmsbank"" from dual"
                    lcQuery += " union all Select 'CITI' as ""ccmsbank"" from dual union all Select 'ICICI' as ""ccmsbank"" from dual "

                    .Properties.DataSource = GetDataTable(lcQuery).DefaultView
                    ' Columns are added only when none exist, so a rebuilt handle does not add
                    ' them a second time.
                    If .Properties.Columns.Count() = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("ccmsbank", 30, "BankName"))
                        .Properties.Columns.Add(New LookUpColumnInfo("ccmsbank", 10, "BankName"))
                    End If
                    ' Display and value are both the bank name, so EditValue holds the visible
                    ' text itself.
                    .Properties.DisplayMember = "ccmsbank"
                    .Properties.ValueMember = "ccmsbank"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leldbankactype_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leldbankactype.HandleCreated
        Dim lcQuery As String = ""
        Dim lcAllowedLet As String = ""
        ' Cleared for the same reason as the CMS lookup, so the three rows Savings, Current and
        ' Others are reloaded on every handle creation.
        leldbankactype.Properties.DataSource = Nothing
        Try
            With leldbankactype
                If .Properties.DataSource Is Nothing Then
                    lcQuery = ""
                    lcQuery += "Select 'Savings' as ""ACTYPE"" from dual union all  Select 'Current' as ""ACTYPE"" from dual union all Select 'Others' as ""ACTYPE"" from dual"
                    .Properties.DataSource = GetDataTable(lcQuery).DefaultView
                    If .Properties.Columns.Count() = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("ACTYPE", 30, "A/C Type"))
                        .Properties.Columns.Add(New LookUpColumnInfo("ACTYPE", 10, "A/C Type"))
                    End If
                    .Properties.DisplayMember = "ACTYPE"
                    .Properties.ValueMember = "ACTYPE"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leldbankpoaflag_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leldbankpoaflag.HandleCreated
        Dim lcQuery As String = ""
        Dim lcAllowedLet As String = ""
        Try
            With leldbankpoaflag
                ' Unlike the two lookups above, the source is not cleared first, so the Y/N list
                ' and its single column are built only on the first handle creation.
                If .Properties.DataSource Is Nothing Then
                    lcQuery += "Select 'Y' as ""CPOAGIVEN"" from dual union all select 'N' as ""CPOAGIVEN"" from dual"
                    .Properties.DataSource = GetDataTable(lcQuery).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("CPOAGIVEN", 8, "FLAG"))
                    .Properties.DisplayMember = "CPOAGIVEN"
                    .Properties.ValueMember = "CPOAGIVEN"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try

            ' While a record is being inserted or updated, a click on the firm grid does not
            ' reload the form.
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            ' The flag is set before DisplayRecords runs, so that call sees it as set.
            mbcalledbyfirm = True
            Dim lcAcCode As String = ctxtAcCode.Text.ToString().Trim()

            DisplayRecords(lcAcCode)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The name picks which repository editor to configure, and a name that matches no case does
    ''' nothing. The Y/N editor's close key and read-only text are set on every call, before the
    ''' Select.
    ''' </summary>
    Private Sub SetRepoGridLookupEdit(ByRef Repositoryname As String)
        Dim lcQueryString As String = ""
        Dim lcAllowedLet As String = ""
        Dim lcMaxTran As String = ""
        Dim llcUpdateDeleteFlag As Integer = 0
        repoleYorN.CloseUpKey = New KeyShortcut(Keys.Space)
        repoleYorN.TextEditStyle = TextEditStyles.DisableTextEditor

        Try
            Select Case Repositoryname
                Case "Repoleldbankname"
                    lcQueryString = ""
                    ' Bank names are cut to 30 characters. Both display and value are that name,
                    ' so the grid cell stores the name, and grVwldbankdetails_CellValueChanged
                    ' looks up the matching code again by the same 30-character substring.
                    lcQueryString += "SELECT substr(LDBO.BANKACCTS.FIBSACCT,1,30) AS ""CBANKNAME"" ,LDBO.BANKACCTS.OOWNCODE AS ""CBANKCODE"" FROM LDBO.BANKACCTS@CMLDLINK "
                    lcQueryString += "Order by LDBO.BANKACCTS.FIBSACCT"
                    Dim dtLookup As DataTable = GetDataTable(lcQueryString)
                    If Not dtLookup Is Nothing Then
                        ' The editor is rebound only when rows come back, so an empty or null
                        ' result leaves any earlier data source in place.
                        If dtLookup.Rows.Count() > 0 Then
                            With repoleldbankname
                                .DataSource = Nothing
                                .DataSource = dtLookup.DefaultView
                                .DisplayMember = "CBANKNAME"
                                .ValueMember = "CBANKNAME"
                                .AutoHeight = False
                                .NullText = " "
                                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.DisableTextEditor
                            End With
                        End If
                    End If
                    dtLookup = Nothing

                    ' account type
                Case "Repoleldbankactype"
                    Dim dtlookup As DataTable
                    dtlookup = Nothing
                    lcQueryString = ""
                    ' In a union the column names come from the first select, so the result column
                    ' is "Bank A/C Type" and the "ACTYPE" alias in the last branch has no effect.
                    lcQueryString += "Select 'Savings' as ""Bank A/C Type"" from dual union all  Select 'Current' as ""Bank A/C Type"" from dual union all Select 'Others' as ""ACTYPE"" from dual"
                    dtlookup = GetDataTable(lcQueryString)
                    If Not dtlookup Is Nothing Then
                        If dtlookup.Rows.Count > 0 Then
                            With repoleldbankactype
                                .DataSource = dtlookup.DefaultView
                                .DisplayMember = "Bank A/C Type"
                                .ValueMember = "Bank A/C Type"
                                .AutoHeight = True
                                .NullText = " "
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.DisableTextEditor
                            End With
                        End If
                    End If
                    dtlookup = Nothing

            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub setGridBank()

        Try
            Dim lcQueryString As String = ""
            Dim dtLookup As DataTable = New DataTable
            Dim lcFilterQuery As String = ""

            ' The grid source is cleared first, and the template below is built only when the view
            ' then reports no rows.
            grConldbankdetails.DataSource = Nothing
            If grVwldbankdetails.RowCount() = 0 Then
                dtLookup = Nothing
                lcQueryString = ""
                ' One blank row: BankName padded to 30 spaces, Del 0, ADDDEL 'I' and TranNo 0. The
                ' Validating handlers for the entry controls later write into this row as row 0.
                lcQueryString = "SELECT rpad(' ',30,' ') AS ""BankName"",' ' as ""A/C No."", ' ' as ""BankCode"","
                lcQueryString += " ' ' as ""Bank A/C Type"",' ' as ""Branch"", ' ' as ""MICR Code"" , ' '  AS ""POA"" , 0 AS ""Del"" , 'I' as ""ADDDEL"",0 as ""TranNo"""
                lcQueryString += " FROM DUAL"
                dtLookup = GetDataTable(lcQueryString)
                grConldbankdetails.DataSource = dtLookup.DefaultView
                With grVwldbankdetails
                    ' Widths go by position in the select list: BankName 150, A/C No. 90, BankCode
                    ' 90, Bank A/C Type 110, Branch 90, MICR Code 90, POA 67, Del 60. Reordering
                    ' the query would shift them.
                    .Columns.Item(0).Width = 150
                    .Columns.Item(1).Width = 90
                    .Columns.Item(2).Width = 90
                    .Columns.Item(3).Width = 110
                    .Columns.Item(4).Width = 90
                    .Columns.Item(5).Width = 90
                    .Columns.Item(6).Width = 67
                    .Columns.Item(7).Width = 60

                    .Columns("BankName").ColumnEdit = repoleldbankname
                    .Columns("Bank A/C Type").ColumnEdit = repoleldbankactype
                    .Columns("POA").ColumnEdit = repoleYorN
                    .Columns("Del").ColumnEdit = repochkld
                    ' TranNo and ADDDEL are bookkeeping columns that are kept in the row but
                    ' hidden from the user.
                    .Columns("TranNo").Visible = False
                    .Columns("ADDDEL").Visible = False
                End With
                ' The entry controls are reset to Current and N, matching a fresh template row.
                leldbankactype.Text = "Current"
                leldbankpoaflag.Text = "N"
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leldbankactype_Validating(sender As Object, e As CancelEventArgs) Handles leldbankactype.Validating
        Try
            ' sender is used late-bound. A blank value leaves the row 0 cell as it is instead of
            ' clearing it.
            If sender.text.trim <> "" Then

                grvwldbankdetails.SetRowCellValue(0, "Bank A/C Type", leldbankactype.Text.ToString().Trim())
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub leldbankpoaflag_Validating(sender As Object, e As CancelEventArgs) Handles leldbankpoaflag.Validating
        Try
            ' With no mode set, the flag is not copied into the grid.
            If mcUact = "" Then
                Exit Sub
            End If
            ' Blank and "N" both store "N", and any other text stores "Y". For example, "y" gives
            ' Y and "" gives N.
            If leldbankpoaflag.Text = "" Or leldbankpoaflag.Text = "N" Then
                grvwldbankdetails.SetRowCellValue(0, "POA", "N")
            Else
                grvwldbankdetails.SetRowCellValue(0, "POA", "Y")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtldbankacno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldbankacno.Validating
        Try
            ' A non-blank account number copies the bank code (the lookup's EditValue), the bank
            ' name, the account number, the type and the POA flag into row 0 together.
            If sender.text.trim <> "" Then
                With grVwldbankdetails
                    .SetRowCellValue(0, "BankCode", leldBankName.EditValue.ToString)
                    .SetRowCellValue(0, "BankName", leldBankName.Text)
                    .SetRowCellValue(0, "A/C No.", sender.text.trim)
                    .SetRowCellValue(0, "Bank A/C Type", leldbankactype.Text.ToString().Trim())
                End With
                If leldbankpoaflag.Text = "" Or leldbankpoaflag.Text = "N" Then
                    grvwldbankdetails.SetRowCellValue(0, "POA", "N")
                Else
                    grvwldbankdetails.SetRowCellValue(0, "POA", "Y")

                End If

            Else
                ' Clearing the account number empties the other bank entry controls and calls
                ' setGridBank, which rebuilds the blank template only when the grid then has no
                ' rows.
                leldBankName.EditValue = ""
                leldBankCMS.EditValue = ""
                ctxtldbankacno.Text = ""
                ctxtldbankmicr.Text = ""
                ctxtldbrcode.Text = ""

                setGridBank()
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtldbankmicr_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldbankmicr.Validating
        Try
            ' Only non-blank text is written, so clearing the MICR box keeps the previous value in
            ' row 0.
            If sender.text.trim <> "" Then
                With grVwldbankdetails

                    .SetRowCellValue(0, "MICR Code", sender.text.trim())
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtldbrcode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldbrcode.Validating
        Try
            ' Same rule as for MICR: blank branch text does not overwrite row 0.
            If sender.text.trim <> "" Then
                With grVwldbankdetails

                    .SetRowCellValue(0, "Branch", sender.text.trim())

                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub leState_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leState.HandleCreated
        Dim lcQuery As String = ""
        Dim lcAllowedLet As String = ""
        Try
            With leState
                ' The list is loaded only once per control. Names are padded to 25 characters, so
                ' the display value carries trailing spaces.
                If .Properties.DataSource Is Nothing Then
                    lcQuery += "SELECT Rpad(CSTATENAME,25,' ') AS ""CCLIENTSTATE"" FROM TBLCMSTATES ORDER BY ""CCLIENTSTATE"" "
                    ' The popup column is added before the data source is bound, and BestFit then
                    ' sizes it to the loaded names.
                    .Properties.Columns.Add(New LookUpColumnInfo("CCLIENTSTATE", 40, "State"))

                    .Properties.DataSource = GetDataTable(lcQuery).DefaultView
                    .Properties.DisplayMember = "CCLIENTSTATE"
                    .Properties.ValueMember = "CCLIENTSTATE"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' This handler is shared by all the account text editors. Only in insert or update mode is the
    ''' proposed whole value checked against the rule named in the control's Tag. On failure,
    ''' NewValue is set back to OldValue, so the edit has no effect. This handler has no Try block,
    ''' so any exception from Validate is not passed to CatchOperations.
    ''' </summary>
    Private Sub ctxtAcCode_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ctxtcChequeName.EditValueChanging, ctxtAcPrefix.EditValueChanging, ctxtAddress1.EditValueChanging, ctxtAddress2.EditValueChanging, ctxtAddress3.EditValueChanging, ctxtCity.EditValueChanging, ctxtEmailID.EditValueChanging, ctxtFax.EditValueChanging, ctxtFirmnumber.EditValueChanging, ctxtISDSTD.EditValueChanging, ctxtldbankacno.EditValueChanging, ctxtldbankmicr.EditValueChanging, ctxtldbrcode.EditValueChanging, ctxtMobileNo.EditValueChanging, ctxtAcName.EditValueChanging, ctxtOracleCode.EditValueChanging, ctxtPAN.EditValueChanging, ctxtPager.EditValueChanging, ctxtPinCode.EditValueChanging, ctxtReferredby.EditValueChanging, ctxtTelNo1.EditValueChanging, ctxtTelNo2.EditValueChanging, ctxtTelNo3.EditValueChanging, ctxtAcCode.EditValueChanging
        Dim lcValiationCheck As Boolean
        If mcUact = "I" Or mcUact = "U" Then
            Dim lccVal As New CustomValidationRule
            lcValiationCheck = lccVal.Validate(sender, e.NewValue, CStr(sender.Properties.Tag), " Validation", False)
            If Not lcValiationCheck Then
                e.NewValue = e.OldValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each keystroke is checked in every mode, not only during insert or update. Setting KeyChar
    ''' to ChrW(0) drops the rejected character. Typed text can be screened here and then again as a
    ''' whole value by the EditValueChanging handler.
    ''' </summary>
    Private Sub ctxtAcCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtcChequeName.KeyPress, ctxtAcPrefix.KeyPress, ctxtAddress1.KeyPress, ctxtAddress2.KeyPress, ctxtAddress3.KeyPress, ctxtCity.KeyPress, ctxtEmailID.KeyPress, ctxtFax.KeyPress, ctxtFirmnumber.KeyPress, ctxtISDSTD.KeyPress, ctxtldbankacno.KeyPress, ctxtldbankmicr.KeyPress, ctxtldbrcode.KeyPress, ctxtMobileNo.KeyPress, ctxtOracleCode.KeyPress, ctxtAcName.KeyPress, ctxtPAN.KeyPress, ctxtPager.KeyPress, ctxtPinCode.KeyPress, ctxtReferredby.KeyPress, ctxtTelNo1.KeyPress, ctxtTelNo2.KeyPress, ctxtTelNo3.KeyPress, ctxtAcCode.KeyPress
        Try
            Dim lccVal As New CustomValidationRule
            Dim lcValiationCheck As Boolean
            lcValiationCheck = lccVal.Validate(sender, e.KeyChar, CStr(sender.Properties.Tag), " Validation", False)
            If Not lcValiationCheck Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leAccountType_Validating(sender As Object, e As CancelEventArgs) Handles leAccountType.Validating
        ' The group code is taken from the selected row's CACCOUNTGROUP column. Blank text, or a
        ' null column value, leaves mcGroupCode unchanged.
        If leAccountType.Text.ToString().Trim() <> "" Then
            If leAccountType.GetColumnValue("CACCOUNTGROUP") IsNot Nothing Then
                mcGroupCode = leAccountType.GetColumnValue("CACCOUNTGROUP").ToString().Trim()
            End If
        End If
        ' Focus moves to the prefix box on every Validating pass, whether or not a group code was
        ' read.
        ctxtAcPrefix.Focus()
    End Sub

    Private Sub grVwldbankdetails_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grVwldbankdetails.CellValueChanged
        Try
            If mcUact = "" Then
                Exit Sub
            End If

            ' Row 0 is the entry row that the bank controls fill, so only edits to the rows after
            ' it are handled here.
            If e.RowHandle = 0 Then
                Exit Sub
            End If
            If e.Column.FieldName = "Del" Then
                ' Checking Del marks the row's ADDDEL as "Y". Unchecking does not set it back.
                If e.Value = 1 Then
                    grVwldbankdetails.SetRowCellValue(e.RowHandle, "ADDDEL", "Y")
                End If
            ElseIf e.Column.FieldName = "BankName" Then
                Dim lcQuery As String = ""
                Dim lcBankCode As String = ""

                Dim oValidate As clsValidate
                oValidate = New clsValidate


                ' The name is read from the focused row, not from e.RowHandle, so the lookup
                ' relies on the edited row having focus.
                If grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankName").ToString().Trim() <> "" Then

                    lcQuery = ""
                    lcQuery += "Select LDBO.BANKACCTS.OOWNCODE as CBANKCODE "
                    lcQuery += " FROM ldbo.BANKACCTS@CMLDLINK "
                    ' Single quotes are doubled so the name stays a literal: O'Neil becomes
                    ' 'O''Neil'. The match uses the same trimmed 30-character substring that the
                    ' lookup displays.
                    lcQuery += " where trim(substr(BANKACCTS.FIBSACCT,1,30))='" & (Replace(grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankName").ToString().Trim(), "'", "''") & "' ")

                    lcBankCode = oValidate.GetRecord(lcQuery)


                    ' An empty lookup result leaves the row's existing BankCode unchanged.
                    If lcBankCode.Trim <> "" Then
                        grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankCode", lcBankCode)
                    End If

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
