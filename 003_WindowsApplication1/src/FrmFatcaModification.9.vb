' Fills a lookup editor with FATCA modification choices. A list string is fetched for the form's
' branch from the shared clsModification instance, turned into a lookup table and bound to the
' editor. The editor then works as a keyboard-only autocomplete box that shows codes and returns
' flags.
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR
Imports CCMService.Common
Imports WindowsApplication1.clsLogger
Imports WindowsApplication1.FrmREQ
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraPdfViewer

Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private strBranchCode As String
    Private clsMod As New clsModification

#Region "Modification details fill"

    Public Sub FillFatcaIDproof(ByVal sender As LookUpEdit)
        Dim strMessage As String = ""
        Dim strErrMessage As String = ""
        Try
            ' The 3 selects the list, and strBranchCode is the branch filter, so it should hold
            ' the branch before this runs.
            strMessage = CStr(clsMod.getFatcaModification(GblCountryCode, 3, "", "", strBranchCode, "", "", "", "", GblLanguage))
            With sender
                .Properties.DataSource = oCommonFeature.GetLookUpList(strMessage, GblLangAllCountry, GblLangDefault, GblCountryCodes(0), strErrMessage, GblLanguage).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Columns are added only when none exist, so calling this again on the same editor
                ' rebinds the data without duplicating columns.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo(LangCode, 20, LangDescri))
                    .Properties.Columns.Add(New LookUpColumnInfo(LangSubCode, 20, "Flag"))
                End If
                .Properties.DisplayMember = LangCode
                .Properties.ValueMember = LangSubCode

                ' The flag column stays hidden; a chosen row shows its LangCode but yields its
                ' LangSubCode as the value.
                .Properties.Columns(LangSubCode).Visible = False

                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            ' Failures are logged and swallowed, so the caller gets no signal and the editor keeps
            ' whatever setup it already had.
            LogError(ex, Nothing)
        End Try

    End Sub

#End Region

    Private Delegate Sub RefreshDelegate()
    Private Delegate Sub LoadDelegate()
    Private Delegate Sub ClearDelegate()
    Private Delegate Sub BindDelegate()
    Private Delegate Sub FillDelegate()
    Private Delegate Sub EnableDelegate()

End Class
