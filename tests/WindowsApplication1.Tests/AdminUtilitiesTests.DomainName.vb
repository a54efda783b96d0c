Imports System.Windows.Forms
Imports Xunit

' The e-mail domain screen (FrmDomainName.2).
Partial Public Class AdminUtilitiesTests
    ''' <summary>Runs the program's LD_Execute or LD_Scalar on the test's own rows; a failure fails the test.</summary>
    Private Shared Function Sql(method As String, text As String) As String
        Dim result = CStr(GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod(method, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Nothing, {text}))
        Assert.False(result IsNot Nothing AndAlso result.StartsWith("01"), result)
        Return result
    End Function

    ''' <summary>Deleting the only stored domain name clears the box: the name just deleted is not left shown as if it
    ''' were stored. The stored names are set aside for the test and put back after it.</summary>
    <Fact>
    Public Sub DeletingTheLastDomainNameClearsTheBox()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Dim stored As String = Nothing
        Try
            stored = Sql("LD_Scalar", "select string_agg(cdomainname, '~') from tbldomain")
            Sql("LD_Execute", "delete from tbldomain")
            Dim domain = Open(Of WindowsApplication1.FrmDomainName)(menu, "mnuDomainname")
            Dim box = CType(Member(domain, "ctxtDomainname"), Control)
            LoginTests.Answering(Sub() Toolbar(domain, "Add"))
            box.Text = "one.example.com"
            Assert.Contains("Records Inserted Successfully", AnsweringYes(Sub() Toolbar(domain, "Save")))
            Assert.Contains("Records deleted Successfully", AnsweringYes(Sub() Toolbar(domain, "Delete")))
            Assert.Equal("", box.Text)
        Finally
            If stored IsNot Nothing Then
                Sql("LD_Execute", "delete from tbldomain")
                For Each name In stored.Split("~"c)
                    Sql("LD_Execute", "insert into tbldomain (cdomainname) values ('" & name.Replace("'", "''") & "')")
                Next
            End If
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub
End Class
