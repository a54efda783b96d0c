' Builds the SQL text and stored-procedure parameters for a family master form, reading every
' value from the form passed to the constructor. The display queries, the family-code list and the
' code-exists settings all reach TBLFAMILY and its joined tables through the form's database link
' name. Saving goes through CallProcedure_Helper, which packs the form's fields into a parameter
' list, runs the procedure the form selects, and turns the reply text into success or a displayed
' message. Each member dereferences the stored form, so the constructor must receive it first.
Option Compare Text

Imports DevExpress.XtraEditors
Public Class FrmCDSLFamilymaster_Helper
    Private moFrm As FrmCDSLFamilymaster = Nothing
    Sub New(ByVal pCDSLFamilymaster As FrmCDSLFamilymaster)
        moFrm = pCDSLFamilymaster
    End Sub
    ''' <summary>
    ''' A value of 3 returns a short column set without address fields; any other value, including
    ''' the default 2, adds the address, city, pin, state and country columns.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Int32 = 2) As String
        If lnQuerySeq.Equals(3) Then
            ' The inner join on branch code and firm number drops families with no matching branch
            ' in the same firm. The left join to tblcompany keeps families with no company row,
            ' leaving DpId null.
            Return " select tblcompany." & moFrm.GetProperValue("", "ndpid", "cdpid") & "      as ""DpId"", " & _
             "       tblbrmast.cbranchcode as ""BranchCode"", " & _
             "       trim(tblbrmast.cbranchname) as ""BranchName"", " & _
             "       TBLFAMILY.cfamilycode as ""FamilyCode"", " & _
             "       trim(TBLFAMILY.cfamilyname) as ""FamilyName"", " & _
             "       TBLFAMILY.nfirmnumber as ""FirmNumber"" " & _
             "  from TBLFAMILY@" & moFrm.GetDBLinkName() & "  left outer join tblcompany@" & moFrm.GetDBLinkName() & " on TBLFAMILY.Nfirmnumber = " & _
             "                                tblcompany.nfirmnumber " & _
             " inner join tblbrmast@" & moFrm.GetDBLinkName() & " on TBLFAMILY.cbranchcode = tblbrmast.cbranchcode " & _
             "                     and TBLFAMILY.Nfirmnumber = tblbrmast.Nfirmnumber "
        Else
            Return " select tblcompany." & moFrm.GetProperValue("", "ndpid", "cdpid") & "      as ""DpId"", " & _
                     "       tblbrmast.cbranchcode as ""BranchCode"", " & _
                     "       trim(tblbrmast.cbranchname) as ""BranchName"", " & _
                     "       TBLFAMILY.cfamilycode as ""FamilyCode"", " & _
                     "       trim(TBLFAMILY.cfamilyname) as ""FamilyName"", " & _
                     "       trim(TBLFAMILY.caddress1)   as ""Address1"", " & _
                     "       trim(TBLFAMILY.caddress2)   as ""Address2"", " & _
                     "       trim(TBLFAMILY.caddress3)   as ""Address3"", " & _
                     "       TBLFAMILY.ccity       as ""City"", " & _
                     "       TBLFAMILY.cpin        as ""PinCode"", " & _
                     "       TBLFAMILY.cstate      as ""State"", " & _
                     "       trim(TBLFAMILY.ccountry)    as ""Country"", " & _
                     "       TBLFAMILY.nfirmnumber as ""FirmNumber"" " & _
                     "  from TBLFAMILY@" & moFrm.GetDBLinkName() & "  left outer join tblcompany@" & moFrm.GetDBLinkName() & " on TBLFAMILY.Nfirmnumber = " & _
                     "                                tblcompany.nfirmnumber " & _
                     "  inner join tblbrmast@" & moFrm.GetDBLinkName() & " on TBLFAMILY.cbranchcode = tblbrmast.cbranchcode " & _
                     "                     and TBLFAMILY.Nfirmnumber = tblbrmast.Nfirmnumber "
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the reply begins with "99", putting the rest of the reply in
    ''' lcReturnMsg, so "99Saved" yields "Saved". Any other reply is shown to the user, lcReturnMsg
    ''' is left unchanged, and False is returned.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim oreturn_msg As Object
        Dim oOperationDetailList As New ArrayList
        SetProperParameter(oOperationDetailList)

        ' The parameter list is passed in the order SetProperParameter built it, with the output
        ' slot first.
        oreturn_msg = ModDataCall.LD_ExecProcedure(GetProcedureName, oOperationDetailList, gcUserId, gcUserPass, gcDataString(0), 1)

        If oreturn_msg.Substring(0, 2) = "99" Then
            lcReturnMsg = oreturn_msg.Substring(2, oreturn_msg.Length - 2)

        Else
            ZensatroShowMessage(oreturn_msg.Trim(), , MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
            Return False
        End If
        Return True
    End Function


    Public Sub FillDNFillDisplay_Helper()

        ' Grouping on cfamilycode lists each family code once, in ascending order.
        Dim lcSql As String = " select cfamilycode as ""FamilyCode"" from TBLFAMILY@" & moFrm.GetDBLinkName() & "  group by cfamilycode " & _
              " order by cfamilycode "
        moFrm.FillDNFillDisplay(lcSql, New String() {"FamilyCode"}, moFrm.chkCboEditFirmNo)

    End Sub
    ''' <summary>
    ''' Sets the form's code-exists settings so that a duplicate check looks for cfamilycode in
    ''' TBLFAMILY over the link and names the entity "Family".
    ''' </summary>
    Public Sub AssignForCodeExists()
        moFrm.moCodeExistStruct.CodeColumnName = "cfamilycode"
        moFrm.moCodeExistStruct.TableName = "TBLFAMILY@" & moFrm.GetDBLinkName()
        moFrm.moCodeExistStruct.NameShown = "Family"
    End Sub
    ''' <summary>
    ''' Each entry reads name¥direction¥type¥value. Oresult is the single output slot and carries no
    ''' value. The input entries take the form's current text, and a branch EditValue of Nothing
    ''' becomes an empty string when concatenated.
    ''' </summary>
    Private Sub SetProperParameter(ByRef pOperationList As ArrayList)
        With pOperationList
            .Add("Oresult¥O¥C¥")
            .Add("icUact¥I¥C¥" & moFrm.mCucat)
            .Add("icfirmnumber¥I¥c¥" & moFrm.Firms)
            .Add("icfamilycode¥I¥C¥" & moFrm.ctxtFamilyCode.Text)
            .Add("icfamilyname¥I¥C¥" & moFrm.ctxtFamilyName.Text)
            .Add("icbranchcode¥I¥C¥" & moFrm.leBranch.EditValue)
            .Add("icaddress1¥I¥C¥" & moFrm.ctxtAdd1.Text)
            .Add("icaddress2¥I¥C¥" & moFrm.ctxtAdd2.Text)
            .Add("icaddress3¥I¥C¥" & moFrm.ctxtAdd3.Text)
            .Add("iccountry¥I¥C¥" & moFrm.moLocTrio.TxtEditCountry.Text)
            .Add("icstate¥I¥C¥" & moFrm.moLocTrio.TxtEditState.Text)
            .Add("iccity¥I¥C¥" & moFrm.moLocTrio.TxtEditCity.Text)
            .Add("icpin¥I¥C¥" & moFrm.ntxtPinCode.Text)
        End With
    End Sub
    ''' <summary>
    ''' Uses the same GetProperValue choice that selects the DpId column, so the procedure called
    ''' matches the query variant.
    ''' </summary>
    Private Function GetProcedureName() As String
        Return moFrm.GetProperValue("", "Zensatro.SP_CDSLFamily", "Zensatro.sp_nsdlfamily")
    End Function

End Class
