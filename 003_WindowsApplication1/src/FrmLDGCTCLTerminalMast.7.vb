' Handles the entry events of the CTCL terminal master form: the firm, exchange and
' product-production lookups, and the order in which focus moves between fields. In Add or Edit
' mode, a blank firm or exchange cancels validation and shows a tooltip. The product-production
' list is loaded once, when its lookup control is created. Its query is filtered by firm number,
' normalized through ToSqlNumber. The mode in strCode is shared by the validators and the loader,
' and Option Compare Text makes its comparisons ignore case, so "edit" also matches "Edit".
Option Compare Text
Imports WindowsApplication1.clsLDParameter
Imports WindowsApplication1.ClsFuntionSystem
Imports CCMService.Common
Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Form mode text checked against "Add" and "Edit"; other values turn off the empty-field
    ''' checks.
    ''' </summary>
    Dim strCode As String
    Dim oToolTipCtrl As CCMToolTipCtrl
    ''' <summary>
    ''' Firm number used to filter the production list when the form is not in Edit mode.
    ''' </summary>
    Dim bonumber As String

    Private Sub txtfirmNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmboFirmNumber.Validating
        Try
            ' In Add or Edit mode an empty firm cancels validation, so focus stays on the combo
            ' until a firm is chosen.
            If CmboFirmNumber.Text.ToString = "" And (strCode = "Add" Or strCode = "Edit") Then
                oToolTipCtrl.ShowToolTip(CmboFirmNumber, "Firm number must not be empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            ErrorHandle(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Picking a firm moves the user straight on to the exchange lookup.
    ''' </summary>
    Private Sub CmboFirmNumber_EditValueChanged(sender As Object, e As EventArgs) Handles CmboFirmNumber.EditValueChanged
        leexchange.Focus()
    End Sub
    Private Sub CmboProductProduction_KeyDown(sender As Object, e As KeyEventArgs) Handles CmboFirmNumber.KeyDown
        ' The Space key opens the dropdown, so the list can be reached without the mouse.
        If e.KeyCode = Keys.Space Then
            CmboFirmNumber.ShowPopup()
        End If
    End Sub
    Private Sub CmboExchangeCode_KeyDown(sender As Object, e As KeyEventArgs) Handles leexchange.KeyDown
        If e.KeyCode = Keys.Space Then
            leexchange.ShowPopup()
        End If
    End Sub
    Private Sub Me_handlecreate() Handles LeProductProduction.HandleCreated
        Dim sSQL As String = ""

        Dim wheresql1 As String = ""
        Dim wheresql As String = ""
        Dim sNULL As String = ""
        Try
            ' The DataSource check makes this run only once, so the columns below are not added a
            ' second time if the handle is recreated.
            If LeProductProduction.Properties.DataSource Is Nothing Then
                sSQL += "select Code, CodeName from Sys0code_Common "
                sSQL += " where TypeCode ='PRODUCTION_PRODUCTION'"

                If CmboFirmNumber.Text <> "" Then

                    ' In Edit mode the firm comes from the combo's EditValue; in every other mode
                    ' it comes from bonumber.
                    If strCode = "Edit" Then
                        wheresql1 = String.Format("Boni={0}", ToSqlNumber(CmboFirmNumber.EditValue.ToString))

                    Else
                        wheresql1 = String.Format("Boni={0}", ToSqlNumber(bonumber.ToString))
                    End If
                    sSQL = sSQL & " and " & wheresql1 & ""
                End If
                ' For the SPLA database type, a random ccvalue condition is added and the SQL is
                ' encrypted before it reaches MySelect.
                If gsDbType = "SPLA" Then
                    gsRandomValue = CStr(Rnd())
                    sSQL = sSQL & " and ccvalue =" & gsRandomValue
                    Logger.WriteLog(LogCategory.DebugLog, "strSQl=" & sSQL)

                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<sql-encryption-key>")
                    Logger.WriteLog(LogCategory.DebugLog, "strSQlen=" & sSQL)
                End If

                With LeProductProduction.Properties
                    ' MySelect runs the query; its DefaultView becomes the list, shown by CodeName
                    ' with Code as the stored value.
                    .DataSource = MySelect(sSQL, gsDataSource, gsUserId, gsConnectParams(0), sNULL, gsDbType).DefaultView
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .ShowPopupShadow = False
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CodeName", 20, "CodeName"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 10, "Code"))
                    .DisplayMember = "CodeName"
                    .ValueMember = "Code"
                End With

            End If
        Catch ex As Exception
            ErrorHandle(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Turns text into a plain invariant-culture number for SQL. For example, " -12.50 " becomes
    ''' "-12.50", and decimal keeps the trailing zero. Thousands separators and exponents are not
    ''' allowed, so "1,200" throws; here that error is caught and passed to ErrorHandle.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal value As String) As String
        Dim number As Decimal = Decimal.Parse(value, System.Globalization.NumberStyles.AllowLeadingWhite Or System.Globalization.NumberStyles.AllowTrailingWhite Or System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture)
        Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub CmobProductProduction_KeyDown(sender As Object, e As KeyEventArgs) Handles LeProductProduction.KeyDown
        If e.KeyCode = Keys.Space Then
            LeProductProduction.ShowPopup()
        End If
    End Sub
    Private Sub txtLDCCTCLCode_validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtCTCLTerminalID.Validating
        ' Validating the terminal ID always moves focus to the client-code-beginning field.
        cTxtClientCodeBegning.Focus()
    End Sub


    Private Sub grdYCSDCNTRLDTL__Load(sender As Object, e As EventArgs) Handles grConCTCLTerminal.Load
        grConCTCLTerminal.Focus()

    End Sub

    Private Sub leexchange_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leexchange.ButtonClick

    End Sub

    Private Sub leexchange_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leexchange.Validating
        ' Uses the same rule as the firm combo: in Add or Edit mode a blank exchange keeps focus
        ' here until a value is entered.
        If leexchange.Text.ToString = "" And (strCode = "Add" Or strCode = "Edit") Then
            oToolTipCtrl.ShowToolTip(leexchange, "Service value code must not be empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Delegate Sub CallbackDelegate1()
    Private Delegate Sub CallbackDelegate2()
    Private Delegate Sub CallbackDelegate3()
    Private Delegate Sub CallbackDelegate4()
    Private Delegate Sub CallbackDelegate5()
    Private Delegate Sub CallbackDelegate6()
    Private Delegate Sub CallbackDelegate7()
    Private Delegate Sub CallbackDelegate8()
End Class
