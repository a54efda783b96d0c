' Handles two events on this general-information control, both steering other detail panels
' reached through objatsgcdsl. The last-name Validating handler does work only when
' objatsgcdsl.strClientSearch is non-empty. It can cancel validation to keep focus, attach a
' not-blank rule, and load and seed the CDSL holder grid through GOCL.LOADGRID. It also copies the
' last name into LD last-name boxes. The minor-flag handler switches guardian and nominee groups
' on and off by intClientTypeVC. Option Compare Text makes every = and <> string test here,
' including those against mysMyLoader values, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports DevExpress.XtraLayout
Imports CCMService.Common
Imports CCMService.Common.Utilities
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraLayout.Utils


Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub ctxtGenlastname_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenlastname.Validating
        Dim lodt As DataTable
        Dim losqlstring As String = String.Empty

        Try
            ' With an empty client search string the handler does nothing and validation passes.
            If objatsgcdsl.strClientSearch <> "" Then
                ' The name is trimmed, so a value of only spaces counts as blank; setting e.Cancel
                ' keeps focus in the box.
                If mysMyLogic(16) = mysMyLoader(1099793) Then
                    If ctxtGenlastname.Text.Trim() = "" Then
                        XtraMessageBox.Show(mysMyLoader(1383134), Me.Text)
                        ctxtGenlastname.Focus()
                        e.Cancel = True
                        Return
                    End If
                End If
                ' For account type 1, outside three mysMyLogic(16) values, this only attaches an
                ' IsNotBlank rule to DxValidationProvider1. It does not validate now, and it runs
                ' again on every pass.
                If objatsgcdsl.leAcType.EditValue = 1 Then
                    If mysMyLogic(16) <> mysMyLoader(985802) And mysMyLogic(16) <> mysMyLoader(1383179) And mysMyLogic(16) <> mysMyLoader(1379820) Then
                        Dim loVR As ConditionValidationRule = New ConditionValidationRule()
                        loVR.ConditionOperator = ConditionOperator.IsNotBlank
                        loVR.ErrorText = mysMyLoader(1372631)
                        DxValidationProvider1.SetValidationRule(ctxtGenlastname, loVR)
                    End If

                End If

                ' SetLdDetails is called on every pass that gets here, whatever the account type.
                objatsgcdsl.SetLdDetails(mysMyLoader(1374365))

                ' The grid is loaded only for account types 2, 3, 6 and 7. The VB Or operators
                ' evaluate every comparison.
                If objatsgcdsl.leAcType.EditValue = 2 Or objatsgcdsl.leAcType.EditValue = 3 Or objatsgcdsl.leAcType.EditValue = 6 Or objatsgcdsl.leAcType.EditValue = 7 Then
                    Dim lssql As String = String.Empty
                    lssql = mysMyLoader(1383188)
                    ' When gvnMYDB is 1, a Rnd value (at least 0, below 1) is appended after a
                    ' loaded separator. The plain statement is logged at debug level, and only
                    ' then is it encrypted with a loaded key.
                    If gvnMYDB = 1 Then
                        Mynumber = Rnd()
                        lssql = lssql & mysMyLoader(38018) & Mynumber
                        Logger.WriteLog(LogCategory.Debug, mysMyLoader(38023) & lssql)
                        lssql = CommonCryptoEngine.EncryptSql(lssql, mysMyLoader(38056))
                    End If
                    lodt = GOCL.LOADGRID(lssql, gstrSOURCEWISEDSN, gstrUSERID, gstrMLPD(0), losqlstring, gvnMYDB)
                    With objatsgcdsl.loUsrCDSLDetails.grvwcdslholder
                        ' Editing is switched on only while row 0 is filled with a fixed value and
                        ' the trimmed client name. It is then switched back off, so the user
                        ' cannot edit the grid.
                        objatsgcdsl.loUsrCDSLDetails.grConcdslholder.DataSource = lodt.DefaultView
                        .OptionsBehavior.Editable = True
                        .SetRowCellValue(0, mysMyLoader(1383338), mysMyLoader(38015))
                        .SetRowCellValue(0, mysMyLoader(1374388), objatsgcdsl.ctxtclientname.Text.Trim())
                        .OptionsBehavior.Editable = False
                    End With

                    ' The length test uses the untrimmed text, so trailing spaces count: 18
                    ' letters plus 3 spaces (21) is rejected. It runs after the grid has been
                    ' filled, and the grid keeps those values when the name is rejected.
                    If ctxtGenlastname.Text.Length > 20 Then
                        Dim lodr As DialogResult = XtraMessageBox.Show(mysMyLoader(1383357), Me.Text)
                        Dim lob As Boolean = ctxtGenlastname.Focus()
                        e.Cancel = True
                        Return
                    End If

                End If

                lodt = Nothing

                ' The copy to the LD panel is trimmed, for three mysMyLogic(16) values.
                If mysMyLogic(16) = mysMyLoader(1379802) Or mysMyLogic(16) = mysMyLoader(1379811) Or mysMyLogic(16) = mysMyLoader(1379820) Then
                    objatsgcdsl.loUsrLDDetails.ctxtldindividuallastname.Text = ctxtGenlastname.Text.Trim()
                End If

                ' sender is late-bound, so Parent.Text is resolved at run time.
                If sender.Parent.Text <> "" Then
                    If mysMyLogic(16) = mysMyLoader(1383428) Then
                        If intClientTypeVC = 1 Or intClientTypeVC = 3 Or intClientTypeVC = 5 Then
                            ' Unlike the copy above, this one writes the untrimmed text. It goes
                            ' to FrmClientMaster_New's LD panel, and only for client types 1, 3
                            ' and 5.
                            FrmClientMaster_New.loUsrLDDetails.ctxtldindividuallastname.Text = ctxtGenlastname.Text
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Exceptions are only logged, and e.Cancel is not set for them, so focus is not held
            ' on an exception.
            LogErrorMessage(ex, Nothing)
        End Try

    End Sub

    Private Sub chkGenclminorflag_CheckStateChanged(sender As Object, e As EventArgs) Handles chkGenclminorflag.CheckStateChanged

        Try
            ' When checked, types 2, 3, 6 and 7 take the first branch and types 4 and 5 the
            ' second. Any other type changes nothing.
            If Me.chkGenclminorflag.CheckState = CheckState.Checked Then
                If intClientTypeVC = 3 Or intClientTypeVC = 2 Or intClientTypeVC = 6 Or intClientTypeVC = 7 Then
                    ' The CDSL guardian group stays disabled while the customer status text
                    ' matches any of three loaded values.
                    If (objatsgcdsl.loUsrCDSLDetails.lecdslcuststatus.Text = mysMyLoader(1321833) Or objatsgcdsl.loUsrCDSLDetails.lecdslcuststatus.Text = mysMyLoader(1103545) Or objatsgcdsl.loUsrCDSLDetails.lecdslcuststatus.Text = mysMyLoader(1383437)) Then
                        objatsgcdsl.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                    Else
                        objatsgcdsl.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True
                    End If
                    If intClientTypeVC = 6 Or intClientTypeVC = 7 Then
                        objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True

                        ' Setmandatory sits inside the loop, so the same two controls are marked
                        ' once per non-spacer item. If the group has only spacer items, it is
                        ' never called.
                        For Each item In objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items
                            If Not TypeOf item Is EmptySpaceItem Then
                                item.Control.Enabled = True
                                objatsgcdsl.Setmandatory(mysMyLoader(1383450), objatsgcdsl.loUsrNSDLDetails.ctxtnsdlnmguardianname)
                                objatsgcdsl.Setmandatory(mysMyLoader(1383450), objatsgcdsl.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1)
                            End If
                        Next
                    End If

                    ' The CDSL nominee group is disabled for 2, 3, 6 and 7. Type 7 also disables
                    ' the NSDL and LD nominee groups, while type 6 leaves them as they are.
                    objatsgcdsl.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = False
                    If intClientTypeVC = 7 Then
                        objatsgcdsl.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = False
                        objatsgcdsl.loUsrLDDetails.grpldnomineedetails.Enabled = False
                    End If
                ElseIf intClientTypeVC = 4 Or intClientTypeVC = 5 Then
                    objatsgcdsl.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = False
                    ' This branch admits only 4 and 5, so only type 5 disables the LD nominee
                    ' group here.
                    If intClientTypeVC = 5 Or intClientTypeVC = 7 Then
                        objatsgcdsl.loUsrLDDetails.grpldnomineedetails.Enabled = False
                    End If

                    objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True
                    For Each item In objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items
                        If Not TypeOf item Is EmptySpaceItem Then
                            item.Control.Enabled = True
                            objatsgcdsl.Setmandatory(mysMyLoader(1383450), objatsgcdsl.loUsrNSDLDetails.ctxtnsdlnmguardianname)
                            objatsgcdsl.Setmandatory(mysMyLoader(1383450), (objatsgcdsl.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1))
                        End If
                    Next
                End If
            Else
                ' When unchecked, the nominee groups are re-enabled per type. Types 2 and 3 leave
                ' the NSDL guardian group untouched.
                If intClientTypeVC = 3 Or intClientTypeVC = 2 Then
                    objatsgcdsl.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                    objatsgcdsl.loUsrLDDetails.grpldnomineedetails.Enabled = True
                    objatsgcdsl.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True
                ElseIf intClientTypeVC = 4 Or intClientTypeVC = 5 Then
                    objatsgcdsl.loUsrLDDetails.grpldnomineedetails.Enabled = True
                    objatsgcdsl.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = True
                    objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False

                    ' Both the group and each non-spacer control are disabled, so the controls
                    ' stay off even if the group is later re-enabled.
                    For Each item In objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items
                        If Not TypeOf item Is EmptySpaceItem Then
                            item.Control.Enabled = False
                        End If
                    Next
                ElseIf intClientTypeVC = 6 Or intClientTypeVC = 7 Then
                    objatsgcdsl.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                    objatsgcdsl.loUsrLDDetails.grpldnomineedetails.Enabled = True
                    objatsgcdsl.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = True
                    objatsgcdsl.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True

                    objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False
                    For Each item In objatsgcdsl.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items
                        If Not TypeOf item Is EmptySpaceItem Then
                            item.Control.Enabled = False
                        End If
                    Next

                End If
            End If

        Catch ex As Exception
            ' An exception part-way through leaves the groups as far as they had been changed, and
            ' it is only logged.
            LogErrorMessage(ex, Nothing)
        End Try

    End Sub

End Class
