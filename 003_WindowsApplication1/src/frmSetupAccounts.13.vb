' Part of a DevExpress account setup form that ties a source-bank lookup to a country lookup. The
' country editor fills itself once, when its window handle is created. Each time it is validated,
' FillSourceBank reloads the bank list for the current country text. Both lookups share the shared
' connection string and packet from clsUtility.
Imports System.ComponentModel


Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm

    Dim _clsAccounts As TORVEDOR.clsLdmasterdetails
    Dim _clsLookup As TORVEDOR.clsMasterLookup

    Private Sub leCountry_HandleCreated(sender As Object, e As EventArgs) Handles leCountry.HandleCreated
        Dim loadLookUpData As String = ""
        Dim loadLookUpError As String = ""
        Try

            ' The list loads only when no data source is set yet, so a re-created handle does not
            ' add the country column a second time.
            If sender.Properties.DataSource Is Nothing Then
                loadLookUpData = _clsLookup.getCountryLookup(clsUtility.connectionString, 8, clsUtility.packet)
                With sender
                    .Properties.DataSource = clsDataUtility.setData(loadLookUpData, clsUtility.languageENUM, clsUtility.languageCode, clsUtility.languageTables(0), loadLookUpError, clsUtility.packet).DefaultView
                    .Properties.AllowDropDownWhenReadOnly = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup never opens on a normal click; the Space shortcut below is how the
                    ' user opens it.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.QuickDropDown = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("country_name", 20, TORVEDOR.clsUtility.LanguageData.LOOKUP_COUNTRY))
                    .Properties.DisplayMember = "country_name"
                    ' The value and the display are both the country name, so the editor's text is
                    ' the name that FillSourceBank sends to the query.
                    .Properties.ValueMember = "country_name"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            clsUtility.ErrorMsg(ex, Me)
        End Try
    End Sub


    'fill lookup sourcebank based on selected country
    Private Sub leCountry_Validating(sender As Object, e As CancelEventArgs) Handles leCountry.Validating
        ' Validating runs when focus leaves the country editor, so the bank list follows each new
        ' country choice.
        Me.FillSourceBank()
    End Sub
    Public Sub FillSourceBank()
        Dim loadSourceBank As String = ""
        Dim loadSourceBankError As String = ""
        ' Clearing the source first means the check below always passes, so every call queries the
        ' banks again.
        leSourceBank.Properties.DataSource = Nothing
        Try

            With leSourceBank
                If .Properties.DataSource Is Nothing Then

                    ' The country text is trimmed and upper-cased before it goes to the query, so
                    ' "  us " is sent as "US".
                    loadSourceBank = _clsAccounts.getLdsetupAccount(clsUtility.connectionString, 17, False, "", Trim(UCase(leCountry.Text)), clsUtility.packet)

                    .Properties.DataSource = clsUtility.getDataTable(loadSourceBank, clsUtility.packet).DefaultView
                    ' Columns are added only on the first load, so later reloads do not repeat
                    ' them.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kod_sourcebank", 10, TORVEDOR.clsUtility.LanguageData.kod_sourceofincome))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("desc_sourcebank", 30, TORVEDOR.clsUtility.LanguageData.desc_sourceofincome))
                    End If

                    .Properties.DisplayMember = "desc_sourcebank"
                    .Properties.ValueMember = "kod_sourcebank"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With


        Catch ex As Exception
            clsUtility.ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub leSourceBank_TextChanged(sender As Object, e As EventArgs) Handles leSourceBank.TextChanged
        ' Keeps the edit value in step with typed text while auto-complete searches the list.
        leSourceBank.RefreshEditValue()
    End Sub

    Private Delegate Sub InvokeDelegate1()
    Private Delegate Sub InvokeDelegate2()
    Private Delegate Sub InvokeDelegate3()
    Private Delegate Sub InvokeDelegate4()
    Private Delegate Sub InvokeDelegate5()
    Private Delegate Sub InvokeDelegate6()
    Private Delegate Sub InvokeDelegate7()
End Class
