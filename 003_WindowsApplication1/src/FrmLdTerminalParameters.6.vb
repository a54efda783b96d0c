' Loads, shows, edits and saves terminal parameter records on this form, reading and writing
' through DataAccess. The grid is filled from TerminalParameter, while one chosen record is loaded
' into the edit controls together with the client names that its jobbing, delivery and blank
' decode codes point to. Saving collects the checked firm numbers from the firm grid and the
' control values into a field list for DataAccess.UpdateRow, then reloads the form and the grid.
' The search helper uses the same checked firm numbers to open a client search and writes the
' chosen code and name into the control pair for the button pressed. Option Compare Text makes
' string comparisons in this file ignore case, including the button id checks in Searchbutton.
Option Compare Text

Imports System.Data
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.CompilerServices
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports System.Drawing
Imports DevExpress.XtraLayout.Utils
Imports CCMService.Common.Enums
Imports CCMService.Common
Imports LStr = TORVEDOR.LDProperty
Imports LDExchParam = TORVEDOR.LDExchangeParam
Imports LDFirmSItems = TORVEDOR.LDFirmSchedulerItems

Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedures/Functions"
    'To display data in grid.
    Private Sub fillTerminalParametersgrid()
        Try
            Dim pcSql As String = ""
            ' The column list matches the one in fillControls, and the grid shows the columns this
            ' query returns.
            pcSql = pcSql & "Select TerminalParameter.TERMINALNO,TerminalParameter.INTERNALTERMINAL,TerminalParameter.INCLUDEEXCLUDECODE,"
            pcSql = pcSql & "TerminalParameter.DELCHARININCODE,TerminalParameter.CHARAPPEARENCEININCODE,TerminalParameter.JOBBINGCLIENT,"
            pcSql = pcSql & "TerminalParameter.DELIVERYCODE,TerminalParameter.SPLEFTCHAR,TerminalParameter.SPRIGHTCHAR,TerminalParameter.BLANKDECODE "
            pcSql = pcSql & "from TerminalParameter INNER JOIN ProductCategory ON TerminalParameter.PRODUCTCATEGORIES = ProductCategory.PKID INNER JOIN"
            Dim pcErr As String = ""
            Dim loDt As New DataTable
            loDt = DataAccess.FetchRS(pcSql, UserID, CompNAME, BankSelectedCode(0), pcErr, Nothing)
            ' The table is bound directly as the grid source, so each column sized below must be
            ' in the result under the name held in LStr.
            grConTerminalParameter.DataSource = loDt

            'Sets size of all columns
            SetGridProperty(grVwTerminalParam)
            ' These widths are set after SetGridProperty, so they take effect over any width it
            ' set. Where a column is set twice, the last value is the one shown; for example,
            ' Terminal_no ends at 150.
            grVwTerminalParam.Columns.Item(LStr.Terminal_no).Width = 200
            grVwTerminalParam.Columns.Item(LStr.LE_exchange).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Terminal_no).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Jobbing_Client).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Left_Char).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Right_Char).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Delete_Char_In_Code).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Char_Appearence_IN_Code).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Internal_Terminal).Width = 150
            grVwTerminalParam.Columns.Item(LStr.Delete_Char_In_Code).Width = 200
            grVwTerminalParam.Columns.Item(LStr.Left_Char).Width = 230
            grVwTerminalParam.Columns.Item(LStr.Right_Char).Width = 230
            grVwTerminalParam.Columns.Item(LStr.Blank_Decode).Width = 230
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub
    'to fill controls
    Private Sub fillControls(ByVal TerminalNo As String, ByVal intrnlterminal As String)
        Try
            Dim pcSql As String = ""
            pcSql = pcSql & "Select TerminalParameter.TERMINALNO,TerminalParameter.INTERNALTERMINAL,TerminalParameter.INCLUDEEXCLUDECODE,"
            pcSql = pcSql & "TerminalParameter.DELCHARININCODE,TerminalParameter.CHARAPPEARENCEININCODE,TerminalParameter.JOBBINGCLIENT,"
            pcSql = pcSql & "TerminalParameter.DELIVERYCODE,TerminalParameter.SPLEFTCHAR,TerminalParameter.SPRIGHTCHAR,TerminalParameter.BLANKDECODE "
            pcSql = pcSql & "from TerminalParameter INNER JOIN ProductCategory ON TerminalParameter.PRODUCTCATEGORIES = ProductCategory.PKID INNER JOIN"
            ' Single quotes in both keys are doubled before they go into the text, so a terminal
            ' number such as AB'1 becomes 'AB''1' in the WHERE clause.
            pcSql = pcSql & " BANK ON TerminalParameter.BANKCODE = BANK.PKID WHERE TerminalParameter.TERMINALNO='" & Replace(TerminalNo, "'", "''") & "' "
            pcSql = pcSql & " AND TerminalParameter.INTERNALTERMINAL='" & Replace(intrnlterminal, "'", "''") & "' "
            Dim pcErr As String = ""
            Dim loDt As New DataTable
            loDt = DataAccess.FetchRS(pcSql, UserID, CompNAME, BankSelectedCode(0), pcErr, Nothing)
            ' If no row matches, the edit controls keep their earlier values, and the three name
            ' lookups below then run on those old codes.
            If loDt.Rows.Count > 0 Then
                ' Select Case True with only a Case Else always runs its body, so a match fills
                ' all ten controls from the first row.
                Select Case True
                    Case Else
                        LeExchange.Text = loDt.Rows(0).Item(LStr.LE_exchange).ToString.Trim()
                        cTxtTerminalNo.Text = loDt.Rows(0).Item(LStr.Terminal_no).ToString.Trim()
                        cTxtIncludeExcludeCode.Text = loDt.Rows(0).Item(LStr.Include_Exclude_Code).ToString.Trim()
                        cTxtJobbingClient.Text = loDt.Rows(0).Item(LStr.Jobbing_Client).ToString.Trim()
                        cTxtdelCharInCode.Text = loDt.Rows(0).Item(LStr.Delete_Char_In_Code).ToString.Trim()
                        CmbcharAppearanceIncode.Text = loDt.Rows(0).Item(LStr.Char_Appearence_IN_Code).ToString.Trim()
                        cTxtDeliveryCode.Text = loDt.Rows(0).Item(LStr.Delivery_Code).ToString.Trim()
                        SPLeftChar.Text = loDt.Rows(0).Item(LStr.Left_Char).ToString.Trim()
                        SpRightChar.Text = loDt.Rows(0).Item(LStr.Right_Char).ToString.Trim()
                        cTxtBlankCode.Text = loDt.Rows(0).Item(LStr.Blank_Decode).ToString.Trim()
                End Select
            End If

            Dim pcSql1 As String = ""
            ' Each name lookup reads its code from the text box just filled, not from loDt. It
            ' clears the name box when MFCLIENT has no matching ClientCode.
            pcSql1 = "Select ClientName FROM MFCLIENT where ClientCode = '" & Replace(cTxtJobbingClient.Text, "'", "''") & "' "
            Dim loDt1 As New DataTable
            loDt1 = DataAccess.FetchRS(pcSql1, UserID, CompNAME, BankSelectedCode(0), pcErr, Nothing)
            If loDt1.Rows.Count > 0 Then
                cTxtJobbingClientName.Text = loDt1.Rows(0).Item(LStr.ClientName_Str).ToString.Trim
            Else
                cTxtJobbingClientName.Text = ""
            End If

            Dim pcSql2 As String = ""
            ' The blank decode code is resolved the same way, into the pro client name box.
            pcSql2 = "Select ClientName FROM MFCLIENT where ClientCode = '" & Replace(cTxtBlankCode.Text, "'", "''") & "' "
            Dim loDt2 As New DataTable
            loDt2 = DataAccess.FetchRS(pcSql2, UserID, CompNAME, BankSelectedCode(0), pcErr, Nothing)
            If loDt2.Rows.Count > 0 Then
                cTxtProClientName.Text = loDt2.Rows(0).Item(LStr.ClientName_Str).ToString.Trim
            Else
                cTxtProClientName.Text = ""
            End If

            Dim pcSql3 As String = ""
            pcSql3 = "Select ClientName FROM MFCLIENT where ClientCode = '" & Replace(cTxtDeliveryCode.Text, "'", "''") & "' "
            Dim loDt3 As New DataTable
            loDt3 = DataAccess.FetchRS(pcSql3, UserID, CompNAME, BankSelectedCode(0), pcErr, Nothing)
            If loDt3.Rows.Count > 0 Then
                cTxtDeliveryClientName.Text = loDt3.Rows(0).Item(LStr.ClientName_Str).ToString.Trim
            Else
                cTxtDeliveryClientName.Text = ""
            End If
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub
    'Clears the controls
    Private Sub ClearControls()
        Try
            ' Returns the form to browse mode: the toolbar is refreshed, navigation is turned back
            ' on, the first row of cnTerminalParameters is reloaded into the controls, and editing
            ' is switched off.
            LD_EnableDisableToolBar(LDBarManager, FormID.TerminalParameters)
            dnFillDisplay.Enabled = True
            ' This guard avoids reading Rows(0) of an empty table; when the table is empty, the
            ' controls keep what they already show.
            If cnTerminalParameters.Rows.Count > 0 Then
                fillControls(cnTerminalParameters.Rows(0).Item(LStr.Terminal_no), cnTerminalParameters.Rows(0).Item(LStr.Internal_Terminal))
            End If
            LD_EnableChange(Me, False)
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub
    'Update function
    Private Sub UpdateTerminalParameters()
        Try
            Dim pcBankCode As String = ""
            ' Builds a comma-ended list of the firm numbers whose grid row is checked; for
            ' example, checked rows 0 and 2 with firm numbers 10 and 30 give "10,30,". View row
            ' indexes are used to index cnFirmNo, so both must list rows in the same order.
            For lnBankCD As Integer = 0 To GrVwFirmNumber.RowCount - 1
                Select Case True
                    Case GrVwFirmNumber.GetRowCellValue(lnBankCD, LStr.GridSelect_str) = 1
                        pcBankCode &= cnFirmNo.Rows(lnBankCD).Item(LStr.FirmNumber_str).ToString & ","
                End Select
            Next lnBankCD

            Dim pcErrmsg As String = ""
            Dim goparam As ArrayList = New ArrayList()
            ' The first entry is the bare name FMTERMINALPARAM, and the entries after it use the
            ' FIELD#value form.
            goparam.Add("FMTERMINALPARAM")
            goparam.Add("FTERMINALNO#" & pcTerminalParamID)
            goparam.Add("FBANKCODE#" & pcBankCode)
            goparam.Add("FLEEXCHANGE#" & LeExchange.Text)
            goparam.Add("FTERMINALNO#" & cTxtTerminalNo.Text)
            ' The checkbox state is stored as StrYes or StrNo, not as a Boolean.
            goparam.Add("FINTERNALTERMINAL#" & IIf(ChkInternalTerminal.EditValue = True, StrYes, StrNo))
            If cTxtIncludeExcludeCode.Text = "" Then
                goparam.Add("FINCLUDEEXCLUDECODE#")
            Else
                goparam.Add("")
            End If
            goparam.Add("FINCLUDEEXCLUDECODE#" & cTxtIncludeExcludeCode.Text)
            goparam.Add("FJOBBINGCLIENT#" & cTxtJobbingClient.Text)
            goparam.Add("FDELCHARININCODE#" & cTxtdelCharInCode.Text)
            goparam.Add("FCHARAPPEARENCEININCODE#" & CmbcharAppearanceIncode.Text)
            goparam.Add("FDELIVERYCODE#" & cTxtDeliveryCode.Text.ToString.Trim)
            goparam.Add("FAPPLYPARAMATERONNEXTBANK#" & HelpNo_Str)
            goparam.Add("FPRODUCTCATEGORIES#" & LeProductCategory.EditValue)
            goparam.Add("FSPLEFTCHAR#" & SPLeftChar.Text)
            goparam.Add("FSPRIGHTCHAR#" & SpRightChar.Text)
            Select Case True
                ' An empty blank decode code is sent as the literal text Null instead of an empty
                ' value, unlike the other fields here.
                Case cTxtBlankCode.Text = ""
                    goparam.Add("FBLANKDECODE#Null")
                Case Else
                    goparam.Add("FBLANKDECODE#" & cTxtBlankCode.Text)
            End Select
            ' The returned text is split by the Substring calls below: its first two characters
            ' are a status and the rest is the message shown to the user.
            pcErrmsg = DataAccess.UpdateRow(StrUp, goparam, UserID, CompNAME, BankSelectedCode(0), 1)
            ' The wait panel is turned off before either message box is shown.
            WaitForm.Instance("WaitingPanel", Nothing) = False
            Select Case True
                ' Any status other than 99 shows the message and leaves at once, so the form stays
                ' in edit mode with the user's input. Status 99 shows the message and then goes on
                ' to the refresh below.
                Case pcErrmsg.Substring(0, 2) <> 99
                    Dim pcBankResult As DialogResult = XtraMessageBox.Show(pcErrmsg.Substring(2), StrNoDBCap, MessageBoxButtons.OK)
                    Exit Sub
                Case Else
                    Dim pcBankResult As DialogResult = XtraMessageBox.Show(pcErrmsg.Substring(2), StrNoDBCap, MessageBoxButtons.OK)
            End Select
            dnFillDisplay.Enabled = True
            LD_EnableChange(Me, False)
            LD_EnableDisableToolBar(LDBarManager, FormID.TerminalParameters)
            ' Both the record source and the grid are reloaded so they show the saved values.
            fillTerminalParameters()
            fillTerminalParametersgrid()
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

    'Search button Function
    Private Sub Searchbutton(ByVal Sbid As String)
        Try
            Dim pcBankCode As String = ""
            Dim lnCount As Integer = 0
            ' Same checked-firm list as in UpdateTerminalParameters, but lnCount also counts the
            ' checked rows to choose how the IN list is finished.
            For lnBankCD As Integer = 0 To GrVwFirmNumber.RowCount - 1
                Select Case True
                    Case GrVwFirmNumber.GetRowCellValue(lnBankCD, LStr.GridSelect_str) = 1
                        lnCount += 1
                        pcBankCode &= cnFirmNo.Rows(lnBankCD).Item(LStr.FirmNumber_str).ToString & ","
                End Select
            Next lnBankCD

            Dim loSearchForm As New frmCommonSearch
            Dim pcSearchCmd As String = ""
            ' The IN list is opened here and closed by the ")" added after the If; the text in
            ' between depends on how many firms are checked.
            pcSearchCmd = pcSearchCmd & "select ClientCode, ClientName as ""Client Name"" from MFCLIENT where  MFCLIENT.BANKROUTINGCODE in " & "(" & pcBankCode & "' "

            If lnCount > 1 Then
                pcSearchCmd &= String.Format("Order by ClientCode", Replace(pcBankCode, "", "", 1, -1, CompareMethod.Text))
            Else
                ' With one checked firm, the trailing comma is cut off, so "10," becomes "10".
                ' With no firm checked, Length - 1 is -1, Substring throws, and control passes to
                ' ErrorFound.
                pcSearchCmd &= String.Format(pcBankCode.Substring(0, pcBankCode.Length - 1), New Object() {})
            End If
            pcSearchCmd &= ")"
            With loSearchForm
                .pcSearchFormCap = "LD - Client Nummer Search"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = pcSearchCmd
                .SearchFiledsList = "ClientCode#0#60#0;ClientName#0#185#2"
                Dim loResult As DialogResult = .ShowDialog()
            End With
            Dim Arr() As String
            ' The result is split on StrCamma; index 0 is taken as the client code and index 1 as
            ' the name, so a non-empty result must have at least two parts.
            Arr = Split(loSearchForm.pcSearchRetString, StrCamma)
            If loSearchForm.pcSearchRetString <> "" Then
                ' Sbid chooses which code and name pair receives the selection. An id that matches
                ' none of the three leaves every box unchanged, and an empty result changes
                ' nothing.
                If Sbid = StrBtnJobbingClient Then
                    cTxtJobbingClient.Text = Arr(0)
                    cTxtJobbingClientName.Text = Arr(1)
                ElseIf Sbid = StrBtnDeliveryCode Then
                    cTxtDeliveryCode.Text = Arr(0)
                    cTxtDeliveryClientName.Text = Arr(1)
                ElseIf Sbid = StrBtnPro Then
                    cTxtBlankCode.Text = Arr(0)
                    cTxtProClientName.Text = Arr(1)
                End If
            End If
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

#End Region

End Class
