' Supports the CDSL branch master form. It gets query text from a clsCDSLMasterdetails instance,
' chosen by sequence number together with appSpcl's calendar period and active flag, and passes
' that text through the form's GetProperValue. CallProcedure_Helper gathers the form's branch
' fields as name=value strings and runs the branch stored procedure with the login credentials and
' the first connection string. It then turns the returned code into a message and a success flag.
Option Compare Text
Imports WindowsApplication1.LDCharting
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports WindowsApplication1.LdAuditReportHelper_Queries
Imports A
#Region "Business Helper"
''' <summary>
''' FrmCDSLBranchMaster Related Variable And Method
''' </summary>
''' <remarks></remarks>
Public Class FrmCDSLBranchMaster_Helper
#Region "Variable & Constructor"
    ''' <summary>
    ''' Set by the constructor; each helper method reads this form and calls its GetProperValue.
    ''' </summary>
    Dim mFrmCDSLBranchMaster As FrmCDSLBranchMaster = Nothing
    Dim oFrmCDSLBranchMaster As New TORVEDOR.clsCDSLMasterdetails
    Public Sub New(ByVal pFrmCDSLBranchMaster As FrmCDSLBranchMaster)
        mFrmCDSLBranchMaster = pFrmCDSLBranchMaster
    End Sub
#End Region

#Region "GetDisplayQuery_Helper"
    ''' <summary>
    ''' GetDisplayQuery_Helper
    ''' </summary>
    ''' <returns> Display Query </returns>
    ''' <lnCLicksSeq> If Select Branch Master </lnCLicksSeq>
    ''' <remarks></remarks>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' All four query texts, sequences 1 to 4, are built on every call, and lnQuerySeq only
        ' picks the pair. A value of 3 uses sequences 1 and 2, while any other value, including
        ' the default 2, uses 3 and 4.
        Dim lcQuery, lcQueryDetl As String
        lcQuery = oFrmCDSLBranchMaster.getCDSLBranchMaster(appSpcl.CalPer, 1, , , appSpcl.Active)
        lcQueryDetl = oFrmCDSLBranchMaster.getCDSLBranchMaster(appSpcl.CalPer, 2, , , appSpcl.Active)

        Dim lcQuery1, lcQueryDetl1 As String
        lcQuery1 = oFrmCDSLBranchMaster.getCDSLBranchMaster(appSpcl.CalPer, 3, , , appSpcl.Active)
        lcQueryDetl1 = oFrmCDSLBranchMaster.getCDSLBranchMaster(appSpcl.CalPer, 4, , , appSpcl.Active)
        If lnQuerySeq.Equals(3) Then
            Return mFrmCDSLBranchMaster.GetProperValue("", lcQuery, lcQueryDetl)
        Else
            Return mFrmCDSLBranchMaster.GetProperValue("", lcQuery1, lcQueryDetl1)
        End If
    End Function
#End Region

#Region "FillDispla"
    Public Function FillDNFillDisplay_Helper() As String
        Dim lcDMATMasterDetl As String
        ' Uses sequence 5 when the form's link name is DB_LINK_CDSL and sequence 6 otherwise. The
        ' same text goes in as both GetProperValue arguments.
        If mFrmCDSLBranchMaster.GetDBLinkName = "DB_LINK_CDSL" Then
            lcDMATMasterDetl = oFrmCDSLBranchMaster.getCDSLBranchMaster(appSpcl.CalPer, 5, , , appSpcl.Active)
        Else
            lcDMATMasterDetl = oFrmCDSLBranchMaster.getCDSLBranchMaster(appSpcl.CalPer, 6, , , appSpcl.Active)
        End If
        Return mFrmCDSLBranchMaster.GetProperValue("", lcDMATMasterDetl, lcDMATMasterDetl)
    End Function
#End Region

#Region "Call Procedure"
    ''' <summary>
    ''' CallProcedure_Helper
    ''' </summary>
    ''' <remarks></remarks>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        ' Parameters are added in a fixed order as name=value strings, and the first entry holds
        ' only a name.
        Dim pDictionaryString As New ArrayList
        Dim obj, cResult As Object
        Dim returnArr() As String
        pDictionaryString.Add("pcCalPer")
        pDictionaryString.Add("pucAction=" & mFrmCDSLBranchMaster.mCucat)
        pDictionaryString.Add("pucUser=" & mFrmCDSLBranchMaster.Firms)
        pDictionaryString.Add("Branch_Code=" & mFrmCDSLBranchMaster.ctxtBranchCode.Text)
        pDictionaryString.Add("Branch_Name=" & mFrmCDSLBranchMaster.ctxtBranchName.Text)
        pDictionaryString.Add("Address1=" & mFrmCDSLBranchMaster.ctxtAdd1.Text)
        pDictionaryString.Add("Address2=" & mFrmCDSLBranchMaster.ctxtAdd2.Text)
        pDictionaryString.Add("Address3=" & mFrmCDSLBranchMaster.ctxtAdd3.Text)
        pDictionaryString.Add("City=" & mFrmCDSLBranchMaster.ucAddress.TxtEditCity.Text)
        pDictionaryString.Add("State=" & mFrmCDSLBranchMaster.ucAddress.TxtEditState.Text)
        pDictionaryString.Add("Country=" & mFrmCDSLBranchMaster.ucAddress.TxtEditCountry.Text)
        pDictionaryString.Add("PinCode=" & mFrmCDSLBranchMaster.ntxtPinCode.Text)
        pDictionaryString.Add("TelNo=" & mFrmCDSLBranchMaster.ntxtTelNo.Text)
        pDictionaryString.Add("FaxNo=" & mFrmCDSLBranchMaster.ntxtFaxNo.Text)
        pDictionaryString.Add("EmailId=" & mFrmCDSLBranchMaster.ctxtEmailId.Text)
        pDictionaryString.Add("RegionCode=" & mFrmCDSLBranchMaster.leRegionCode.EditValue)
        obj = mFrmCDSLBranchMaster.GetProperValue("", "PKG_CDSL_BRANCH.SP_CDSL_BRANCH_EXEC", "PKG_CDSL_BRANCH.SP_CDSL_BRANCH_EXEC")
        cResult = Helper_Execute_Procedure.MultipleProcedureCall(obj, pDictionaryString, appSpcl.LoginUser, appSpcl.LoginPassword, appSpcl.ConnectionStrings(0), 1)

        ' A result of exactly "0000" sets a fixed message but still returns True. A result
        ' starting with "0000" returns True: with the "#######" marker, the message is the trimmed
        ' text after it, so "0000#######Saved" gives "Saved"; without the marker, it is all but
        ' the first two characters. Any other result becomes the message and returns False.
        If cResult.Equals("0000") Then
            lcReturnMsg = "Returned Value less than 4 Digit."
        Else
            If cResult.StartsWith("0000") Then
                If cResult.Contains("#######") Then
                    returnArr = Split(cResult, "#######", , CompareMethod.Text)
                    lcReturnMsg = returnArr(1).Trim
                Else
                    lcReturnMsg = cResult.Substring(2, cResult.Length - 2)
                End If
            Else
                lcReturnMsg = cResult
                Return False
            End If
        End If
        Return True
    End Function
#End Region
End Class
#End Region
