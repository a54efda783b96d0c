' Builds a user-name query, and when the flag is "0" adds a random row filter, logs it and returns
' it encrypted.
Partial Public Class clsUtility
    Public RandomNum As String
    Public Function getCheckupdate(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcuserid As String, Optional ByVal gcKSINSQL As String = "0") As String

        Dim lcSql As String = String.Empty

        ' Only selection 1 produces SQL; any other value leaves the query empty.
        Select Case tnAngleselection
            Case 1
                ' Doubling quotes keeps an id like ab'c inside the literal as ab''c.
                lcSql = lcSql & "SELECT INITCAP(USER_NAME) USER_NAME FROM USERMST WHERE USER_ID = '" & Replace(tcuserid, "'", "''") & "'"
        End Select

        If gcKSINSQL = "0" Then

            ' Rnd gives a Single in [0,1), stored as text in the public field.
            RandomNum = Rnd()

            lcSql = lcSql & " And Rownum = " & RandomNum

            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, " BeforeSelect method for getCheckupdate " & lcSql)

            lcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSql, True)

            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "After Encrypt method for getCheckupdate " & lcSql)
        End If


        Return lcSql
    End Function
End Class
