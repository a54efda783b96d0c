Imports System.Windows.Forms
Imports Xunit

' The UN sanctioned list import screen as frmMenu opens it for the seeded user after the HO login. Needs an X display.
Partial Public Class FileImportTests
    ''' <summary>
    ''' Import UN sanctioned list: a path typed into the file box, with no file picked, goes by FTP and Import reads that
    ''' file (PK_DebarredXmlImport.SP_ReadXML) by its name and lists the firm's client whose name it lists.
    ''' </summary>
    <Fact>
    Public Sub DebarredImportReadsTheFileWhosePathIsTyped()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("MnuDebarredFileImport", "FrmDalvezoImpDebarred", shown)
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "unlist1467.xml")
        Try
            IO.File.WriteAllText(file, "<CONSOLIDATED_LIST><INDIVIDUALS>" &
                "<INDIVIDUAL><DATAID>6908001</DATAID><FIRST_NAME>RAVI</FIRST_NAME><SECOND_NAME>KUMAR</SECOND_NAME><THIRD_NAME>SHARMA</THIRD_NAME></INDIVIDUAL>" &
                "</INDIVIDUALS></CONSOLIDATED_LIST>")
            Field(Of DevExpress.XtraEditors.ButtonEdit)(screen, "butedit_ImportFile").Text = file
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Import").PerformClick())
                Assert.Contains("unlist1467.xml", ftp.Received)
            End Using
            Assert.Equal({"1 listed individual(s) read"}, shown)
            Dim found = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "GrConDalvezoImport").DataSource, DataTable)
            Assert.Equal({"6908001:UN1466"}, found.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r("DATAID"), r("Client Code"))).ToArray())
        Finally
            IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
