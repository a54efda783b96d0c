' Builds the batch of queries needed at login for the user typed in ctxtUser, runs them in one
' GetDataset call and returns the resulting DataSet with a message string. Each query is assembled
' from TripleDES.Scr fragments. When the global gstr_EncryptSql setting matches, the query is also
' tagged with a random value and encrypted before being appended to a list in a fixed order.
' Element 16 of GlobalammuSestion.gdr_Module decides which user query is built and whether extra
' queries are added. Failures are shown through GlobalammuSestion.ShowException and returned with
' Nothing in place of the DataSet.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR.frmLogin2
Imports TORVEDOR.frmLogin2_Nash

Partial Public Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds only the query currently being assembled; each step overwrites it, so after a call it
    ''' keeps the last query built, in encrypted form when encryption was on.
    ''' </summary>
    Private mstr_Query As String

    ''' <summary>
    ''' Item1 is the DataSet from ClsFuncionesDB.GetDataset and Item2 is the message left in mustr;
    ''' on an exception they are Nothing and the exception text.
    ''' </summary>
    Private Function getCUSER_NAME() As Tuple(Of DataSet, String)
        Dim lstrSentence As ArrayList = New ArrayList()
        Try
            mstr_Query = TripleDES.Scr(4676680)
            Dim mustr As String
            If GlobalammuSestion.gstr_EncryptSql = TripleDES.Scr(38015) Then
                ' Each query gets its own Rnd() value appended before encryption, so repeated runs
                ' of the same query differ in plain text. The shared gstr_RandomName ends up
                ' holding the value used for the last query. Both the plain and encrypted forms go
                ' to the debug log.
                GlobalammuSestion.gstr_RandomName = Rnd()
                mstr_Query += TripleDES.Scr(38018) & GlobalammuSestion.gstr_RandomName
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38023) & mstr_Query)
                mstr_Query = CommonCryptoEngine.EncryptSql(mstr_Query, TripleDES.Scr(38056))
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38089) & mstr_Query)
            End If
            lstrSentence.Add(mstr_Query)
            ' The name is right-trimmed only, upper-cased and has single quotes doubled, e.g. "
            ' o'neil " becomes " O''NEIL", keeping the leading space.
            mstr_Query = TripleDES.Scr(1129320) & Replace(UCase(RTrim(ctxtUser.Text)), "'", "''") & TripleDES.Scr(4677282)
            If GlobalammuSestion.gstr_EncryptSql = TripleDES.Scr(38015) Then
                GlobalammuSestion.gstr_RandomName = Rnd()
                mstr_Query += TripleDES.Scr(38018) & GlobalammuSestion.gstr_RandomName
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38023) & mstr_Query)
                mstr_Query = CommonCryptoEngine.EncryptSql(mstr_Query, TripleDES.Scr(38056))
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38089) & mstr_Query)
            End If
            lstrSentence.Add(mstr_Query)
            ' Under Option Compare Text these comparisons ignore case. Any of the three listed
            ' module values picks the first form and every other value the second; both forms
            ' fully trim the name.
            If GlobalammuSestion.gdr_Module(16) = TripleDES.Scr(1099793) Or GlobalammuSestion.gdr_Module(16) = TripleDES.Scr(85573) Or GlobalammuSestion.gdr_Module(16) = TripleDES.Scr(1099802) Then
                mstr_Query = TripleDES.Scr(4677347) & (Replace(UCase(Trim(ctxtUser.Text)), "'", "''") & TripleDES.Scr(4677474))
            Else
                mstr_Query = TripleDES.Scr(4677535) & Replace(UCase(Trim(ctxtUser.Text)), "'", "''") & TripleDES.Scr(4677725)
            End If
            If GlobalammuSestion.gstr_EncryptSql = TripleDES.Scr(38015) Then
                GlobalammuSestion.gstr_RandomName = Rnd()
                mstr_Query += TripleDES.Scr(38018) & GlobalammuSestion.gstr_RandomName
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38023) & mstr_Query)
                mstr_Query = CommonCryptoEngine.EncryptSql(mstr_Query, TripleDES.Scr(38056))
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38089) & mstr_Query)
            End If
            lstrSentence.Add(mstr_Query)
            mstr_Query = TripleDES.Scr(4677754)
            If GlobalammuSestion.gstr_EncryptSql = TripleDES.Scr(38015) Then
                GlobalammuSestion.gstr_RandomName = Rnd()
                mstr_Query += TripleDES.Scr(38018) & GlobalammuSestion.gstr_RandomName
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38023) & mstr_Query)
                mstr_Query = CommonCryptoEngine.EncryptSql(mstr_Query, TripleDES.Scr(38056))
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38089) & mstr_Query)
            End If
            lstrSentence.Add(mstr_Query)
            mstr_Query = TripleDES.Scr(4677902)
            If GlobalammuSestion.gstr_EncryptSql = TripleDES.Scr(38015) Then
                GlobalammuSestion.gstr_RandomName = Rnd()
                mstr_Query += TripleDES.Scr(38018) & GlobalammuSestion.gstr_RandomName
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38023) & mstr_Query)
                mstr_Query = CommonCryptoEngine.EncryptSql(mstr_Query, TripleDES.Scr(38056))
                Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38089) & mstr_Query)
            End If
            lstrSentence.Add(mstr_Query)
            ' Added only for one module value. Five queries are always in the list, and up to two
            ' conditional ones like this may follow.
            If GlobalammuSestion.gdr_Module(16) = TripleDES.Scr(1099793) Then
                ' Unlike the earlier queries, this one trims but does not upper-case the name, so
                ' " o'neil " is sent as "o''neil".
                mstr_Query = TripleDES.Scr(4678832) & ctxtUser.Text.Trim.Replace("'", "''") & TripleDES.Scr(4678937)
                If GlobalammuSestion.gstr_EncryptSql = TripleDES.Scr(38015) Then
                    GlobalammuSestion.gstr_RandomName = Rnd()
                    mstr_Query += TripleDES.Scr(38018) & GlobalammuSestion.gstr_RandomName
                    Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38023) & mstr_Query)
                    mstr_Query = CommonCryptoEngine.EncryptSql(mstr_Query, TripleDES.Scr(38056))
                    Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38089) & mstr_Query)
                End If
                lstrSentence.Add(mstr_Query)
            End If
            If GlobalammuSestion.gdr_Module(16) = TripleDES.Scr(4679004) Then
                mstr_Query = TripleDES.Scr(4679013)
                If GlobalammuSestion.gstr_EncryptSql = TripleDES.Scr(38015) Then
                    GlobalammuSestion.gstr_RandomName = Rnd()
                    mstr_Query += TripleDES.Scr(38018) & GlobalammuSestion.gstr_RandomName
                    Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38023) & mstr_Query)
                    mstr_Query = CommonCryptoEngine.EncryptSql(mstr_Query, TripleDES.Scr(38056))
                    Logger.WriteLog(LogCategory.DebugInfo, TripleDES.Scr(38089) & mstr_Query)
                End If
                lstrSentence.Add(mstr_Query)
            End If
            ' mustr starts empty before being passed to GetDataset, and whatever that call leaves
            ' in it is returned as Item2.
            mustr = String.Empty
            Return New Tuple(Of DataSet, String)(ClsFuncionesDB.GetDataset(lstrSentence, mustr), mustr)
        Catch ex As Exception
            GlobalammuSestion.ShowException(ex, Me)
            Return New Tuple(Of DataSet, String)(Nothing, ex.Message)
        Finally
            lstrSentence = Nothing
        End Try
    End Function

End Class
