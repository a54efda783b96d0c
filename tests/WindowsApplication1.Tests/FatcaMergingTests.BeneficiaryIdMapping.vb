Imports Xunit

' Beneficiary ID Mapping (FrmbeneficiaryIDmapping.2.vb).
Partial Public Class FatcaMergingTests
    ''' <summary>
    ''' With Entire Branch unticked and no branch chosen, Save asks for the branch and maps nothing; a DP id left from
    ''' the firm chosen before is refused when the Dp ID box is left, and its DP code is cleared.
    ''' </summary>
    <Fact>
    Public Sub BeneficiaryIdMappingRefusesAnEmptyBranchAndADpIdOfAnotherFirm()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuBeneficiaryIDMapping", "FrmbeneficiaryIDmapping", shown:=shown)
        Dim screen = opened.Screen
        Dim mapped = Function() CLng(OtherMastersTests.Rows("select count(*) from tblbenidmapping where cfirmnumber = :a and trim(cbranchcode) = ''", "1").Rows(0)(0))
        Dim before = mapped()
        Try
            Control(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leExchange").EditValue = "NSE"
            Dim firm = Control(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lefirm")
            firm.EditValue = "1"
            Assert.Empty(Leave(firm))
            Dim dpid = Control(Of DevExpress.XtraEditors.GridLookUpEdit)(screen, "leGrDpId")
            dpid.EditValue = "1201090000099001"
            Assert.Empty(Leave(dpid))
            Control(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEntireBranchCode").Checked = False
            Assert.Equal({"Do You Want To Save", "Please Select Branch Code"}, Press(screen, "btnSave"))
            Assert.Equal(before, mapped())
            firm.EditValue = "2"
            Assert.Empty(Leave(firm))
            Assert.Equal({"Invalid DP Details"}, Leave(dpid))
            Assert.Equal("", Control(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtDpCode").Text)
        Finally
            OtherMastersTests.Leave(opened)
            If before = 0 Then ReportsTests.Execute("delete from tblbenidmapping where cfirmnumber = '1' and trim(cbranchcode) = ''")
        End Try
    End Sub
End Class
