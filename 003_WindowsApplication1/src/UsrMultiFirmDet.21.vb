' Fills firm-code lookups from the default rows of the multi-firm grid, stores the chosen firm on
' the shared client master, and copies default bank rows into the bank editors. The two
' HandleCreated handlers run the same steps: they gather firm codes marked isdefdp = 1, join them
' into one quoted list, encrypt it when encryption is on, then bind the rows from db.GetSeekData
' to their lookup. The firm filter reruns this on every focus, so its list follows the grid's
' current default rows. Under Option Compare Text, every = and <> on strings here ignores case.
Option Compare Text
Imports CCMService
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Binds the DP firm lookup to the rows returned for the grid's default firm codes; when no
    ''' code is marked default or nothing comes back, the lookup keeps whatever data source it
    ''' already had.
    ''' </summary>
    Private Sub lemfdpfirmedit_HandleCreated(sender As Object, e As EventArgs) Handles lemfdpfirmedit.HandleCreated
        Try
            Dim mcDpFirmCodestr As String = ""
            Dim strErrMsg As String = ""
            Dim DtSeekName As DataTable
            Dim flgchkfirm As Boolean = False
            DtSeekName = Nothing
            mcDpFirmCodestr = ""
            Dim gridview As GridView = grVwMultifirmDetails
            ' The scan ends at the first row with a blank firm code, so default rows below a blank
            ' one are never included.
            For i As Integer = 0 To gridview.RowCount - 1
                If gridview.GetRowCellValue(i, "mcfirmcode").ToString().Trim() = "" Then
                    Exit For
                End If
                If gridview.GetRowCellValue(i, "isdefdp") = 1 Then
                    flgchkfirm = True
                    ' Codes are joined with quote-comma-quote and each embedded quote is doubled,
                    ' so default codes A and O'K give A','O''K before the closing quote is added
                    ' below.
                    If mcDpFirmCodestr <> "" Then
                        mcDpFirmCodestr = mcDpFirmCodestr & Chr(39) & "," & Chr(39)
                    End If
                    mcDpFirmCodestr = mcDpFirmCodestr & ("" & Replace(gridview.GetRowCellValue(i, "mcfirmcode").ToString(), "'", "''") & "")

                End If
            Next
            gridview = Nothing
            If mcDpFirmCodestr <> "" Then
                mcDpFirmCodestr = mcDpFirmCodestr & Chr(39)
                ' The random value is stored in the shared AppSetting key and appended after "=="
                ' before the whole list goes through EncryptSql; the encryption flag is also
                ' passed to GetSeekData below.
                If AppSetting.IS_ENCRYPTION_ON = 1.0 Then
                    AppSetting.PASSWORD_ENCR_KEY = Rnd()
                    mcDpFirmCodestr = mcDpFirmCodestr & "==" & AppSetting.PASSWORD_ENCR_KEY
                    Common.Logger.WriteLog(Common.LogCategory.Debug, "getdata - clsMaster.vb - GetText : " & mcDpFirmCodestr)
                    mcDpFirmCodestr = Common.CommonCryptoEngine.EncryptSql(mcDpFirmCodestr, Common.CommonCryptoEngine.KeyType.Sql)
                End If
                DtSeekName = db.GetSeekData(mcDpFirmCodestr, AppSetting.G_APP_CONNECSTRING, AppSetting.G_CONNECSTR_TIMEOUT, AppSetting.glUsername(0), strErrMsg, AppSetting.IS_ENCRYPTION_ON)
                If Not DtSeekName Is Nothing Then
                    ' Lookup settings are applied only when at least one row came back;
                    ' ShowDropDown Never and the hidden text editor mean the list opens through
                    ' the Space close-up key or the button, with auto-complete search.
                    If DtSeekName.Rows.Count > 0 Then
                        With lemfdpfirmedit.Properties
                            .DataSource = DtSeekName.DefaultView
                            .DisplayMember = "mcfirmcode"
                            .ValueMember = "mcfirmcode"
                            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                            .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                            .ShowPopupShadow = False
                            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                        End With
                    End If
                    DtSeekName.Dispose()
                End If
            End If
            DtSeekName = Nothing
        Catch exp As Exception
            AppSetting.FireErrorEvent(exp, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the picked DP firm to the shared client master and then moves focus on to the DP code
    ''' box; a blank lookup leaves both the stored code and the focus as they were.
    ''' </summary>
    Private Sub lemfdpfirmedit_Validated(sender As Object, e As EventArgs) Handles lemfdpfirmedit.Validated
        Try
            If lemfdpfirmedit.Text.ToString.Trim = "" Then Exit Sub
            AppSetting.objClientMaster.mcdpfirmcode = lemfdpfirmedit.EditValue

            ctxtMFDPCode.Focus()
        Catch ex As Exception
            AppSetting.FireErrorEvent(ex, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the firm filter list every time it gets focus, so rows changed in the grid since
    ''' the last build are picked up.
    ''' </summary>
    Private Sub leFirmFilter_GotFocus(sender As Object, e As EventArgs) Handles leFirmFilter.GotFocus
        leFirmFilter_HandleCreated(sender, e)
    End Sub
    ''' <summary>
    ''' Same steps as the DP firm lookup handler, but binds leFirmFilter; see the comments there for
    ''' how the quoted list is built.
    ''' </summary>
    Private Sub leFirmFilter_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFirmFilter.HandleCreated
        Try
            Dim mcFirmCodestr As String = ""
            Dim strErrMsg As String = ""
            Dim DtSeekName As DataTable
            Dim flgchkfirm As Boolean = False
            DtSeekName = Nothing
            mcFirmCodestr = ""
            Dim gridview As GridView = grVwMultifirmDetails
            ' Stops at the first blank firm code, as in the DP firm handler.
            For i As Integer = 0 To gridview.RowCount - 1
                If gridview.GetRowCellValue(i, "mcfirmcode").ToString().Trim() = "" Then
                    Exit For
                End If
                If gridview.GetRowCellValue(i, "isdefdp") = 1 Then
                    flgchkfirm = True
                    If mcFirmCodestr <> "" Then
                        mcFirmCodestr = mcFirmCodestr & Chr(39) & "," & Chr(39)
                    End If
                    mcFirmCodestr = mcFirmCodestr & ("" & Replace(gridview.GetRowCellValue(i, "mcfirmcode").ToString(), "'", "''") & "")
                End If
            Next
            gridview = Nothing
            If mcFirmCodestr <> "" Then
                mcFirmCodestr = mcFirmCodestr & Chr(39)
                ' The encryption path matches the DP firm handler: new random key in AppSetting,
                ' appended after "==", then EncryptSql.
                If AppSetting.IS_ENCRYPTION_ON = 1.0 Then
                    AppSetting.PASSWORD_ENCR_KEY = Rnd()
                    mcFirmCodestr = mcFirmCodestr & "==" & AppSetting.PASSWORD_ENCR_KEY
                    Common.Logger.WriteLog(Common.LogCategory.Debug, "getdata - clsMaster.vb - GetText : " & mcFirmCodestr)
                    mcFirmCodestr = Common.CommonCryptoEngine.EncryptSql(mcFirmCodestr, Common.CommonCryptoEngine.KeyType.Sql)
                End If
                DtSeekName = db.GetSeekData(mcFirmCodestr, AppSetting.G_APP_CONNECSTRING, AppSetting.G_CONNECSTR_TIMEOUT, AppSetting.glUsername(0), strErrMsg, AppSetting.IS_ENCRYPTION_ON)
                If Not DtSeekName Is Nothing Then
                    If DtSeekName.Rows.Count > 0 Then
                        With leFirmFilter.Properties
                            .DataSource = DtSeekName.DefaultView
                            .DisplayMember = "mcfirmcode"
                            .ValueMember = "mcfirmcode"
                            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                            .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                            .ShowPopupShadow = False
                            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                        End With
                    End If
                    DtSeekName.Dispose()
                End If
            End If
            DtSeekName = Nothing
        Catch exp As Exception
            AppSetting.FireErrorEvent(exp, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Skips the bank refresh only when the multi-firm grid has no data rows and no active filter
    ''' expression; if either is present, the bank fields are filled again from the bank grid.
    ''' </summary>
    Private Sub leFirmFilter_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles leFirmFilter.Validated
        Try
            If Not (grVwMultifirmDetails.DataRowCount = 0 AndAlso grVwMultifirmDetails.ActiveFilter.Expression.Equals(String.Empty)) Then
                Dim culpassname As String = TryCast(sender, TextEdit).Text.Trim()
                GetFirmFilterData(culpassname)
            End If
        Catch Ex As Exception
            AppSetting.FireErrorEvent(Ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Copies every bank grid row whose isdefault parses to 1 into the bank editors; the loop never
    ''' exits early, so with several default rows the last one wins.
    ''' </summary>
    Private Sub GetFirmFilterData(ByVal culpassname As String)
        Try

            If grConMFBankDetails.DataSource IsNot Nothing Then
                If grVwMFBankDetails.RowCount > 0 Then

                    Dim GetRowCount As Integer
                    For GetRowCount = 0 To grVwMFBankDetails.RowCount - 1
                        ' Val reads only the leading number of the text, so values such as "1" or
                        ' "1.0" count as default while an empty cell gives 0.
                        If Val(grVwMFBankDetails.GetRowCellValue(GetRowCount, "isdefault").ToString().Trim()) = 1 Then
                            lemfbankfirmedit.EditValue = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mcfirmcode")
                            lemfbankfirmedit.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mcfirmcode")
                            ' The chosen bank firm code is stored on the shared client master and
                            ' becomes an extra condition on the gccol25 and gccol25d lookups, with
                            ' quotes doubled, so firm X gives " and a.mcfirmcode='X' ".
                            AppSetting.objClientMaster.mcbankfirmcode = lemfbankfirmedit.EditValue
                            AppSetting.objClientMaster.SetRepoGridLookupEdit("gccol25", " and a.mcfirmcode='" & Replace(AppSetting.objClientMaster.mcbankfirmcode, "'", "''") & "' ")
                            AppSetting.objClientMaster.SetRepoGridLookupEdit("gccol25d", " and a.mcfirmcode='" & Replace(AppSetting.objClientMaster.mcbankfirmcode, "'", "''") & "' ")
                            Me.leMFbankname.EditValue = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbbankcode").ToString()
                            Me.leMFbankname.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "bankname").ToString()
                            ' Product code and name are filled from the row only when the client
                            ' master is not in edit mode, so an existing record keeps its product.
                            If Not AppSetting.objClientMaster.bIsEdit Then
                                Me.leMFbankproduct.EditValue = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbproductcode").ToString()
                                Me.leMFbankproduct.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "productname").ToString()
                            End If
                            ' Account type and POA flag use the same column for both EditValue and
                            ' Text, so the editor shows the stored code itself.
                            Me.leMFbankactype.EditValue = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbaccounttype").ToString()
                            Me.leMFbankactype.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbaccounttype").ToString()
                            Me.leMFbankpoa.EditValue = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbpoaflag").ToString()
                            Me.leMFbankpoa.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbpoaflag").ToString()
                            Me.leMFBankdefaultmode.EditValue = grVwMFBankDetails.GetRowCellValue(GetRowCount, "defaultdeliverymode").ToString().Trim()
                            Me.leMFBankdefaultmode.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "defaultdeliverymode").ToString().Trim()
                            Me.ctxtMFbankacno.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbaccountnumber").ToString()
                            Me.ctxtMFbankbrcode.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "mbbranchcode").ToString()
                            Me.ctxtMFbankmicr.Text = grVwMFBankDetails.GetRowCellValue(GetRowCount, "micr").ToString()
                        End If
                    Next GetRowCount


                End If
            End If
        Catch ex As Exception
            AppSetting.FireErrorEvent(ex, Nothing)
        End Try
    End Sub
End Class
