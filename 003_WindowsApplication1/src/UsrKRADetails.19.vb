' Blanks the document number, date and place fields on the detail control reached through
' MainScreen.loUsrLDDetails, reading two lookups on this control to decide whether the passport
' expiry date is cleared too. The work runs in a single Try block that hands any exception to
' ShowError. Option Compare Text makes every = and <> string comparison in this file
' case-insensitive.
Option Compare Text

Imports System.Security.Cryptography
Imports DevExpress.Pdf
Imports System.Math
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraRichEdit
Imports System.Drawing.Printing
Imports DevExpress.XtraSpellChecker

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Each field is emptied by setting its Text to String.Empty, in a fixed order. The passport
    ''' expiry date is the only field whose clearing depends on the state of this control.
    ''' </summary>
    Private Sub ClearProofDetails()
        Try
            ' If an assignment throws, for example because loUsrLDDetails is Nothing, the
            ' remaining fields are skipped and the ones already blanked stay blank.
            MainScreen.loUsrLDDetails.ctxtldpassportnumber.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldpassportissueddate.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldplaceofissueofpassport.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtlddrivinglicensenumber.Text = String.Empty
            MainScreen.loUsrLDDetails.ddplddrivinglicenseissueddate.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtlddrivinglicenseplaceofissue.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldbankstmtdt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldvoterid.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldvoteridissueddate.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtvoteridissuedplace.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldrationcardno.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldrationcardissueddate.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldrationcardissuedplace.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldregdleaseno.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldregdleasedt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldregdleaseplace.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldsalesagreementno.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldsaleagreementdt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldsaleagreementplace.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldsctymainbillno.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldsocietymainbilldt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldsocietyname.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldinsuranceconame.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldinsurancepremiumdt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldinsurancepolicyno.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldtelephonebillno.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldtelephonebilldt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldteleserviceprovider.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldelectricitybillno.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpelectricitybilldt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldeleserviceprovider.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldgasbillno.Text = String.Empty
            MainScreen.loUsrLDDetails.ddpldgasbilldt.Text = String.Empty
            MainScreen.loUsrLDDetails.ctxtldgasserviceprovider.Text = String.Empty

            ' Under Option Compare Text this comparison ignores case, so any casing of the
            ' placeholder counts as unset. And evaluates both sides, and a Nothing EditValue on
            ' either lookup reads as an empty string.
            If Convert.ToString(lefhkracorraddressproof.EditValue).Trim <> "-Select-" And Convert.ToString(lefhkraPFRAddproof.EditValue).Trim <> "-Select-" Then
                ' The expiry date is cleared only when both lookups hold a real choice. If either
                ' lookup still reads "-Select-", or " -select- " before Trim, the old expiry date
                ' is kept. For example, when the correspondence proof is "-Select-" and the PFR
                ' proof is set, the date survives.
                MainScreen.loUsrLDDetails.ddpldpassportexpirydate.Text = String.Empty

            End If

        Catch ex As Exception
            ' The exception is passed on with Nothing as the second argument and is not rethrown,
            ' so the caller carries on as if the clearing had finished.
            ShowError(ex, Nothing)
        End Try
    End Sub

End Class
