' Handles guardian-detail events on this user control. It validates the guardian's country and
' date of birth, loads a representative-type lookup on first use, and copies the correspondence or
' permanent address from the general-info control into the guardian address fields. The handlers
' share state through objClientMaster, iModuleNo and strEncryptionReq. Four of the five handlers
' catch exceptions and pass them to HandleException.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldguarcountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldguarcountry.Validating
        ' Country validation runs only after objClientMaster has an individual CIF. Until then the
        ' field accepts any value.
        If objClientMaster.trIndividualCIF = "" Then Exit Sub
        ' An empty country is accepted as it is, so no state or city reset, mirroring or focus
        ' change happens.
        If sender.Text = "" Then
        Else
            ValidateGuardianCountry(sender, e)

            ' ValidateGuardianCountry may empty the field. In that case the state and city are
            ' reset only if they are already blank or whitespace, so values the user typed are
            ' kept.
            If sender.Text.ToString = "" Then
                If ctxtldguarState.Text.ToString.Trim = "" Then
                    ctxtldguarState.EditValue = ""
                    ctxtldguarState.Text = ""
                End If
                If ctxtldguarCity.Text.ToString.Trim = "" Then ctxtldguarCity.Text = ""
            End If

            ' For modules 2 and 3, the country is copied into the CDSL details guardian-country
            ' lookup so that both screens hold the same value.
            Select Case iModuleNo
                Case 2, 3
                    objClientMaster.loUsrCDSLDetails.lecdslguardiancountry.EditValue = sender.Text.ToString
            End Select
            ctxtldguarState.Focus()
        End If
    End Sub

    Private Sub ctxtldguarStatus_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtldguarStatus.HandleCreated
        Dim selectClause As String = String.Empty
        Dim message As String = String.Empty
        Try
            With ctxtldguarStatus
                ' HandleCreated can fire again if the control's handle is recreated. Checking for
                ' an existing DataSource keeps the query from running twice and keeps the column
                ' from being added a second time.
                If .Properties.DataSource Is Nothing Then
                    ' Limits rows to those whose Mode_of_Operations contains Internet Banking.
                    selectClause += " Where Mode_of_Operations like '%Internet Banking%' "

                    ' When strEncryptionReq is 1, a value from Rnd is appended to the clause and
                    ' logged, and the clause is then encrypted. The same flag is passed to
                    ' GetDataSource.
                    If strEncryptionReq = 1 Then
                        strRandomKey = CStr(Rnd())
                        selectClause = selectClause & "" & strRandomKey
                        Logger.WriteLog(LogCategory.Trace, " Temp Random Key: " & selectClause)
                        selectClause = CommonCryptoEngine.EncryptSql(selectClause, "ENCRYPTION_KEY")
                    End If

                    .Properties.DataSource = GetDataSource(selectClause, BankConnectionString, trBankServerType, BankDBUsers(0), message, strEncryptionReq).DefaultView

                    ' Representative_Type is both the display and the value member, so the stored
                    ' value is the text the user sees. AutoComplete selects the first match as the
                    ' user types.
                    .Properties.Columns.Add(New LookUpColumnInfo("Representative_Type", 10, "Representative_Type"))
                    .Properties.DisplayMember = "Representative_Type"
                    .Properties.ValueMember = "Representative_Type"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    Private Sub chkldguarsameascorres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkldguarsameascorres.CheckedChanged
        Try
            ' Both the state's Text and its EditValue are copied so the lookup holds a matching
            ' key and display. Unchecking blanks every guardian address field, including any edits
            ' made after the copy.
            If chkldguarsameascorres.CheckState = CheckState.Checked Then
                ctxtldguaradd1.Text = objClientMaster.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtldguaradd2.Text = objClientMaster.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtldguaradd3.Text = objClientMaster.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtldguarcountry.Text = objClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text
                ctxtldguarCity.Text = objClientMaster.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtldguarPin.Text = objClientMaster.loUsrGenInfo.ctxtGencorrepin.Text
                ctxtldguarState.Text = objClientMaster.loUsrGenInfo.leGencorrestate.Text
                ctxtldguarState.EditValue = objClientMaster.loUsrGenInfo.leGencorrestate.EditValue
            Else
                ctxtldguaradd1.Text = ""
                ctxtldguaradd2.Text = ""
                ctxtldguaradd3.Text = ""
                ctxtldguarcountry.Text = ""
                ctxtldguarCity.Text = ""
                ctxtldguarPin.Text = ""
                ctxtldguarState.Text = ""
                ctxtldguarState.EditValue = ""
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This handler writes the same fields as the correspondence checkbox. Whichever box changes
    ''' last wins, and unchecking either one clears an address the other filled.
    ''' </summary>
    Private Sub chkldguarsameasperm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkldguarsameasperm.CheckedChanged
        Try
            If chkldguarsameasperm.CheckState = CheckState.Checked Then
                ctxtldguaradd1.Text = objClientMaster.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtldguaradd2.Text = objClientMaster.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtldguaradd3.Text = objClientMaster.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtldguarcountry.Text = objClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text
                ctxtldguarCity.Text = objClientMaster.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtldguarPin.Text = objClientMaster.loUsrGenInfo.ctxtGenpermpin.Text
                ctxtldguarState.Text = objClientMaster.loUsrGenInfo.leGenpermstate.Text
                ctxtldguarState.EditValue = objClientMaster.loUsrGenInfo.leGenpermstate.EditValue
            Else
                ctxtldguaradd1.Text = ""
                ctxtldguaradd2.Text = ""
                ctxtldguaradd3.Text = ""
                ctxtldguarcountry.Text = ""
                ctxtldguarCity.Text = ""
                ctxtldguarPin.Text = ""
                ctxtldguarState.Text = ""
                ctxtldguarState.EditValue = ""
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub dldguarDOB_Validating(sender As Object, e As CancelEventArgs) Handles dldguarDOB.Validating
        Try
            If objClientMaster.trIndividualCIF = "" Then Exit Sub
            ' An empty date passes. Otherwise ValidDOB checks both the value and its text, and a
            ' failure sets Cancel so focus stays on the date field.
            If Convert.ToString(sender.EditValue) <> "" Then
                If Not objClientMaster.ValidDOB(sender.EditValue, sender.Text) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
