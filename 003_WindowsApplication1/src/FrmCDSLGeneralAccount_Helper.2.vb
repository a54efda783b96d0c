' Builds the SQL text and runs the save procedure for the general account form passed to New. Each
' query method hands two variants to the form's GetProperValue: one reads tables over the
' cmcdsllink database link and the other over the cmnsdllink link. The method returns whichever
' string that call gives back. CallProcedure_Helper reads the form's current field values, runs
' the matching stored procedure and reports the outcome through its ByRef message.
Option Compare Text

Public Class FrmCDSLGeneralAccount_Helper
    ''' <summary>
    ''' Every method reads from this form, so New must set it before any other call.
    ''' </summary>
    Dim moFrmCDSLGeneralAcc As FrmCDSLGeneralAccount = Nothing

    Public Sub New(ByVal pCDSLGeneralAccount As FrmCDSLGeneralAccount)
        moFrmCDSLGeneralAcc = pCDSLGeneralAccount
    End Sub

    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String

        ' Both variants join general accounts to companies on firm number and drop rows whose
        ' cdpaccount is 'Y'. The first takes ndpid and the second Cdpid, and each is aliased "Dp
        ' Id".
        GetDisplayQuery_Helper = moFrmCDSLGeneralAcc.GetProperValue("", "select tblcompany.ndpid  as ""Dp Id"", " & "       tblgeneralacct.CGROUPCODE         as ""GroupCode"", " & "       tblgeneralacct.CACCOUNTCODE       as ""AccountCode"", " & "       trim(tblgeneralacct.CACCOUNTNAME) as ""AccountName"", " & "       tblgeneralacct.nfirmnumber        as ""FirmNumber"" " & "  from tblgeneralacct@cmcdsllink inner join  tblcompany@cmcdsllink " & "  on tblgeneralacct.nfirmnumber = tblcompany.nfirmnumber " & " where tblgeneralacct.cdpaccount != 'Y' ", " select tblcompany.Cdpid as ""Dp Id"", " & "       tblgeneralacct.CGROUPCODE as ""GroupCode"", " & "       tblgeneralacct.CACCOUNTCODE as ""AccountCode"", " & "       trim(tblgeneralacct.CACCOUNTNAME) as ""AccountName"", " & "       tblgeneralacct.nfirmnumber as ""FirmNumber"" " & "  from tblgeneralacct@cmnsdllink  inner join tblcompany@cmnsdllink on tblgeneralacct.nfirmnumber = " & "                                     tblcompany.nfirmnumber " & " where tblgeneralacct.cdpaccount != 'Y' ")

    End Function

    Public Function FillDNFillDisplay_Helper() As String

        ' The comma join with the firm-number condition acts as an inner join. The group by makes
        ' each account code appear once, even when several firms hold the same code.
        FillDNFillDisplay_Helper = moFrmCDSLGeneralAcc.GetProperValue("", " select tblgeneralacct.CACCOUNTCODE as ""AccountCode"" " &
                                                                          "       from tblgeneralacct@cmcdsllink, " &
                                                                          "        tblcompany@cmcdsllink " &
                                                                          " where tblgeneralacct.cdpaccount != 'Y' " &
                                                                          "   and tblgeneralacct.nfirmnumber = tblcompany.nfirmnumber " &
                                                                          "   group by CACCOUNTCODE ",
                                                                          " select tblgeneralacct.CACCOUNTCODE as ""AccountCode"" " &
                                                                          "       from tblgeneralacct@cmNSDLlink, " &
                                                                          "        tblcompany@cmNSDLlink " &
                                                                          " where tblgeneralacct.cdpaccount != 'Y' " &
                                                                          "   and tblgeneralacct.nfirmnumber = tblcompany.nfirmnumber " &
                                                                          "   group by CACCOUNTCODE ")

    End Function

    Public Function FillGroupCode_Helper() As String

        ' Returns every account group code with its type from the chosen link, without any filter.
        FillGroupCode_Helper = moFrmCDSLGeneralAcc.GetProperValue("", " select Caccountgroupcode as ""GroupCode"", " & _
                                                                  "       caccountgrouptype as ""GroupType"" " & _
                                                                       " from TBLACCOUNTGROUP@cmcdsllink " _
                                                                      , " select Caccountgroupcode as ""GroupCode"", " & _
                                                                  "       caccountgrouptype as ""GroupType"" " & _
                                                                       " from TBLACCOUNTGROUP@cmNSDLlink ")

    End Function

    '-----------------------------------------------------------------
    ' Created On   : 29-Oct-2018
    ' Purpose      : To Save the Data
    '-----------------------------------------------------------------
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim lcProcedureName, lcResult As Object, lcArrReturn() As String
        Dim larParam As New ArrayList

        With larParam
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" & moFrmCDSLGeneralAcc.Firms)
            .Add("icAccCode¥I¥C¥" & moFrmCDSLGeneralAcc.ctxtAccountCode.Text)
            .Add("icAccName¥I¥C¥" & moFrmCDSLGeneralAcc.ctxtAccountName.Text)
            .Add("icGroupCode¥I¥C¥" & moFrmCDSLGeneralAcc.leGroupCode.EditValue)
            .Add("icBranchCode¥I¥C¥" & moFrmCDSLGeneralAcc.mcBranchCode)
            .Add("iuact¥I¥C¥" & moFrmCDSLGeneralAcc.mCucat)

        End With
        ' The procedure name comes from the same GetProperValue switch as the queries, so the save
        ' goes to the same side the lists were read from.
        lcProcedureName = moFrmCDSLGeneralAcc.GetProperValue("", "ZENSATRO.Sp_CdslGeneralAccMast", "ZENSATRO.Sp_NSDLGeneralAccMast")
        lcResult = ModDataCall.LD_ExecProcedure(CStr(lcProcedureName), larParam, gcUserId, gcUserPass, gcDataString(0), 1)
        lcArrReturn = Split(CStr(lcResult), "~", , CompareMethod.Text)
        ' A result starting with "99" counts as success, and the text after the first "~" becomes
        ' the message. For example, "99~Saved" sets the message to "Saved" and returns True.
        If lcResult.Substring(0, 2) = "99" Then
            lcArrReturn = Split(CStr(lcResult), "~", , CompareMethod.Text)
            lcReturnMsg = lcArrReturn(1).Trim()
        Else
            ' Any other result is shown whole in a message box owned by the form, and the method
            ' returns False.
            lcReturnMsg = CStr(lcResult)
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrmCDSLGeneralAcc)
            Return False
        End If
        lcReturnMsg = lcArrReturn(1).Trim()
        Return True
    End Function

End Class
