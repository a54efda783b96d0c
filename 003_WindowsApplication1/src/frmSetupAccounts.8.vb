' Loads one ledger account into the setup form and lets the user move between accounts.
' fillcurrentDetails runs a fixed series of getLdsetupAccount queries (selectors 3, 9, 4, 5, 6
' and, outside design mode, 7) against pub_StrLdAccountSchema and copies the first row of each
' result into the form's controls and grids. The record navigator calls it with the account code
' from the chosen row of dtDisplayNavigation. Two lookup editors fill their drop-down lists when
' their window handles are created, and the account-type editor keeps StrCurrAccountType in step
' with the selected item. Option Compare Text makes every string comparison below
' case-insensitive, including the "R" flag test and the navigator button names.
Option Compare Text

Imports LdSchil.PageDetails
Imports LDtodate.Todate
Imports TORVEDOR.TORVEDORClass
Imports LDFinDll.LDFinDllClass
Imports LDStockDll.LDStockDllClass
Imports LDDASDll.LDDASDllClass
Imports LDPAYDLL.LDPAYDllClass
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Chilkat
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports System.Windows
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm

    'Current Level Account Details
    Private Sub fillcurrentDetails(ByRef StrAccode As String)
        ' StrAccode is passed ByRef but is only read here; it is handed unchanged to every query
        ' below.
        Dim StrSql As String = ""
        Dim dtTempSql As DataTable
        Dim dtTemp As String = ""
        Try
            ' The head code is read from the focused row of grvwFirmDetail, so a row must be
            ' focused in that grid before this runs. The same read is repeated before each later
            ' query.
            pub_StrCurrentHeadCode = grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "grCl_Accode")
            ' Selector 3 returns the account header. Only row 0 is used, and an empty or missing
            ' result leaves the header controls unchanged.
            StrSql = getLdsetupAccount(pub_FirmYear, 3, bln_DsgnFlag, pub_StrCurrentHeadCode, StrAccode, pub_StrLdAccountSchema)
            dtTempSql = Get_DataTable(StrSql, pub_StrLdAccountSchema)
            If dtTempSql IsNot Nothing Then
                If dtTempSql.Rows.Count > 0 Then
                    ' Select Case 1 with a single Case 1 always runs its body; it only groups the
                    ' assignments.
                    Select Case 1
                        Case 1
                            ctxtAcCode.Text = dtTempSql.Rows(0).Item("ACCODE").ToString.Trim()
                            ctxtAcName.Text = dtTempSql.Rows(0).Item("ACNAME").ToString.Trim()
                            leAccountType.Text = dtTempSql.Rows(0).Item("ACNATURE1").ToString.Trim()
                            StrCurrGroupCode = dtTempSql.Rows(0).Item("CATOFCOMPANY").ToString.Trim()
                            StrCurrAccountType = dtTempSql.Rows(0).Item("TYPEACCOUNT").ToString.Trim()
                            StrCurrGroupName = dtTempSql.Rows(0).Item("TYPE_DESC").ToString.Trim()
                            ' Only a FLAG1 of "R" (or "r", under Option Compare Text) ticks the
                            ' restrict box. Any other value, including an empty one, clears it.
                            If dtTempSql.Rows(0).Item("FLAG1").ToString.Trim() = "R" Then
                                chkRestrict.Checked = True
                            Else
                                chkRestrict.Checked = False
                            End If
                            ' The firm number is filled only when pub_DsgnFlag is False; otherwise
                            ' the control keeps whatever it showed before.
                            If pub_DsgnFlag = False Then
                                ctxtFirmnumber.Text = dtTempSql.Rows(0).Item("FIRMNO").ToString.Trim()
                                ctxtFirmnumber.ToolTip = ctxtFirmnumber.Text
                            End If
                            ' Both EditValue and Text are set, so the lookup shows the GST type
                            ' whether or not the value matches an item in its list.
                            leGSTType.EditValue = dtTempSql.Rows(0).Item("GSTTYPE").ToString.Trim()
                            leGSTType.Text = dtTempSql.Rows(0).Item("GSTTYPE").ToString.Trim()
                    End Select

                End If
            End If

            ' The bank grid and bank controls are cleared before selector 9 runs. If the new
            ' account has no bank row, the previous account's bank values do not stay on screen.
            dtTempSql = Nothing
            grConldbankdetails.DataSource = Nothing
            fillcurrentGrid()              'bind grid
            leldBankName.Text = ""
            leldBankName.EditValue = ""
            leldBankCMS.EditValue = ""
            leldBankCMS.Text = ""
            ctxtldbankacno.Text = ""
            ctxtldbankmicr.Text = ""
            ctxtldbrcode.Text = ""

            ' fillcurrentleBank is called twice, first with "revert" and then with "current", and
            ' that order is kept here.
            dtTemp = "revert"
            fillcurrentleBank(dtTemp)
            dtTemp = "current"
            fillcurrentleBank(dtTemp)
            pub_StrCurrentHeadCode = grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "grCl_Accode")
            StrSql = getLdsetupAccount(pub_FirmYear, 9, bln_DsgnFlag, pub_StrCurrentHeadCode, StrAccode, pub_StrLdAccountSchema)
            dtTempSql = Get_DataTable(StrSql, pub_StrLdAccountSchema)
            ' The bank grid is made read-only even when selector 9 returns nothing.
            grVwldbankdetails.OptionsBehavior.Editable = False
            If dtTempSql IsNot Nothing Then
                If dtTempSql.Rows.Count > 0 Then
                    Select Case 1
                        Case 1
                            ' The table is bound before the GetRowCellValue calls, because those
                            ' calls read row handle 0 of the newly bound view.
                            grConldbankdetails.DataSource = dtTempSql
                            grVwldbankdetails.OptionsCustomization.AllowSort = False
                            grVwldbankdetails.OptionsCustomization.AllowFilter = False
                            grVwldbankdetails.OptionsCustomization.AllowGroup = False
                            leldBankName.EditValue = grVwldbankdetails.GetRowCellValue(0, "BANKACNAME").ToString
                            leldBankName.Text = grVwldbankdetails.GetRowCellValue(0, "BANKNAME").ToString
                            ctxtldbankacno.Text = grVwldbankdetails.GetRowCellValue(0, "BANKACNO").ToString().Trim()

                            ' leldbankactype is set first from the grid and then from the table
                            ' row; the last assignment, from dtTempSql, decides the final value.
                            leldbankactype.Text = grVwldbankdetails.GetRowCellValue(0, "accounttype").ToString().Trim()
                            leldbankactype.EditValue = dtTempSql.Rows(0).Item("accounttype").ToString.Trim()
                            leldbankactype.Text = dtTempSql.Rows(0).Item("accounttype").ToString.Trim()

                            ctxtldbrcode.Text = grVwldbankdetails.GetRowCellValue(0, "branchacno").ToString().Trim()

                            ctxtldbankmicr.Text = grVwldbankdetails.GetRowCellValue(0, "MICRCODE").ToString().Trim()
                            leldbankpoaflag.EditValue = grVwldbankdetails.GetRowCellValue(0, "BANKpoaFLAG").ToString().Trim()
                            leldbankpoaflag.Text = grVwldbankdetails.GetRowCellValue(0, "BANKpoaFLAG").ToString().Trim()
                    End Select

                End If
            End If

            dtTempSql = Nothing
            pub_StrCurrentHeadCode = grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "grCl_Accode")
            ' Selector 4 supplies the cheque name, CMS bank and deposit bank for the same account.
            StrSql = getLdsetupAccount(pub_FirmYear, 4, bln_DsgnFlag, pub_StrCurrentHeadCode, StrAccode, pub_StrLdAccountSchema)
            dtTempSql = Get_DataTable(StrSql, pub_StrLdAccountSchema)
            If dtTempSql IsNot Nothing Then
                If dtTempSql.Rows.Count > 0 Then
                    Select Case 1
                        Case 1
                            ctxtcChequeName.Text = dtTempSql.Rows(0).Item("CHQNAME").ToString.Trim()
                            leldBankCMS.Text = dtTempSql.Rows(0).Item("CMSBANK").ToString.Trim()
                            leSourceBank.EditValue = dtTempSql.Rows(0).Item("DEPOSITTOBANK").ToString.Trim()
                            leSourceBank.Text = dtTempSql.Rows(0).Item("DEPOSITTOBANK").ToString.Trim()
                    End Select
                End If
            End If

            dtTempSql = Nothing

            ' Only the state editor is cleared here. The other address controls keep their prior
            ' values when selector 5 returns no row.
            leState.EditValue = "" 'clear
            pub_StrCurrentHeadCode = grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "grCl_Accode")
            StrSql = getLdsetupAccount(pub_FirmYear, 5, bln_DsgnFlag, pub_StrCurrentHeadCode, StrAccode, pub_StrLdAccountSchema)
            dtTempSql = Get_DataTable(StrSql, pub_StrLdAccountSchema)
            If dtTempSql IsNot Nothing Then
                If dtTempSql.Rows.Count > 0 Then
                    Select Case 1
                        Case 1
                            ctxtAcPrefix.Text = dtTempSql.Rows(0).Item("ACPREFIX").ToString.Trim()
                            ctxtAddress1.Text = dtTempSql.Rows(0).Item("ADD1").ToString.Trim()
                            ctxtAddress2.Text = dtTempSql.Rows(0).Item("ADD2").ToString.Trim()
                            ctxtAddress3.Text = dtTempSql.Rows(0).Item("ADD3").ToString.Trim()
                            ctxtCity.Text = dtTempSql.Rows(0).Item("CITY").ToString.Trim()
                            ctxtPinCode.Text = dtTempSql.Rows(0).Item("PIN").ToString.Trim()
                            ' State and country are set through Text rather than EditValue, so
                            ' they show the stored codes as plain text.
                            leState.Text = dtTempSql.Rows(0).Item("STCODE").ToString.Trim()
                            leCountry.Text = dtTempSql.Rows(0).Item("CNTRYCODE").ToString.Trim()
                            ctxtISDSTD.Text = dtTempSql.Rows(0).Item("ISDSTD").ToString.Trim()
                            ctxtTelNo1.Text = dtTempSql.Rows(0).Item("TELNO1").ToString.Trim()
                            ctxtTelNo2.Text = dtTempSql.Rows(0).Item("TELNO2").ToString.Trim()
                            ctxtTelNo3.Text = dtTempSql.Rows(0).Item("TELNO3").ToString.Trim()
                            ctxtFax.Text = dtTempSql.Rows(0).Item("FAXNO1").ToString.Trim()
                            ctxtMobileNo.Text = dtTempSql.Rows(0).Item("MOBILENO1").ToString.Trim()
                            ctxtPager.Text = dtTempSql.Rows(0).Item("PAGERNO1").ToString.Trim()
                            ctxtReferredby.Text = dtTempSql.Rows(0).Item("REFERENCENAME").ToString.Trim()
                            ctxtPAN.Text = dtTempSql.Rows(0).Item("IDNO").ToString.Trim()
                            ctxtOracleCode.Text = dtTempSql.Rows(0).Item("ORACLECODE").ToString.Trim()
                            ctxtgstnumber.Text = dtTempSql.Rows(0).Item("GSTNO").ToString.Trim()
                    End Select
                End If
            End If

            dtTempSql = Nothing
            pub_StrCurrentHeadCode = grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "grCl_Accode")
            ' Selector 6 is read only for its first row, so only one email address is shown.
            StrSql = getLdsetupAccount(pub_FirmYear, 6, bln_DsgnFlag, pub_StrCurrentHeadCode, StrAccode, pub_StrLdAccountSchema)
            dtTempSql = Get_DataTable(StrSql, pub_StrLdAccountSchema)
            If dtTempSql IsNot Nothing Then
                If dtTempSql.Rows.Count > 0 Then
                    ctxtEmailID.Text = dtTempSql.Rows(0).Item("EMAILADD1").ToString.Trim()
                End If
            End If
            dtTempSql = Nothing

            ' Outside design mode the firm grid is emptied and then rebound with selector 7, using
            ' an empty head code. It stays empty if no rows come back. Rebinding can change which
            ' row is focused, and that row is read at the start of the next call.
            If bln_DsgnFlag = False Then

                grConFirmDetail.DataSource = Nothing
                StrSql = getLdsetupAccount(pub_FirmYear, 7, False, "", StrAccode, pub_StrLdAccountSchema)
                dtTempSql = Get_DataTable(StrSql, pub_StrLdAccountSchema)
                If dtTempSql IsNot Nothing Then
                    If dtTempSql.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = dtTempSql
                        grvwFirmDetail.OptionsBehavior.Editable = False
                    End If
                End If
            End If
            dtTempSql = Nothing

            ' FillSourceBank runs last, after every field for the account has been set.
            FillSourceBank()
        Catch ex As Exception
            ' An exception stops loading part-way, and the controls filled up to that point keep
            ' their new values.
            CatchExceptionP1(ex, Me)
        End Try
    End Sub


    Private Sub DnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DnFillDisplay.ButtonClick
        Try
            ' The target index starts at the navigator's current position and is then moved by the
            ' button pressed.
            Dim i As Integer = DnFillDisplay.Position
            ' The button type's name is compared as a string; other button types leave i at the
            ' current position.
            Select Case e.Button.ButtonType.ToString

                Case "First"

                    i = 0
                Case "Last"

                    ' With an empty table this gives -1, which the range check below rejects.
                    i = dtDisplayNavigation.Rows.Count - 1
                Case "Next"
                    i = i + 1
                Case "Prev"

                    i = i - 1
            End Select
            ' Moves outside the table are ignored. For example, with 5 rows and the position at 4,
            ' Next gives i = 5, which is greater than 4, so nothing is loaded.
            If (i >= 0 And i <= dtDisplayNavigation.Rows.Count - 1) Then
                ' Column 0 of dtDisplayNavigation holds the account code passed to
                ' fillcurrentDetails.
                fillcurrentDetails(dtDisplayNavigation.Rows(i).Item(0).ToString)
            End If

        Catch ex As Exception
            CatchExceptionP1(ex, Me)
        End Try
    End Sub

    Private Sub leAccountType_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles leAccountType.EditValueChanged
        ' A blank display text is skipped, so StrCurrAccountType keeps its last value. Otherwise
        ' the hidden ACTYPE column of the selected item becomes the current account type.
        If leAccountType.Text.ToString.Trim() <> "" Then
            StrCurrAccountType = leAccountType.GetColumnValue("ACTYPE").ToString().Trim()
        End If
    End Sub

    Private Sub leAccountType_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leAccountType.HandleCreated
        Dim StrSql As String = ""
        Dim StrReturn As String = ""
        Try
            With leAccountType
                ' The list is filled only while DataSource is empty, so a later HandleCreated, for
                ' example after the handle is recreated, does not add the columns again.
                If .Properties.DataSource Is Nothing Then 'add or modify in nav at a time only only fill combo
                    ' Selector 13 returns the list of account types, with an "Account Type"
                    ' display column and an ACTYPE value column.
                    StrSql = getLdsetupAccount(pub_FirmYear, 13, False, "", "", pub_StrLdAccountSchema)
                    .Properties.DataSource = Get_DataTable(StrSql, pub_StrLdAccountSchema).DefaultView
                    Dim t1 As Integer = .Properties.Columns.Add(New LookUpColumnInfo("Account Type", 10, "Type of LedgerAccount"))
                    Dim t As Integer = .Properties.Columns.Add(New LookUpColumnInfo("ACTYPE", 10, "Type of Account"))
                    .Properties.DisplayMember = "Account Type"
                    .Properties.ValueMember = "ACTYPE"
                    ' Column index 1 is ACTYPE. Hiding it leaves only the description visible in
                    ' the popup, while the value is still stored.
                    .Properties.Columns(1).Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchExceptionP1(ex, Me)
        End Try
    End Sub


    Private Sub leldBankName_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leldBankName.HandleCreated
        Dim StrSql As String = ""
        Dim StrReturn As String = ""
        ' DataSource is cleared first, so the check below always passes and the bank list is
        ' reloaded every time the handle is created.
        leldBankName.Properties.DataSource = Nothing
        Try
            With leldBankName
                If .Properties.DataSource Is Nothing Then 'add or modify in nav at a time only only fill combo
                    ' getLDbanklookup with selector 1 supplies the bank accounts, pairing a
                    ' BANKACNAME display name with a BANKMASTER value.
                    StrSql = getLDbanklookup(pub_FirmYear, 1, "", pub_StrLdAccountSchema)
                    .Properties.DataSource = Get_DataTable(StrSql, pub_StrLdAccountSchema).DefaultView
                    ' The Count = 0 guard stops duplicate columns from being added when the list
                    ' is reloaded on a later handle creation.
                    If .Properties.Columns.Count = 0 Then
                        Dim t1 As Integer = .Properties.Columns.Add(New LookUpColumnInfo("BANKACNAME", 30, "BANK"))
                        Dim t As Integer = .Properties.Columns.Add(New LookUpColumnInfo("BANKMASTER", 10, "BANKAC"))
                    End If
                    .Properties.DisplayMember = "BANKACNAME"
                    .Properties.ValueMember = "BANKMASTER"
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchExceptionP1(ex, Me)
        End Try

    End Sub


End Class
