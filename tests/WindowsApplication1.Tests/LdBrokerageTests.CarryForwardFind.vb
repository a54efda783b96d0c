Imports System.Windows.Forms
Imports Xunit

Partial Public Class LdBrokerageTests
    ''' <summary>The carry forward brokerage's Find on its minimum brokerage (LD-Min Brok) searches the master's NBROKMIN
    ''' and lists the code that has the minimum typed.</summary>
    <Fact>
    Public Sub CarryForwardBrokerageIsFoundByItsMinimumBrokerage()
        LogIn()
        ReportsTests.Execute("insert into zensatro.tblcarryfwdbrokmaster values ('1', 'CF9', 'CARRY NINE', 7.25, 'N')")
        Dim menu As WindowsApplication1.frmMenu = Nothing, screen As Form = Nothing, found = -1, searched = False
        Try
            screen = OpenedAfterLogIn("mnucarryBrok", menu)
            OtherMastersTests.Doing(Sub() Click(Toolbar(screen), "Find"),
                                    first:=Function(f)
                                               If f.GetType().Name <> "frmCommonSearch" Then Return False
                                               If searched Then Return True
                                               searched = True
                                               OtherMastersTests.Member(Of Control)(f, "leSearchFiled").Text = "LD-Min Brok"
                                               OtherMastersTests.Member(Of Control)(f, "leSerachType").Text = "="
                                               OtherMastersTests.Member(Of Control)(f, "ctxtSreachText").Text = "7.25"
                                               ' Clicked after this tick, so that a message the search shows on the way is answered too.
                                               f.BeginInvoke(New MethodInvoker(Sub()
                                                                                   OtherMastersTests.Member(Of DevExpress.XtraEditors.SimpleButton)(f, "cmdGo").PerformClick()
                                                                                   found = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "grvwSearch").RowCount
                                                                                   f.Close()
                                                                               End Sub))
                                               Return True
                                           End Function)
            Assert.Equal(1, found)
        Finally
            If screen IsNot Nothing Then Close(screen, menu)
            ReportsTests.Execute("delete from zensatro.tblcarryfwdbrokmaster where cbrokcode = 'CF9'")
        End Try
    End Sub
End Class
