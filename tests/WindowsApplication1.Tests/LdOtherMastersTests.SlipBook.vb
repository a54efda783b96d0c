Imports System.Windows.Forms
Imports Xunit

' The slip book screen.
Partial Public Class LdOtherMastersTests
    ''' <summary>The slip book grid's first row shows its book when the user comes back to it from another row
    ''' (FrmLDSlipBookDetails.3.vb).</summary>
    <Fact>
    Public Sub SlipBookGridsFirstRowShowsItsBook()
        Dim menu = LoggedInMenu()
        ReportsTests.Execute("insert into tblslipbook (cfirmnumber, cbooktype, cslipbook, nbooknumber, nstartslipnumber, nendslipnumber, nentriesallowed, nused, ntotalpages, cexchcode) values ('1', 'N', 'SPEED POST BOOK', 9, 1, 50, 1, 0, 0, 'BSE')")
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Open(menu, "mnuSlipBookDetails", shown)
            Assert.Empty(shown)
            Dim books As DevExpress.XtraGrid.Views.Grid.GridView = Member(screen, "grVwSlipBookDetails")
            Dim book = Function(r As Integer) CStr(books.GetRowCellValue(r, "Slip Book")) & " " & CStr(books.GetRowCellValue(r, "Book Number"))
            Dim shownBook = Function() CStr(Member(screen, "CmbBookType").Text) & " " & CStr(Member(screen, "cTxtBookNumber").Text)
            Answering(Sub() books.FocusedRowHandle = 1, "OK")
            Assert.Equal(book(1), shownBook())
            Answering(Sub() books.FocusedRowHandle = 0, "OK")
            Assert.Equal(book(0), shownBook())
        Finally
            CloseAll(menu)
            ReportsTests.Execute("delete from tblslipbook where cslipbook = 'SPEED POST BOOK' and nbooknumber = 9")
        End Try
    End Sub
End Class
