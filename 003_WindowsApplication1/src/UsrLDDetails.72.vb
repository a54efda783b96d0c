' Mirrors values entered in this control's fields into matching fields on sibling detail controls
' reached through objClientEntry, so each value is typed once. Each handler runs on its field's
' Validated event and chooses targets from intClientType: 2 or 3 feeds loUsrCDSLDetails, 4 or 5
' feeds loUsrNSDLDetails, 6 or 7 feeds both, and any other value copies nothing. The two PAN
' handlers also prefill the first FATCA row in loUsrFATCADet when strProductCode equals
' Product_NSE. Copies run one way only, so a later edit made directly in a target field is
' overwritten the next time the source field validates. Option Compare Text makes every string
' comparison in these handlers case-insensitive.
Option Compare Text

Imports System.ServiceModel
Imports CCMService.Authentication
Imports CCMService.Entity
Imports DevExpress.Data.ODataLinq.Helpers
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit.API.Native

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' objClientEntry and the child controls it exposes must be assigned before any field here
    ''' validates, or these handlers throw a NullReferenceException.
    ''' </summary>
    Private Sub ctxtldshname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshname.Validated
        Select Case intClientType
            ' For types 2 and 3 this branch is empty, so the name reaches only loUsrNSDLDetails.
            Case 2, 3
            Case 4, 5
                ' Unlike the other handlers, the text is trimmed before copying, so "  ABC  "
                ' arrives as "ABC".
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshname.Text = ctxtldshname.Text.ToString().Trim()
            Case 6, 7
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshname.Text = ctxtldshname.Text.ToString().Trim()
        End Select
    End Sub

    ''' <summary>
    ''' AccessibleDescription is copied along with Text, so the target field carries the same
    ''' description value as this PAN field.
    ''' </summary>
    Private Sub ctxtldshpan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshpan.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ctxtcdslshpannumber.Text = ctxtldshpan.Text
                objClientEntry.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription = ctxtldshpan.Properties.AccessibleDescription
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshpan.Text = ctxtldshpan.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription = ctxtldshpan.Properties.AccessibleDescription
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslshpannumber.Text = ctxtldshpan.Text
                objClientEntry.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription = ctxtldshpan.Properties.AccessibleDescription
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshpan.Text = ctxtldshpan.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription = ctxtldshpan.Properties.AccessibleDescription
        End Select

        ' With a non-empty PAN under the NSE product, FATCA row 1 gets the PAN as tax payer ID,
        ' India as tax residence, and a cleared ID proof. Clearing the PAN skips this block, so
        ' values prefilled earlier remain.
        If strProductCode = objclsClientMaster.Product_NSE AndAlso ctxtldshpan.Text <> "" Then
            ' sender is typed Object, so Text is resolved late-bound at run time. It is
            ' ctxtldshpan itself because this handler serves only that control.
            objClientEntry.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Text
            ' EditValue and Text are both set, so the lookup's stored value and its displayed
            ' caption agree.
            objClientEntry.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = CCMConst.INDIA
            objClientEntry.loUsrFATCADet.leFatcaSHTaxResidence1.Text = CCMConst.Tax_Resi_Country_India
            ' Both EditValue and Text are reset, so no ID proof stays selected after a prefill.
            objClientEntry.loUsrFATCADet.leFatcaSHIDProof1.EditValue = ""
            objClientEntry.loUsrFATCADet.leFatcaSHIDProof1.Text = ""
        End If
    End Sub

    Private Sub ctxtldshaddress2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshaddress2.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ctxtcdslshaddress2.Text = ctxtldshaddress2.Text
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshaddr2.Text = ctxtldshaddress2.Text
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslshaddress2.Text = ctxtldshaddress2.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshaddr2.Text = ctxtldshaddress2.Text
        End Select
    End Sub

    ''' <summary>
    ''' Only types 2, 3, 6 and 7 receive the country. Types 4 and 5 copy nothing because no
    ''' loUsrNSDLDetails target is written.
    ''' </summary>
    Private Sub ctxtldshcountry_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshcountry.Validated
        Select Case intClientType
            Case 2, 3, 6, 7
                objClientEntry.loUsrCDSLDetails.lecdslshcountry.Text = ctxtldshcountry.Text
        End Select
    End Sub

    ''' <summary>
    ''' As with country, the state goes only to loUsrCDSLDetails, so types 4 and 5 leave their
    ''' targets untouched.
    ''' </summary>
    Private Sub leldshstate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldshstate.Validated
        Select Case intClientType
            Case 2, 3, 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslshstate.Text = leldshstate.Text
        End Select
    End Sub

    Private Sub leldshcity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldshcity.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ctxtcdslshcity.Text = leldshcity.Text
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshcity.Text = leldshcity.Text
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslshcity.Text = leldshcity.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshcity.Text = leldshcity.Text
        End Select
    End Sub

    ''' <summary>
    ''' The PIN is copied as raw text, with no trimming or format check here.
    ''' </summary>
    Private Sub ctxtldshpin_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshpin.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ctxtcdslshpincode.Text = ctxtldshpin.Text
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshpin.Text = ctxtldshpin.Text
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslshpincode.Text = ctxtldshpin.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshpin.Text = ctxtldshpin.Text
        End Select
    End Sub

    ''' <summary>
    ''' Mobile goes only to loUsrNSDLDetails, so types 2 and 3 copy nothing, while 6 and 7 still
    ''' fill the NSDL field.
    ''' </summary>
    Private Sub ctxtldshmobile_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshmobile.Validated
        Select Case intClientType
            Case 4, 5, 6, 7
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshmobile.Text = ctxtldshmobile.Text
                ' The description value travels with the number, as in the PAN handlers.
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription = ctxtldshmobile.Properties.AccessibleDescription
        End Select
    End Sub

    ''' <summary>
    ''' Follows the same type rule as the mobile handler: only 4 to 7 copy, and only into
    ''' loUsrNSDLDetails.
    ''' </summary>
    Private Sub ctxtldshemail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshemail.Validated
        Select Case intClientType
            Case 4, 5, 6, 7
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshemail.Text = ctxtldshemail.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlshemail.Properties.AccessibleDescription = ctxtldshemail.Properties.AccessibleDescription
        End Select
    End Sub

    ''' <summary>
    ''' Same routing as ctxtldshname_Validated, but the text is copied untrimmed.
    ''' </summary>
    Private Sub ctxtldthname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthname.Validated
        Select Case intClientType
            Case 2, 3
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthname.Text = ctxtldthname.Text
            Case 6, 7
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthname.Text = ctxtldthname.Text
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors ctxtldshpan_Validated for the ctxtldth fields, with the same type routing and
    ''' description copying.
    ''' </summary>
    Private Sub ctxtldthpan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthpan.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ctxtcdslthpannumber.Text = ctxtldthpan.Text
                objClientEntry.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription = ctxtldthpan.Properties.AccessibleDescription

            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthpan.Text = ctxtldthpan.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription = ctxtldthpan.Properties.AccessibleDescription
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslthpannumber.Text = ctxtldthpan.Text
                objClientEntry.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription = ctxtldthpan.Properties.AccessibleDescription
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthpan.Text = ctxtldthpan.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription = ctxtldthpan.Properties.AccessibleDescription
        End Select

        ' This block runs the same NSE prefill as the ctxtldsh PAN handler, but fills the TH FATCA
        ' fields instead.
        If strProductCode = objclsClientMaster.Product_NSE AndAlso ctxtldthpan.Text <> "" Then
            objClientEntry.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Text
            objClientEntry.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = CCMConst.INDIA
            objClientEntry.loUsrFATCADet.leFatcaTHTaxResidence1.Text = CCMConst.Tax_Resi_Country_India
            objClientEntry.loUsrFATCADet.leFatcaTHIDProof1.EditValue = ""
            objClientEntry.loUsrFATCADet.leFatcaTHIDProof1.Text = ""
        End If
    End Sub

    Private Sub ctxtldthaddress2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthaddress2.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ctxtcdslthaddress2.Text = ctxtldthaddress2.Text
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthaddr2.Text = ctxtldthaddress2.Text
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslthaddress2.Text = ctxtldthaddress2.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthaddr2.Text = ctxtldthaddress2.Text
        End Select
    End Sub

    ''' <summary>
    ''' For types 2, 3, 6 and 7 the country text is written into ctxtcdslthstate, which
    ''' leldthstate_Validated also writes. Whichever of the two fields validates last decides that
    ''' target's value.
    ''' </summary>
    Private Sub ctxtldthcountry_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthcountry.Validated
        Select Case intClientType
            Case 2, 3, 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslthstate.Text = ctxtldthcountry.Text
        End Select
    End Sub

    Private Sub leldthstate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldthstate.Validated
        Select Case intClientType
            Case 2, 3, 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslthstate.Text = leldthstate.Text
        End Select
    End Sub

    ''' <summary>
    ''' The city is copied through Text, so the target receives the displayed caption rather than
    ''' the lookup's EditValue.
    ''' </summary>
    Private Sub leldthcity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldthcity.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ctxtcdslthcity.Text = leldthcity.Text
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthcity.Text = leldthcity.Text
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ctxtcdslthcity.Text = leldthcity.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthcity.Text = leldthcity.Text
        End Select
    End Sub

    ''' <summary>
    ''' The CDSL target is ntxtcdslthpincode, a differently prefixed control than the
    ''' ctxtcdslshpincode used for the sh PIN, so a rename must follow that name.
    ''' </summary>
    Private Sub ctxtldthpin_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthpin.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ntxtcdslthpincode.Text = ctxtldthpin.Text
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthpin.Text = ctxtldthpin.Text
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ntxtcdslthpincode.Text = ctxtldthpin.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthpin.Text = ctxtldthpin.Text
        End Select
    End Sub

    ''' <summary>
    ''' Only types 4 to 7 copy the mobile number, and only into loUsrNSDLDetails, together with its
    ''' description value.
    ''' </summary>
    Private Sub ctxtldthmobile_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthmobile.Validated
        Select Case intClientType
            Case 4, 5, 6, 7
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthmobile.Text = ctxtldthmobile.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription = ctxtldthmobile.Properties.AccessibleDescription
        End Select
    End Sub

    ''' <summary>
    ''' The date moves as its displayed Text rather than as EditValue, so each target must accept
    ''' the same display format to hold the same date.
    ''' </summary>
    Private Sub ddpldthdob_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddpldthdob.Validated
        Select Case intClientType
            Case 2, 3
                objClientEntry.loUsrCDSLDetails.ddpcdslthdob.Text = ddpldthdob.Text
            Case 4, 5
                objClientEntry.loUsrNSDLDetails.ddpnsdlthdob.Text = ddpldthdob.Text
            Case 6, 7
                objClientEntry.loUsrCDSLDetails.ddpcdslthdob.Text = ddpldthdob.Text
                objClientEntry.loUsrNSDLDetails.ddpnsdlthdob.Text = ddpldthdob.Text
        End Select
    End Sub

    ''' <summary>
    ''' The last handler follows the mobile routing. Types 2 and 3 copy nothing, and types 4 to 7
    ''' fill only the NSDL email field and its description.
    ''' </summary>
    Private Sub ctxtldthemail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthemail.Validated
        Select Case intClientType
            Case 4, 5, 6, 7
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthemail.Text = ctxtldthemail.Text
                objClientEntry.loUsrNSDLDetails.ctxtnsdlthemail.Properties.AccessibleDescription = ctxtldthemail.Properties.AccessibleDescription
        End Select
    End Sub


End Class
