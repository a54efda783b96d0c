Imports Xunit

' The HO data layer (LDconnection) as the screens reach it after the seeded user's HO login. Needs an X display.
Partial Public Class SharedHelpersTests
    Private Shared Function HOConnection() As WindowsApplication1.LDconnection
        Return Program.GetType("WindowsApplication1.modHODataCall").GetField("moRKConnection", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
    End Function

    ''' <summary>A query of a data set that the database refuses reports the database's own error, not a failed
    ''' conversion of that error text to a table.</summary>
    <Fact>
    Public Sub DataSetQueryThatFailsReportsTheDatabaseError()
        LogIn()
        Dim general = Program.GetType("WindowsApplication1.generalmodule")
        Dim err As String = ""
        HOConnection().LD_DataSet(CStr(general.GetField("gcUserId").GetValue(Nothing)), CStr(general.GetField("gcUserPass").GetValue(Nothing)),
                                  CType(general.GetField("gcDataString").GetValue(Nothing), String())(0),
                                  New ArrayList From {"select * from tblnosuchtable¥ROWS"}, err)
        Assert.StartsWith("Error Description : ", err)
        Assert.Contains("tblnosuchtable", err)
        Assert.DoesNotContain("DataTable", err)
    End Sub

    ''' <summary>The version check with the product's home-folder variable not defined on the machine says so.</summary>
    <Fact>
    Public Sub VersionCheckWithoutTheHomeFolderVariableSaysItIsNotSet()
        Assert.Null(Environment.GetEnvironmentVariable("LDNSDLBOHOME"))
        Dim err As String = ""
        Assert.Equal("01~NSDL Home Path Not Set", New WindowsApplication1.LDconnection().Check_Version("LDNSDLBO", err))
        Assert.Equal("01~NSDL Home Path Not Set", err)
    End Sub
End Class
