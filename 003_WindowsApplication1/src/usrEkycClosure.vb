' On load, looks up the LDCode of the client selected in frmREKYCdetails and shows it in
' ctxtldcode, building the SQL from its client and firm numbers and, when mcCrypto is "Y",
' encrypting it first.
Option Compare Text

Imports CCMService.Common

Public Class usrEkycClosure
    Private Sub usrEkycClosure_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim strREKYCSQL As String = ""
        Dim strReturnMessage As String = ""

        ' Any other account type skips the lookup, so ctxtldcode keeps whatever text it already
        ' had.
        If frmREKYCdetails.mnrekycaccounttype = 1 Or frmREKYCdetails.mnrekycaccounttype = 3 Or frmREKYCdetails.mnrekycaccounttype = 5 Then
            ' Doubling single quotes keeps each value inside its SQL string literal.
            strREKYCSQL = strREKYCSQL + "  SELECT LCC LDCode from client_Detail WHERE cmcode='" + Replace(CStr(frmREKYCdetails.mncommonclientnumber), "'", "''") + "' AND CFCODE ='" + Replace(frmREKYCdetails.mcfirmnumber, "'", "''") + "'"
            If mcCrypto = "Y" Then

                Dim rsnd As String
                rsnd = Rnd()

                _mSeedValue = rsnd

                ' The query text, a "~", then the seed (Rnd's value as a string) is what gets
                ' encrypted; the seed is also stored in the shared _mSeedValue.
                strREKYCSQL = strREKYCSQL + "~" + _mSeedValue

                Logger.WriteLog(LogCategory.Others, "usrEkycClosure >> MSeedvlaue" + strREKYCSQL)
                strREKYCSQL = CommonCryptoEngine.EncryptSql(strREKYCSQL, "WindowsApplication1.usrEkycClosure.vb")
                Logger.WriteLog(LogCategory.Others, "usrEkycClosure >> MSeedvlaue" + strREKYCSQL)
            End If
            ' mcCrypto is passed along, matching whether the text was encrypted above.
            Dim dtClientList As DataTable = objQBLLL.ExecSqlGivesDT(strREKYCSQL, mcUid, mcFirm, mcPort(0), strReturnMessage, mcCrypto)
            ' The LD Code box stays blank when no client row matches; with several matches only the first
            ' LDCode is shown.
            If dtClientList IsNot Nothing AndAlso dtClientList.Rows.Count > 0 Then
                ctxtldcode.Text = dtClientList.Rows(0)("LDCode").ToString()
            End If
        End If


    End Sub
End Class
