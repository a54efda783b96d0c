Imports System.Windows.Forms
Imports Xunit

' The POA category master with a quote in its code.
Partial Public Class CdslNsdlMastersTests
    ''' <summary>The POA category master: a category whose code holds a quote, saved and found again with Browse, shows its
    ''' name.</summary>
    <Fact>
    Public Sub PoaCategoryMasterBrowsesToACodeWithAQuote()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuLdPoaCategoryMaster", "FrmLdPOACategory", shown)
            PoaClick(screen, "Add")
            PoaMember(screen, "chkCboEditFirmNo").EditValue = "1"
            PoaMember(screen, "ctxtCategoryCode").Text = "Q'1"
            PoaMember(screen, "ctxtCategoryName").Text = "Quoted pledge"
            PoaMember(screen, "dtxtMaxPoaBenefit").Text = "1000"
            Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith("Saved Successfully."))

            PoaMember(screen, "ctxtCategoryName").Text = ""
            Dim found = PoaClick(screen, "Browse", "Q'1")
            Assert.True("Quoted pledge" = PoaMember(screen, "ctxtCategoryName").Text, String.Join("|", found))
        Finally
            PoaLeave(menu, "mnuLdPoaCategoryMaster")
            PoaRows("delete from ldbo.tblpoacategory where ccategorycode = 'Q''1'")
        End Try
    End Sub
End Class
