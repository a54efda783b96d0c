' Supplies the general account form with procedure names and runs its save. Each of the first
' three functions returns, as a string, what the form's GetProperValue gives for a fixed
' expression and code. CallProcedure_Helper builds the input list from the form fields, gets the
' save procedure the same way and runs it through CallCDSLProcCalling.
Option Compare Text

Imports TORVEDOR
Imports CDSL1.CommonFunctions

Public Class FrmCDSLGeneralAccount_Helper
    Dim mFrmCDSLGeneralAccount As FrmCDSLGeneralAccount = Nothing

    Sub New(ByVal pCDSLGeneralAccount As FrmCDSLGeneralAccount)
        mFrmCDSLGeneralAccount = pCDSLGeneralAccount
    End Sub

    Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        GetDisplayQuery_Helper = CStr(mFrmCDSLGeneralAccount.GetProperValue("", "NVL(GENERALACCOUNTMASTERDETAILSTO, 'OCCENTRALIZEMASTERDTL_CDSL.PROC_GENERALACCOUNTMASTER', 'PROC_GENERALACCOUNTMASTER')", "982"))
    End Function

    Function FillDNFillDisplay_Helper() As String
        FillDNFillDisplay_Helper = CStr(mFrmCDSLGeneralAccount.GetProperValue("", "NVL(CDSLTERMINALSSIDETAILSTO, 'PROC_GENERALACCOUNTADDMORETO', 'PROC_GENERALACCOUNTADDMORETO')", "644"))
    End Function

    Function FillGroupCode_Helper() As String
        FillGroupCode_Helper = CStr(mFrmCDSLGeneralAccount.GetProperValue("", "DOCCENTRALIZEMASTER_CDSL.PROC_GROUPCODE", "1090"))
    End Function

    Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean

        Dim arlInputs As New ArrayList
        Dim lsProcString As Object
        Dim larrResult As Object
        Dim larrString() As String
        With arlInputs
            ' Every field value below is joined to "" so that a Nothing becomes an empty string.
            .Add("SAVE")
            .Add("" & mFrmCDSLGeneralAccount.Firms)
            .Add("" & mFrmCDSLGeneralAccount.ctxtAccountCode.Text)
            .Add("" & mFrmCDSLGeneralAccount.ctxtAccountName.Text)
            .Add("" & mFrmCDSLGeneralAccount.leGroupCode.EditValue)
            .Add("" & mFrmCDSLGeneralAccount.mcBranchCode)
            .Add("" & mFrmCDSLGeneralAccount.mCucat)
        End With
        lsProcString = mFrmCDSLGeneralAccount.GetProperValue("", "NVL(CDSLGENERALACCOUNTSDETAILSTO, 'OCCENTRALIZEMASTERDTL_CDSL.PROC_CDSLGENERALACCOUNTDTL', 'PROC_CDSLGENERALACCOUNTDTL')", "850")
        ' The result is a Chr(15)-separated string, and a success result must hold at least one
        ' separator because index 1 is read.
        larrResult = CallCDSLProcCalling(lsProcString, arlInputs, gblFnGenRead, gblUserCode, gblPKVals(0), 1)
        larrString = Split(larrResult, Chr(15))
        ' A "0000" prefix means success, so "0000" & Chr(15) & " Saved " yields lcReturnMsg
        ' "Saved" and True. Otherwise the whole result is shown, returned in lcReturnMsg, and the
        ' function returns False.
        If larrResult.StartsWith("0000") Then
            larrString = Split(larrResult, Chr(15))
            lcReturnMsg = larrString(1).Trim
        Else
            lcReturnMsg = larrResult
            ShowMessageBox(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, mFrmCDSLGeneralAccount)
            Return False
        End If
        lcReturnMsg = larrString(1).Trim
        Return True
    End Function

End Class
