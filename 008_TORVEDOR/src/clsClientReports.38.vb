' Assembles a query text from stored resource fragments and splices in the from and to dates. When
' the optional flag equals 1, it also appends a random number and encrypts the text before
' returning it.
Option Strict Off
Option Explicit On

Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    Function getUpdateReekycData(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim p_cQuery As String = ""
        Dim p_cRejfile As String = ""
        Dim tcreg As Boolean = False
        p_cQuery = ""

        p_cQuery &= StringResources.ReadString(1193794)
        p_cQuery &= StringResources.ReadString(1193875)
        p_cQuery &= StringResources.ReadString(1193982)
        p_cQuery &= StringResources.ReadString(1194067)
        p_cQuery &= StringResources.ReadString(1194138)
        p_cQuery &= StringResources.ReadString(1194223)
        p_cQuery &= StringResources.ReadString(1194312)
        p_cQuery &= StringResources.ReadString(1194391)
        ' Doubling each single quote keeps a date such as 01'02 from ending the quoted literal
        ' early, because it becomes 01''02.
        p_cQuery = p_cQuery & StringResources.ReadString(1194430) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(213618)
        p_cQuery = p_cQuery & StringResources.ReadString(1194600) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(213781)

        ' With Option Strict Off, the string flag is compared as a number, so "1" takes this
        ' branch.
        If gcKSINSQL = 1 Then

            ' Rnd gives a value from 0 up to but below 1, which is stored in the field and then
            ' appended.
            _randomSuffix = Rnd()
            p_cQuery = p_cQuery & StringResources.ReadString(2146) & _randomSuffix
            ' The plain text is logged before encryption and the encrypted text after it, so the
            ' debug log holds both.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & p_cQuery)
            p_cQuery = CommonCryptoEngine.EncryptSql(p_cQuery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & p_cQuery)
        End If

        Return p_cQuery
    End Function


End Class
