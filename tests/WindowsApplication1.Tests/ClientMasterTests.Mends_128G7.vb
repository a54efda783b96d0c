Imports System.Windows.Forms
Imports Xunit

' The KRA tab of the client master (group 128G7's mends).
Partial Public Class ClientMasterTests
    ''' <summary>Leaving the first holder's occupation at OTHERS frees the other-occupation box for its text
    ''' (UsrKRADetails.16); another occupation, such as agriculture, locks it again.</summary>
    <Fact>
    Public Sub KraOccupationOthersFreesTheOtherOccupationBox()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            ShowTab(screen, "tbpgkradetails")
            Dim occupation = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkraoccupation")
            Dim other = Field(screen, "loUsrKRADetails", "ctxtfhkraoccupationother")
            Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType").EditValue = 2
            occupation.EditValue = "08"
            Assert.Equal("OTHERS", occupation.Text)
            Assert.Empty(Leave(occupation))
            Assert.True(other.Enabled)
            occupation.EditValue = "04"
            Assert.Empty(Leave(occupation))
            Assert.False(other.Enabled)
        Finally
            Close(screen, menu)
        End Try
    End Sub
End Class
