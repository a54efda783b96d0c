' Option Compare Text makes every string comparison below case-insensitive, so a product typed as
' "demat" still matches "DEMAT". Once a CDSL clearing member exchange is chosen, the handler
' checks it and then sets which controls are enabled from that exchange and the product text. It
' first clears and reloads the status lookups. It then sets up the exchange-specific fields, the
' BSDA flag, the joint holder groups and the guardian group.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Authentication
Imports EntityField = CCMService.Entity.Fields
Imports ValidatorField = CCMService.Common.Fields.ValidatorField
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports LDCCMAPPL.CustomeComponent
Imports CCMService.WebClient
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub LeCDSLClrMemExch(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Nothing runs while Form1.pipDefTaxState is empty.
        If Form1.pipDefTaxState = "" Then Exit Sub
        Try
            ' sender is an Object, so EditValue is read late-bound; an empty selection only shows
            ' a message.
            If sender.EditValue = "" Then XtraMessageBox.Show("Please select CDSL Clearing Member Exchange", "CDSL Clearing Member Exchange") : Exit Sub
            ' A failed ValidateEntry stops here, before any control is enabled.
            If Form1.ValidateEntry("CDSL", sender.EditValue, NameOf(lecdslclearingmemberexchid), "", "") = False Then Exit Sub
            lecdslcuststatus.Enabled = True
            lecdslcustsubstatus.Enabled = True
            ' Both status data sources are unbound before the two fn_ calls, so no list from an
            ' earlier exchange stays attached.
            lecdslcuststatus.Properties.DataSource = Nothing
            lecdslcustsubstatus.Properties.DataSource = Nothing
            fn_lacdslclientstatus(sender, e)
            fn_laboascname(sender, e)
            ' PIS matches here and again at the ICM/PIS check below, so it gets both sets of
            ' changes.
            If sender.EditValue.ToString = "IDM" Or sender.EditValue.ToString = "CDP" Or sender.EditValue.ToString = "PIS" Or sender.EditValue.ToString = "IDMPMS" Then
                Form1.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = True
                grConcdslboasnames.Enabled = True
                Me.grvwcdslboasnames.OptionsBehavior.Editable = True

                Form1.setCDSLGrids("FALSE")
            Else
                Form1.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                ntxtcdslclearingmembercorpid.Enabled = False
                ntxtcdslclearingmemberid.Enabled = False
                lecdslclearingmemberexchid.Enabled = False
            End If
            ' For ICM or PIS, the first mobile number and the SMS flag are reset, and the SMS and
            ' mobile fields become editable.
            If sender.EditValue.ToString = "ICM" Or sender.EditValue.ToString = "PIS" Then
                Me.ctxtcdslmobile1.Text = ""
                Me.chkcdslallwsms.CheckState = CheckState.Unchecked
                chkcdslallwsms.Enabled = True
                ctxtcdslmobile1.Enabled = True
                ctxtcdslmobile2.Enabled = True
                ctxtcdslmobile3.Enabled = True
            End If
            Dim GetProduct As String = ntxtcdslproduct.Text.ToString.Trim
            ' Only the listed products enable the BSDA flag; any other product disables it.
            If GetProduct = "DEMAT" OrElse GetProduct = "IDM2" OrElse GetProduct = "PMS" OrElse GetProduct = "NEITHER" OrElse GetProduct = "ICM" OrElse GetProduct = "PENSION" OrElse GetProduct = "MTF" OrElse GetProduct = "BSDA" OrElse GetProduct = "PIS" OrElse GetProduct = "3B" Then
                cmbcdslbsdaflag.Enabled = True
            Else
                cmbcdslbsdaflag.Enabled = False
            End If
            ' The joint holder groups are disabled for IDM, CDP, DPAPMS and BSDL and enabled
            ' otherwise.
            If ntxtcdslproduct.Text.Trim = "IDM" Or ntxtcdslproduct.Text.Trim = "CDP" Or ntxtcdslproduct.Text.Trim = "DPAPMS" Or ntxtcdslproduct.Text.Trim = "BSDL" Then
                grpcdslIIholderdetails.Enabled = False
                grpcdslIIIholderdetails.Enabled = False
            Else
                grpcdslIIholderdetails.Enabled = True
                grpcdslIIIholderdetails.Enabled = True
            End If
            ' An error in the guardian logic is logged here, and the enabling done above stays in
            ' effect.
            Try
                If Form1.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                    If pipGenDPconsts = 2 Or pipGenDPconsts = 3 Or pipGenDPconsts = 6 Or pipGenDPconsts = 7 Then
                        ' Unlike the checks above, this one compares the untrimmed text, so "IDM "
                        ' with a trailing space does not match "IDM" here.
                        If (ntxtcdslproduct.Text <> "DPAPMS" And ntxtcdslproduct.Text <> "BSDL") And (ntxtcdslproduct.Text <> "IDM" And ntxtcdslproduct.Text <> "CDP") And (ntxtcdslproduct.Text <> "PLEDGE" And ntxtcdslproduct.Text <> "PLEDGEREP") Then
                            Form1.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True
                        Else
                            Form1.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                        End If
                    End If
                End If
            Catch ex As Exception
                LogError(ex, Nothing)
            End Try
        Catch ex As Exception

            ' Errors are logged, and the controls keep whatever state they had reached.
            LogError(ex, Nothing)
        End Try

    End Sub


End Class
