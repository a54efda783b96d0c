' Event handlers for a dealer-details user control that fill a lookup list, check dealer and
' reference codes, and filter key presses. The dealer and lookup queries go through the same path:
' build SQL text, optionally salt, log and encrypt it when the global crypto flag is "1", then run
' it through the data-access or validation helpers. An empty gobjValidate.strValidationMode turns
' off the code checks. Option Compare Text makes every string comparison here, including the
' sender.Name tests, case-insensitive.
Option Compare Text

Imports CCMService
Imports CCMService.ConstAPI
Imports CCMService.ConstTable


Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The list is filled only while DataSource is Nothing, so a later handle re-creation keeps the
    ''' rows already loaded. The query returns one column that joins short and full name, and that
    ''' column serves as both display and value.
    ''' </summary>
    Private Sub leldspanshortfallmast_HandleCreated(sender As Object, e As EventArgs) Handles leldspanshortfallmast.HandleCreated
        Dim strqrystates As String = String.Empty
        Dim strcrypt As String = String.Empty
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strqrystates += "SELECT SPLSHORTNAME ||' - '|| SPLFULLNAME  as leldspanshortfallmast FROM SPANLOSSSHORTFALLRATE"
                    ' With the flag at 1, a random number is added as a trailing SQL comment and
                    ' the plain query is logged before encryption. CDbl throws on a non-numeric
                    ' flag, and the Catch handles that.
                    If CDbl(gstrCryptoEnabled) = 1 Then
                        gstrQuerySalt = CStr(Rnd())
                        strqrystates = strqrystates & " -- " & gstrQuerySalt
                        Logger.WriteLog(LogCategory.Debug, "Query : " & strqrystates)
                        strqrystates = CommonCryptoEngine.EncryptSql(strqrystates, "<sql-crypto-key>")
                    End If
                    .Properties.DataSource = clsDataAccess.GetDataSet(strqrystates, gstrConnectionString, gstrProviderName, gstrServerList(0), strcrypt, gstrCryptoEnabled).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Typing autocompletes from the list without opening the popup, and Space is
                    ' the close-up key.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("leldspanshortfallmast", 30, "leldspanshortfallmast"))
                    .Properties.DisplayMember = "leldspanshortfallmast"
                    .Properties.ValueMember = "leldspanshortfallmast"
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by both dealer-code boxes. An empty value skips every check, so blank input is always
    ''' accepted.
    ''' </summary>
    Private Sub ctxtlddealercode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtlddealercode.Validating, cTxtLdCurrDealCode.Validating
        Dim clsval As New clsValidate
        Dim strcrypt As String = String.Empty
        Dim strdealnama As String = String.Empty
        If sender.EditValue.ToString = "" Then
        Else
            Try
                If gobjValidate.strValidationMode = "" Then Exit Sub
                ' For the current-dealer box, a blank main dealer code clears the dealer name and
                ' skips the lookup.
                If sender.Name = "cTxtLdCurrDealCode" Then
                    If ctxtlddealercode.Text.Trim = "" Then
                        ctxtlddealername.Text = ""
                        Exit Sub
                    End If
                End If
                strcrypt = String.Empty
                ' A dealer is valid only with a 'Current' firmdealer link for the entered branch
                ' and the selected firm. Single quotes are doubled, so O'Neil becomes O''Neil in
                ' the SQL.
                strcrypt += "Select distinct d.dealcode, d.dealname || ' - ' || noofbranch AS ""dealname"" from dealer d JOIN firmdealer fd "
                strcrypt &= "ON d.dealcode = fd.DEALCODE AND fd.fdStatus = 'Current' AND d.dealcode='" & sender.Text.Trim.Replace("'", "''") & "' "
                strcrypt = strcrypt & " AND fd.BRANCHCODE='" & Me.ctxtldbranchcode.Text.Trim().Replace("'", "''") & "' "
                strcrypt = strcrypt & " AND fd.FIRMFIRMCODE='" & Me.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & "'"
                If CDbl(gstrCryptoEnabled) = 1 Then
                    gstrQuerySalt = CStr(Rnd())
                    strcrypt = strcrypt & " -- " & gstrQuerySalt
                    Logger.WriteLog(LogCategory.Debug, "Query : " & strcrypt)
                    strcrypt = CommonCryptoEngine.EncryptSql(strcrypt, "<sql-crypto-key>")
                End If
                strdealnama = clsval.GetRecord(strcrypt, CInt(gstrCryptoEnabled))
                ' A non-empty result means a match. Only the current-dealer box copies the
                ' returned "dealname - noofbranch" text into the name field.
                If strdealnama <> "" Then
                    If sender.Name = "cTxtLdCurrDealCode" Then ctxtlddealername.Text = strdealnama
                Else
                    Select Case XtraMessageBox.Show(
                                        "Invalid Dealer Code, Re-Enter a valid Code.",
                                        "Invalid Entry")


                        ' The OK branch is empty, so the box only informs the user.
                        Case System.Windows.Forms.DialogResult.OK
                    End Select
                    ' Clearing, refocusing and cancelling keep the user in the box until a valid
                    ' code or a blank is entered.
                    sender.Text = ""
                    sender.Focus()
                    e.Cancel = True
                End If
                clsval = Nothing
            Catch ex As Exception
                HandleException(ex, Nothing)
            End Try
        End If

    End Sub
    Private Sub ctxtldreferencecode1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldreferencecode1.Validating, ctxtldreferencecode2.Validating, ctxtldreferencecode3.Validating
        Try
            Dim strStringType As String = String.Empty
            If gobjValidate.strValidationMode = "" Then Exit Sub
            If sender.Text = "" Then Exit Sub
            ' The label is chosen from the control name and passed to ValidateEntry with "." as
            ' the first argument. A False result cancels, so focus stays.
            If sender.Name = "ctxtldreferencecode1" Then
                strStringType = "Reference Code1"
            ElseIf sender.Name = "ctxtldreferencecode2" Then
                strStringType = "Reference Code2"
            ElseIf sender.Name = "ctxtldreferencecode3" Then
                strStringType = "Reference Code3"
            End If
            If gobjValidate.ValidateEntry(".", CStr(sender.Text), strStringType, "", "") = False Then e.Cancel = True
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtlduniqueid_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtlduniqueid.KeyPress
        Try
            Dim objValidationRule As New clsValidate.CustomValidationRule
            ' Each typed character is checked against the control's mask plus "&", with digits and
            ' space as the allowed characters. A rejected key becomes ChrW(0), so the box ignores
            ' it.
            Dim blnValid As Boolean = objValidationRule.Validate(CType(sender, Control), e.KeyChar, CStr(sender.Properties.Mask & "&"), "1234567890 ", False)
            If blnValid = False Then e.KeyChar = ChrW(0)
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
