' Supplies the family/associate master form with its display query, code-existence settings and
' save call, reading the form's controls directly. Saving collects the form values into an ordered
' list, fetches the transaction procedure name, runs it through CallCDSLProcCalling and returns
' the outcome as a message and a Boolean. Option Compare Text makes the "=" tests on the link name
' case-insensitive.
Option Compare Text

Imports CDSL1
Imports CDSL1.CommonFunctions
Imports TORVEDOR


Public Class FrmCDSLFamilymaster_Helper
    Dim mFrmCDSLFamilymaster As FrmCDSLFamilymaster = Nothing
    Dim lCDSLMasterdetails As clsCDSLMasterdetails = New clsCDSLMasterdetails()

    Sub New(ByVal pCDSLFamilymaster As FrmCDSLFamilymaster)
        mFrmCDSLFamilymaster = pCDSLFamilymaster
    End Sub

    ''' <summary>
    ''' The query text comes from getCDSLFamilymaster with the current company and financial year,
    ''' and the sequence number passed depends only on whether the form's link name equals "103".
    ''' </summary>
    Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String

        If mFrmCDSLFamilymaster.GetDBLinkName = "103" Then
            GetDisplayQuery_Helper = lCDSLMasterdetails.getCDSLFamilymaster(gblFK_Company, 1, "", "", gblFinYear)
        Else
            GetDisplayQuery_Helper = lCDSLMasterdetails.getCDSLFamilymaster(gblFK_Company, 2, "", "", gblFinYear)
        End If
        If mFrmCDSLFamilymaster.GetDBLinkName = "103" Then
            GetDisplayQuery_Helper = lCDSLMasterdetails.getCDSLFamilymaster(gblFK_Company, 3, "", "", gblFinYear)
        Else
            GetDisplayQuery_Helper = lCDSLMasterdetails.getCDSLFamilymaster(gblFK_Company, 4, "", "", gblFinYear)
        End If
    End Function

    Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean

        Dim arlInputs As New ArrayList
        Dim lcValues As Object
        Call ProcAddstatement(arlInputs)
        lcValues = CallCDSLProcCalling(GetTranType, arlInputs, gblFnGenRead, gblUserCode, gblPKVals(0), 1)
        ' If the result starts with "0000", the message keeps everything after the first two
        ' characters and True is returned. Any other result is shown trimmed in a message box,
        ' False is returned and lcReturnMsg is left untouched.
        If lcValues.StartsWith("0000") Then
            lcReturnMsg = lcValues.Substring(2, lcValues.Length - 2)
        Else
            ShowMessageBox(lcValues.Trim, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, mFrmCDSLFamilymaster)
            Return False
        End If
        Return True
    End Function

    Sub FillDNFillDisplay_Helper()
    End Sub

    Sub AssignForCodeExists()
        mFrmCDSLFamilymaster.moCodeExistStruct.CodeColumnName = "FAMILYMASTERCODE"
        ' Link "103" gives "CDSLFAMILYMASTER_103". Any other link is appended with no underscore,
        ' so "ABC" gives "CDSLFAMILYMASTERABC".
        mFrmCDSLFamilymaster.moCodeExistStruct.TableName = IIf(mFrmCDSLFamilymaster.GetDBLinkName = "103", "CDSLFAMILYMASTER_" & mFrmCDSLFamilymaster.GetDBLinkName & "", "CDSLFAMILYMASTER" & mFrmCDSLFamilymaster.GetDBLinkName) & ""
        mFrmCDSLFamilymaster.moCodeExistStruct.NameShown = "Family/Associate Master"
    End Sub

    Private Sub ProcAddstatement(ByRef pArlInputs As ArrayList)
        With pArlInputs
            .Add("I")
            ' Prefixing with "" turns a Nothing value into an empty string, so each of the
            ' thirteen entries, starting with the fixed "I", is a string.
            .Add("" & mFrmCDSLFamilymaster.mCucat)
            .Add("" & mFrmCDSLFamilymaster.Firms)
            .Add("" & mFrmCDSLFamilymaster.ctxtFamilyCode.Text)
            .Add("" & mFrmCDSLFamilymaster.ctxtFamilyName.Text)
            .Add("" & mFrmCDSLFamilymaster.leBranch.EditValue)
            .Add("" & mFrmCDSLFamilymaster.ctxtAdd1.Text)
            .Add("" & mFrmCDSLFamilymaster.ctxtAdd2.Text)
            .Add("" & mFrmCDSLFamilymaster.ctxtAdd3.Text)
            .Add("" & mFrmCDSLFamilymaster.ucAddress.TxtEditCountry.Text)
            .Add("" & mFrmCDSLFamilymaster.ucAddress.TxtEditState.Text)
            .Add("" & mFrmCDSLFamilymaster.ucAddress.TxtEditCity.Text)
            .Add("" & mFrmCDSLFamilymaster.ntxtPinCode.Text)
        End With
    End Sub

    Private Function GetTranType() As String
        Return CStr(mFrmCDSLFamilymaster.GetProperValue("", "DOCCENTRALIZEMASTERTRAN_CDSL.PROC_FAMILYMASTERTRAN", "PROC_FAMILYMASTERTRAN"))
    End Function

End Class
