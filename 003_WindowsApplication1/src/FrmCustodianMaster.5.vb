' Partial form class whose handlers set up the city and state lookups, validate contact fields and
' fill the terminal and institution boxes from a search dialog. It also resets the screen for a
' new entry. The city and state lookups load rows from queries built by moMasterQueryBuilder.
' ResetForNewEntry sets mcScreenMode, which the e-mail check reads to decide whether to run at
' all. Option Compare Text makes every string comparison here case-insensitive, including the
' caption and screen-mode tests.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports CCMService.Common
Imports TORVEDOR
Imports CRM


Partial Public Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private moLdFormToolBar As LDToolBar
    Private moLdCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Empty means no entry mode is active; ResetForNewEntry sets it, and ctxtemail_Validating
    ''' skips its check while it is empty.
    ''' </summary>
    Private mcScreenMode As String
    ''' <summary>
    ''' Builds the SQL text for the lookup and search queries, selected by a numeric code and the
    ''' database type.
    ''' </summary>
    Private moMasterQueryBuilder As clsLdmasterdetails

    Private Sub lecity_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecity.HandleCreated
        Dim statecodefind As String = ""
        Dim OutMsg As String = ""
        Try
            ' Loads only when no source is bound, so a recreated handle neither runs the query
            ' again nor adds a duplicate lookup column.
            If sender.Properties.DataSource Is Nothing Then
                ' Query code 1 selects the city list; its first code column serves as both the
                ' stored value and the displayed text.
                statecodefind = moMasterQueryBuilder.getLDStatecitycountry(CGeneral.LoggedDatabase, 1, CGeneral.AppDatabaseType)
                With sender
                    .Properties.DataSource = ClsGeneralfunctions.FillCombo(statecodefind, CGeneral.AppConnectionString, CGeneral.AppProvider, _
                                                  CGeneral.AppSchemas(0), OutMsg, CGeneral.AppDatabaseType).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the dropdown never shown and the text editor hidden, the user picks a
                    ' value by typing, which autocomplete matches against the list.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CCommon.FirstColCode, 20, CCommon.FirstColCode))
                    .Properties.ValueMember = CCommon.FirstColCode
                    .Properties.DisplayMember = CCommon.FirstColCode
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If
        Catch Ex As Exception
            CGeneral.ShowError(Ex, Me)
        End Try
    End Sub

    Private Sub leState_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leState.HandleCreated
        Dim statecodefind As String = ""
        Dim OutMsg As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then

                ' Query code 3 selects the state list; here the description column is both value
                ' and display, so the stored value is the description text.
                statecodefind = moMasterQueryBuilder.getLDStatecitycountry(CGeneral.LoggedDatabase, 3, CGeneral.AppDatabaseType)
                With sender
                    .Properties.DataSource = ClsGeneralfunctions.FillCombo(statecodefind, CGeneral.AppConnectionString, CGeneral.AppProvider, _
                                                  CGeneral.AppSchemas(0), OutMsg, CGeneral.AppDatabaseType).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CCommon.FirstColDesc, 20, CCommon.FirstColDesc))
                    .Properties.ValueMember = CCommon.FirstColDesc
                    .Properties.DisplayMember = CCommon.FirstColDesc
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If
        Catch Ex As Exception
            CGeneral.ShowError(Ex, Me)
        End Try

    End Sub

    Private Sub ctxtemail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtemail.Validating
        Try
            ' The check runs only in an entry mode and on non-blank text.
            If mcScreenMode = "" Then Exit Sub
            If sender.Text = "" Then Exit Sub
            Dim LDcommonfunctions As New LDcommonFunctions
            If LDcommonfunctions.LD_EmailCheck(sender.Text.Trim, False) = False Then

                ' A failed check shows a message and moves focus back to the box; e.Cancel is left
                ' unchanged.
                DevExpress.XtraEditors.XtraMessageBox.Show(CResMsg.InvalidEmail, CGeneral.AppTitle & " " & Me.Text, MessageBoxButtons.OK)

                sender.Focus()
                LDcommonfunctions = Nothing
                Exit Sub
            End If

        Catch Ex As Exception
            CGeneral.ShowError(Ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' One handler serves all these boxes; each box's Properties.Tag, together with pcValidChars,
    ''' decides which characters it accepts.
    ''' </summary>
    Private Sub ctxtpangir_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtpangir.KeyPress, ctxtemail.KeyPress, ctxtmobile.KeyPress, ctxttelephone.KeyPress, cTxtisd.KeyPress, cTxtstdcode.KeyPress, ctxtpincode.KeyPress, ctxtotherstate.KeyPress, cTxtAddress.KeyPress, ctxtinstitute.KeyPress, cTxtcustodiancode.KeyPress, ctxtInstitution.KeyPress, cTxtparticipantcode.KeyPress
        Try
            Dim ValInst As New clsValidate.CustomValidationRule
            Dim isValid As Boolean = ValInst.Validate(sender, e.KeyChar, sender.Properties.Tag, pcValidChars, False)
            ' Setting KeyChar to ChrW(0) drops the typed character before it reaches the box.
            If isValid = False Then e.KeyChar = ChrW(0)
        Catch Ex As Exception
            CGeneral.ShowError(Ex, Me)
        End Try

    End Sub


    Private Sub ctxtterminalcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtterminalcode.KeyDown
        Try
            Dim sql As String = ""
            If e.KeyCode = Keys.F2 Then
                Using frmSearch As New frmCommonSearch
                ' The firm name has one substring replaced before it goes into the query, and
                ' query code 7 selects the terminal search.
                sql = moMasterQueryBuilder.getLDCustodian(CGeneral.LoggedDatabase, 7, "", "", CmbFirmName.Text.Replace(FormStrings(8), FormStrings(14)), CGeneral.AppDatabaseType)
                ' For this database type the built SQL is decrypted, and only the text before the
                ' first separator is kept as the search query.
                If CGeneral.AppDatabaseType = FormStrings(11) Then
                    sql = CommonCryptoEngine.DecryptSql(sql, FormStrings(13))
                    Dim Splitstr As String() = Split(sql, FormStrings(1), , vbTextCompare)
                    sql = Splitstr(0)
                End If
                ' The shared search flag is cleared before the dialog opens.
                CGeneral.SearchFlg = ""
                With frmSearch
                    .pcSearchFormCap = FormStrings(7)
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = sql
                    .SearchFiledsList = FormStrings(4)
                End With

                frmSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim dlgResult As DialogResult = frmSearch.ShowDialog(Me)

                If frmSearch.pcSearchRetString <> "" Then
                    ' The returned row is split on a separator. For parts X, Y, Z, the terminal
                    ' code gets Z and the institution gets X; a return with fewer than three parts
                    ' raises an error, which ShowError reports.
                    Dim retarr() As String = Split(frmSearch.pcSearchRetString, FormStrings(12), , CompareMethod.Text)
                    ctxtterminalcode.Text = retarr(2).ToString
                    ctxtInstitution.Text = retarr(0).ToString
                End If
                End Using
            End If
        Catch Ex As Exception
            CGeneral.ShowError(Ex, Me)
        End Try
    End Sub


    Private Sub ResetForNewEntry() Handles Me.ToolbarNewClicked
        ' The order matters: controls are cleared before the mode is set and editing is enabled.
        ' The defaults at the end are written last, so the clear does not wipe them.
        moLdCommonFunc.LD_ClearControls(Me)
        mcScreenMode = FormStrings(10)
        moLdCommonFunc.LD_EnableChange(Me, True)
        moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, FormStrings(15))
        For Each barItem As Object In brMainMenu.Items
            ' After the toolbar gets its new-entry state, the two items with these captions are
            ' also disabled.
            If barItem.Caption = FormStrings(9) Or barItem.Caption = FormStrings(6) Then
                barItem.Enabled = False
            End If
        Next
        CmbFirmName.Focus()
        dnFillDisplay.Enabled = False
        cTxtstdcode.Text = FormStrings(5)
        cTxtisd.Text = FormStrings(5)

    End Sub


End Class
