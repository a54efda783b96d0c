Imports Xunit

' The HO data layer (LDconnection) as the screens reach it after the seeded user's HO login. Needs an X display.
Partial Public Class SharedHelpersTests
    ''' <summary>A query read through the query procedure (call type 3) runs once: a sequence it reads moves by one.</summary>
    <Fact>
    Public Sub QueryThroughTheQueryProcedureRunsOnce()
        LogIn()
        Dim general = Program.GetType("WindowsApplication1.generalmodule")
        Dim execute = Sub(sql As String) Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Nothing, {sql})
        execute("create temporary sequence once_seq")
        Try
            Dim err As String = ""
            Dim rows As DataSet = HOConnection().LD_DataSet(CStr(general.GetField("gcUserId").GetValue(Nothing)), CStr(general.GetField("gcUserPass").GetValue(Nothing)),
                                                            CType(general.GetField("gcDataString").GetValue(Nothing), String())(0),
                                                            New ArrayList From {"select nextval('once_seq') n from dual¥ROWS"}, err)
            Assert.Equal(1L, CLng(rows.Tables("ROWS").Rows(0)(0)))
        Finally
            execute("drop sequence if exists once_seq")
        End Try
    End Sub
End Class
