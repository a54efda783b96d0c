Imports System.Windows.Forms
Imports Xunit

' The import screen frmImpData as frmMenu's import items open it for the seeded user after the HO login.
' Needs an X display.
Public Class ImportTests
    ''' <summary>Each import item opens the screen in the menu window, handing it the option of its import.</summary>
    <Theory>
    <InlineData("mnuIMPKRA", "KRA Response")>
    <InlineData("mnuImpdpb9", "BO Details DPS9")>
    <InlineData("mnuCDSLImpPin", "CDSL PIN Master (CD12)")>
    <InlineData("mnuImpLDclosure", "LD Closure Date")>
    <InlineData("mnuImportDebarred", "Debarred")>
    <InlineData("MnuCDSLChargesVar", "CdslCharges")>
    <InlineData("mnuImpNSDlChg", "NsdlCharges")>
    <InlineData("mnuBulkDealerCodeImport", "Bulk Dealer Code Import")>
    <InlineData("mnuUCCResponseImport", "UCC Response")>
    <InlineData("mnuBulkCallconfirmation", "Bulk Call Confirmation")>
    <InlineData("mnuBulkTerminalUp", "Bulk Terminal Code Import")>
    <InlineData("mnuDPS9ClientImport", "DPS9 Client Import")>
    <InlineData("mnuimpcdslcd11", "CDSL CM Details (CD 11)")>
    <InlineData("mnuNSDLClientImport", "NSDL Client Import")>
    <InlineData("mnuFatcaPoaGurImport", "Import Fatca Poa Guardian")>
    <InlineData("mnubulkuserdefinedimport", "Bulk Userdefined Data")>
    <InlineData("mnuimputi90fieldsdata", "Import 90 fields")>
    <InlineData("mnuimputiAUMFile", "Import DP AUM File")>
    <InlineData("mnuimputicdddata", "Import CDD Details")>
    <InlineData("mnuKRAstatusUpdate", "KRA Status Update")>
    <InlineData("mnuUCCmismatch", "UCC Mismatch Details")>
    <InlineData("mnuimpNSDLCorporateSign", "NSDL Corporate Signatory Import")>
    <InlineData("mnuNachImp", "NACH IMPORT")>
    <InlineData("mnuPANReconimport", "PAN Reconciliation Import")>
    <InlineData("mnuBank", "MICR-BankDetails(UTI)")>
    <InlineData("mnuCDSLImpBank", "BankDetails")>
    <InlineData("mnuMasterPOADPA5", "POA Setup Details")>
    <InlineData("mnuMasterPOADPE4", "POA Setup Details")>
    <InlineData("mnuImpDPA5", "BO Details DPA5")>
    <InlineData("mnuImoDPE4", "BO Details DPE4")>
    <InlineData("mnuNsdlImpMaster", "NSDL BO Response")>
    <InlineData("mnuPOALink", "POA Link Details")>
    <InlineData("mnuimpInstaBOID", "Import Insta BO ID")>
    <InlineData("mnucvlkradetails", "Import CVL KRA Details")>
    <InlineData("mnuImportBulkUID", "Import Bulk UID Details")>
    <InlineData("mnuImpUTIuidFile", "Import UTI Aadhar File")>
    <InlineData("mnuPANReconciliation", "PAN Reconciliation Import")>
    <InlineData("mnuImpUTIBulkDematPOA", "Bulk Demat POA Import")>
    <InlineData("mnuImpNACHResponse", "NACH Import Response")>
    <InlineData("mnuDPSchemeDetails", "Import DP Scheme Details")>
    <InlineData("mnuImpStampDutyDetails", "Stamp Duty Details Import")>
    <InlineData("mnuImpUTIRelIDBankFile", "Import REL ID/Bank Status File")>
    Public Sub ImportItemOpensTheScreenWithItsOption(item As String, chosen As String)
        Dim menu = OtherMastersTests.LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
        ' An item's handler disables it, or the item of a kindred import; the test gives them back, as the screen's Close does.
        Dim enabled = OtherMastersTests.Buttons(menu).Where(Function(b) b.Enabled).ToList()
        Dim waiting = Function() Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)().Where(Function(f) f.Visible).ToList()
        Dim waitedBefore = waiting()
        OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(menu).Single(Function(b) b.Name = item).PerformClick())
        Dim screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmImpData)().Single(Function(f) Not f.IsDisposed)
        Try
            Assert.True(screen.Visible)
            ' The wait window its constructor shows is gone once it has loaded.
            Assert.Empty(waiting().Except(waitedBefore))
            Assert.Equal(chosen, screen.pcImpexpOption)
        Finally
            screen.Dispose()
            enabled.ForEach(Sub(b) b.Enabled = True)
        End Try
    End Sub
End Class
