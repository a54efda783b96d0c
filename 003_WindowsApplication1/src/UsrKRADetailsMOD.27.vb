' Checks a declaration date against master data and filters keystrokes in many KRA text fields.
' The date handler builds a filter clause, encrypts it for the KRA form, queries through
' DataAccess and cancels validation when the stored dates fail the check. The key handler sends
' each character through one shared custom validation rule. Both handlers log exceptions instead
' of rethrowing them.
Option Compare Text
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Windows.Forms
Imports System.ComponentModel
Imports CCMService.Common

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "ValidateControls"

#End Region
    Private Sub ddpkycDeclarationDate_Validating(sender As Object, e As CancelEventArgs) Handles ddpkycDeclarationDate.Validating
        Try
            Dim sKyc As String = ""

            ' Validation is skipped when the address-verified setting is empty or the editor has
            ' no value. Option Compare Text makes these checks case-insensitive.
            If clsGlobal.KycSettings.gsAddressVerifiredStatus = "" Or sender.EditValue.ToString = "" Then
                Exit Sub
            End If
            sKyc = ""
            ' Single quotes are doubled so the editor text can sit inside the SQL string literal.
            sKyc = sKyc & " where BARCODE='" & Replace(ddpkycDeclarationDate.Text, "'", "''") & "'"
            ' Only the KRA form appends the PANNO condition and encrypts the clause. Other forms
            ' send the plain clause.
            If clsGlobal.gFormName = "KRA" Then

                clsGlobal.PanApplNo = CStr(Rnd())
                sKyc = sKyc & "  and PANNO='" & clsGlobal.PanApplNo
                Logger.WriteLog(LogCategory.AuditTrail, "Query: " & sKyc)
                sKyc = CommonCryptoEngine.EncryptSql(sKyc, "KRA001")
                Logger.WriteLog(LogCategory.AuditTrail, "Encrypted query: " & sKyc)
            End If

            Dim dtSeldata As DataTable
            Dim sDecres As String = ""

            dtSeldata = DataAccess.MasterSelectData(sKyc, clsGlobal.gfilterkey, clsGlobal.gFilterText, clsGlobal.gGOauthToken(0), sDecres, clsGlobal.gFormName)
            ' Only the first returned row is checked. If both columns hold the same day, the >=
            ' test holds and the date is rejected. An empty result throws, the exception is
            ' logged, and the date is accepted.
            If CDate(dtSeldata.Rows(0)("Deffered")) >= CDate(dtSeldata.Rows(0)("DeffInitialized")) Then
                Dim dr As DialogResult = XtraMessageBox.Show("The declaration date is not valid.", "Validation")
                ' Setting e.Cancel keeps focus in the editor until a valid date is entered.
                e.Cancel = True


                sender.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            clsGlobal.SaveErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves every listed field. Each field's Tag picks its rule.
    ''' </summary>
    Private Sub KRAControls_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtshlnameaspan.KeyPress, ctxtshmnameaspan.KeyPress, ctxtshfnameaspan.KeyPress, ctxtfhlnameaspan.KeyPress, ctxtfhmnameaspan.KeyPress, ctxtfhfnameaspan.KeyPress,
        ctxtthlnameaspan.KeyPress, ctxtthmnameaspan.KeyPress, ctxtthfnameaspan.KeyPress, ctxtDeclarationplace.KeyPress, ctxtIPVEMPCode.KeyPress, ctxtIPVBranch.KeyPress, ctxtTaxIdNumber.KeyPress,
        ctxtkra2PlaceofBirth.KeyPress, ctxtkra3PlaceofBirth.KeyPress, ctxtkra1PlaceofBirth.KeyPress, ctxtthkrapfrstateother.KeyPress, ctxtfhkraoccupationother.KeyPress, ctxtfhkraadharno.KeyPress, ctxtfhkraentity.KeyPress,
        ctxtfhkraincorpoplace.KeyPress, ctxtfhkraincorpootherinfo.KeyPress, ctxtfhkraPFRrefid.KeyPress, ctxtfhkracomstatuscommotherdet.KeyPress, ctxtfhkraapplno.KeyPress, ctxtfhkracorrrefid.KeyPress, ntxtfhkranetworth.KeyPress,
        ctxtthkracorrstateother.KeyPress
        Try
            Dim cValidationRule As clsValidate.CustomValidationRule
            cValidationRule = New clsValidate.CustomValidationRule()
            ' A control with no Tag throws here, and the error is logged.
            Dim stringvalidate As Boolean = cValidationRule.Validate(sender, e.KeyChar, CStr(sender.Tag.ToString & ""), "Text", False)
            If Not stringvalidate Then
                ' Replacing the character drops the rejected keystroke.
                e.KeyChar = ""
            End If
        Catch ex As Exception
            clsGlobal.SaveErrorLog(ex, Nothing)
        End Try
    End Sub
End Class
