Imports CCMService.Common
Imports CCMService.DAL
Imports Xunit

''' <summary>Needs the database of db/start.sh (seeded user CCMADMIN / Ccm12345).</summary>
Public Class CCMConnectionTests
    Private Const Key As String = "<ENCRYPTION_KEY>"

    Private Shared Function Connect(password As String) As CCMConnection
        Return New CCMConnection(CommonCryptoEngine.Encrypt("CCMADMIN", Key), CommonCryptoEngine.Encrypt(password, Key), "ccm")
    End Function

    <Fact>
    Public Sub SeededUserWritesAndReadsRows()
        Using conn = Connect("Ccm12345")
            Assert.Equal(ConnectionState.Open, conn.gConnection.State)
            Dim lcEvent = Guid.NewGuid().ToString("N")
            Assert.Equal(1, conn.LD_ExecuteQuery("Insert into tblactionaudit (DTRANDATE,COPTIONNAME,CEVENTNAME,CLOGINUSER) values (sysdate,'Test','" & lcEvent & "',user)"))
            Dim lResult = conn.LD_DataTable("select cloginuser, dtrandate from tblactionaudit where ceventname = '" & lcEvent & "'")
            Assert.True(lResult.Item2)
            Assert.Equal("CCMADMIN", lResult.Item1.Rows(0)("CLOGINUSER").ToString().ToUpper())
            Assert.Equal("Number of record found: 1", conn.gcMessage)
        End Using
    End Sub

    <Fact>
    Public Sub ProcedureReturnsItsRefCursorAsATable()
        Using conn = Connect("Ccm12345")
            Dim lcMsg As String = ""
            Dim lParams As New ArrayList From {"p_result|1|0|", "p_operator|0|0|CCMADMIN", "p_menu|1|1|"}
            Dim lResult = conn.LD_ExecProcedureTemp("ZENSATRO.sp_getmenu", lParams, 3, New ArrayList, lcMsg)
            Assert.True(lResult.Item2)
            Assert.Equal("OK", lcMsg)
            Assert.Contains(lResult.Item1.Tables(0).Rows.Cast(Of DataRow), Function(r) r("CCONTROLNAME").ToString() = "mnuRelogin")
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordGivesTheOra01017Message()
        Using conn = Connect("wrong-password")
            Assert.NotEqual(ConnectionState.Open, conn.gConnection.State)
            Assert.Equal("Invalid username or password", conn.gcMessage)
        End Using
    End Sub
End Class
