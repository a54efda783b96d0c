Imports System.Windows.Forms
Imports Xunit
Imports Masters = WindowsApplication1.Tests.OtherMastersTests

Partial Public Class UtiMastersTests

    ''' <summary>Add in the RM master proposes the code after the highest stored number: with 9 and 10 stored, 11.</summary>
    <Fact>
    Public Sub RmMasterAddProposesTheCodeAfterTheHighestNumber()
        Dim execute = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Dim opened = Masters.Opened("mnuUTIRMMaster", "FrmutiRmmaster")
        Try
            execute.Invoke(Nothing, {"insert into tblrmutimaster (crmcode, crmname) values ('9', 'Nine'), ('10', 'Ten')"})
            Masters.Click(opened.Screen, "Add")
            Assert.Equal("11", CStr(Masters.Member(opened.Screen, "ctxtEmployeeCode").Text))
        Finally
            Masters.Leave(opened)
            execute.Invoke(Nothing, {"delete from tblrmutimaster where crmcode in ('9', '10')"})
        End Try
    End Sub
End Class
