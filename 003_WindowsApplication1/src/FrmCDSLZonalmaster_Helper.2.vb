' Supplies the queries, the code-exists settings and the stored-procedure call for the zonal
' master form, all read from or written to the form passed to the constructor.
' GetDisplayQuery_Helper returns a short or a full column list of tblzomast joined to tblcompany.
' CallProcedure_Helper fills a parameter list from the form's text boxes and runs the procedure
' name chosen by GetProperValue. It then reads three shapes of result text into a message and a
' success flag.
Option Compare Text
Imports WindowsApplication1.FrmCDSLZonalmaster
Public Class FrmCDSLZonalmaster_Helper
    Private moFrm As FrmCDSLZonalmaster = Nothing
    Sub New(pCDSLZonalmaster As FrmCDSLZonalmaster)
        moFrm = pCDSLZonalmaster
    End Sub

    Public Function GetDisplayQuery_Helper(Optional lnQuerySeq As Integer = 2) As String
        ' Sequence 3 leaves out the three trimmed address columns; neither branch filters by
        ' financial year.
        If lnQuerySeq.Equals(3) Then
            Return " select tblcompany." & moFrm.GetProperValue("", "ndpid", "cdpid") & " as ""Dp Id"", " +
                   "       tblzomast.czocode as ""ZonalCode"", " +
                   "       trim(tblzomast.czoname) as ""ZonalName"", " +
                   "       tblzomast.ccity as ""City"", " +
                   "       tblzomast.cpin as ""PinCode"", " +
                   "       tblzomast.cstate as ""State"", " +
                   "       tblzomast.nfirmnumber as ""FirmNumber"" " +
                   "  from tblzomast@" + moFrm.GetDBLinkName() + " inner join tblcompany@" & moFrm.GetDBLinkName() & " on tblzomast.nfirmnumber = " +
                   "                                     tblcompany.nfirmnumber "
        Else
            Return "select tblcompany." & moFrm.GetProperValue("", "ndpid", "cdpid") & " as ""Dp Id"", " +
                   "       tblzomast.czocode as ""ZonalCode"", " +
                   "       trim(tblzomast.czoname) as ""ZonalName"", " +
                   "       trim(tblzomast.caddress1) as ""Address1"", " +
                   "       trim(tblzomast.caddress2) as ""Address2"", " +
                   "       trim(tblzomast.caddress3) as ""Address3"", " +
                   "       tblzomast.ccity as ""City"", " +
                   "       tblzomast.cpin as ""PinCode"", " +
                   "       tblzomast.cstate AS ""State"", " +
                   "       tblzomast.nfirmnumber as ""FirmNumber"" " +
                   "  from tblzomast@" + moFrm.GetDBLinkName() + " inner join tblcompany@" & moFrm.GetDBLinkName() & " on tblzomast.nfirmnumber = " +
                   "                                     tblcompany.nfirmnumber "
        End If
    End Function
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim lctempValue As Object, moProcOPList As New ArrayList, lcmsgsplit() As String
        Call SetProperParameter(moProcOPList)
        lctempValue = ModDataCall.LD_ExecProcedure(GetProcedureName(), moProcOPList, gcUserId, gcUserPass, gcDataString(0), 1)
        ' This split, taken before branching, is what the success path reads after the If block.
        lcmsgsplit = Split(lctempValue, "~")
        If lctempValue.Substring(0, 2) = "99" Then
            lcmsgsplit = Split(lctempValue, "~")
            lcReturnMsg = lcmsgsplit(1).Trim()
        ElseIf lctempValue.Contains("20001") Then
            lcmsgsplit = lctempValue.Split(vbLf)
            lcReturnMsg = lcmsgsplit(0).Substring(lcmsgsplit(0).IndexOf("20001:") + 6)
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrm)
            Return False
        Else
            lcReturnMsg = lctempValue
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrm)
            Return False
        End If
        lcReturnMsg = lcmsgsplit(1).Trim()
        Return True
    End Function

    Public Sub FillDNFillDisplay_Helper()
        Dim lcquery As String, laListval() As String = {"ZonalCode"}
        ' Only the zonal table's link comes from GetDBLinkName; the company table is always read
        ' through cmcdsllink. The one entry in laListval names the single column returned.
        lcquery = " select czocode as ""ZonalCode"" from tblzomast@" & moFrm.GetDBLinkName() & "  inner join tblcompany@cmcdsllink on tblzomast.nfirmnumber = " & _
                  "                                     tblcompany.nfirmnumber " & _
                  " group by czocode " & _
                  " order by czocode "
        moFrm.FillDNFillDisplay(lcquery, laListval, moFrm.chkCboEditFirmNo)
    End Sub
    Public Sub AssignForCodeExists()
        ' These three fields tell the form which column and table to check for an existing code
        ' and what name to show for it.
        moFrm.moCodeExistStruct.CodeColumnName = "czocode"
        moFrm.moCodeExistStruct.TableName = "tblzomast@" + moFrm.GetDBLinkName()
        moFrm.moCodeExistStruct.NameShown = "Zonal"
    End Sub

    Private Sub SetProperParameter(ByRef pOperationList As ArrayList)
        With pOperationList
            ' The layout matches the voucher helper's entries, but here iuact is appended last.
            ' State, city and pin are trimmed; the code, name and address lines are sent
            ' untrimmed.
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" + moFrm.Firms)
            .Add("iczocode¥I¥C¥" + moFrm.ctxtZonalCode.Text)
            .Add("iczoname¥I¥C¥" + moFrm.ctxtZonalName.Text)
            .Add("icaddress1¥I¥C¥" + moFrm.ctxtAdd1.Text)
            .Add("icaddress2¥I¥C¥" + moFrm.ctxtAdd2.Text)
            .Add("icaddress3¥I¥C¥" + moFrm.ctxtAdd3.Text)
            .Add("icstate¥I¥C¥" + moFrm.moLocTrio.TxtEditState.Text.Trim())
            .Add("iccity¥I¥C¥" + moFrm.ctxtCity.Text.Trim())
            .Add("icpin¥I¥C¥" + moFrm.ntxtPinCode.Text.Trim())
            .Add("iuact¥I¥C¥" + moFrm.mCucat)
        End With
    End Sub

    Private Function GetProcedureName() As String
        Return moFrm.GetProperValue("", "ZENSATRO.sp_cdslzonalmast", "ZENSATRO.sp_Ndslzonalmast")
    End Function
End Class
