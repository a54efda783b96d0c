' Builds the SQL text, stored-procedure parameters and lookup settings for the CDSL zone master
' form, reading its fields and controls through the reference passed to the constructor.
' GetDisplayQuery_Helper joins the zone table to the common parameter table for the grid, and
' FillDNFillDisplay_Helper loads firm choices into the form's firm combo. CallProcedure_Helper
' packs the form's current values into "name=value" parameters and reads back a tab-separated
' result string. Each table name becomes "table@link" when GetDBLinkName returns a non-empty name,
' and stays bare otherwise.
Option Compare Text

Public Class FrmCDSLZonalmaster_Helper
    Private moFrmCDSLZonalmaster As FrmCDSLZonalmaster = Nothing


    Public Sub New(ByVal pCDSLZonalmaster As FrmCDSLZonalmaster)
        moFrmCDSLZonalmaster = pCDSLZonalmaster

    End Sub

    ''' <summary>
    ''' Sequence 3 leaves out the Cmt.Lookup_Text AS ZoneState column, and any other value,
    ''' including the default 2, includes it. Both forms still inner join Cmt, so zones whose State
    ''' has no matching CPRL_CD are dropped. The trailing WHERE 1=1 lets callers append " AND ..."
    ''' clauses.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If (lnQuerySeq.Equals(3)) Then
            Return _
             "SELECT DPCZMa.ZoneCode,DPCZMa.ZoneName ," &
              moFrmCDSLZonalmaster.GetProperValue("", "DPCZMa.FirmNo", "Firm") & "," &
             "DPCZMa.AddLine1," & "DPCZMa.AddLine2," & "DPCZMa.AddLine3," &
             "DPCZMa.State," & "DPCZMa.City,DPCZMa.Pin_Code," &
             "DPCZMa.CUCat" & " FROM " &
             IIf(moFrmCDSLZonalmaster.GetDBLinkName() = "", "CDSL_DpmZoneMaster" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ", "CDSL_DpmZoneMaster@" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ") &
             " INNER JOIN " &
             IIf(moFrmCDSLZonalmaster.GetDBLinkName() = "", "CDSL_Common_Parameter1" & moFrmCDSLZonalmaster.GetDBLinkName() & " Cmt ON ", "CDSL_Common_Parameter1@" & moFrmCDSLZonalmaster.GetDBLinkName() & " Cmt ON ") &
             "DPCZMa.State=Cmt.CPRL_CD " & " WHERE 1=1 "
        Else
            Return _
             "SELECT DPCZMa.ZoneCode,DPCZMa.ZoneName ," &
             moFrmCDSLZonalmaster.GetProperValue("", "DPCZMa.FirmNo", "Firm") & "," &
             "DPCZMa.AddLine1," & "DPCZMa.AddLine2," & "Cmt.Lookup_Text" & " AS " & "ZoneState," & "DPCZMa.AddLine3," &
             "DPCZMa.State," & "DPCZMa.City,DPCZMa.Pin_Code," &
             "DPCZMa.CUCat" & " FROM " &
             IIf(moFrmCDSLZonalmaster.GetDBLinkName() = "", "CDSL_DpmZoneMaster" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ", "CDSL_DpmZoneMaster@" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ") &
             " INNER JOIN " &
             IIf(moFrmCDSLZonalmaster.GetDBLinkName() = "", "CDSL_Common_Parameter1" & moFrmCDSLZonalmaster.GetDBLinkName() & " Cmt ON ", "CDSL_Common_Parameter1@" & moFrmCDSLZonalmaster.GetDBLinkName() & " Cmt ON ") &
             "DPCZMa.State=Cmt.CPRL_CD " & " WHERE 1=1 "
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the returned string begins with "00". For example, "00" &amp; vbTab
    ''' &amp; " Saved " sets lcReturnMsg to "Saved". Failures show the message in a box owned by the
    ''' form before returning False.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim lcolParam As New ArrayList
        AddCommonParameters(lcolParam)

        Dim loReturnValue As Object = ExecProcedure(GetFirms(), lcolParam, ReturnMessage, ReturnCode, ReturnValues(0), 1)

        Dim arlReturn() As String
        arlReturn = Split(loReturnValue, vbTab)

        ' The string must have at least two characters here for Substring(0, 2) to run.
        If loReturnValue.Substring(0, 2) = "00" Then
            arlReturn = Split(loReturnValue, vbTab)
            lcReturnMsg = arlReturn(1).Trim
        Else
            If loReturnValue.Contains(vbTab) Then
                arlReturn = loReturnValue.Split(vbTab)
                ' Takes the first tab field and skips to six characters past its first line feed.
                ' With no line feed, IndexOf gives -1, so the text starts at index 5.
                lcReturnMsg = arlReturn(0).Substring(arlReturn(0).IndexOf(vbLf) + 6)
                Dim loMsgBox As DialogResult = ShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrmCDSLZonalmaster)
                Return False
            Else
                lcReturnMsg = loReturnValue
                ShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrmCDSLZonalmaster)
                Return False
            End If
        End If
        ' Reached only on the "00" path, so field 1 exists.
        lcReturnMsg = arlReturn(1).Trim
        Return True
    End Function
    ''' <summary>
    ''' The parameters are "name=value" strings in a fixed order. ADefusercode_in is sent with an
    ''' empty value. Only State, City and Pin_Code are trimmed, and the name and address fields go
    ''' as typed.
    ''' </summary>
    Private Sub AddCommonParameters(ByRef lcolParam As ArrayList)
        With lcolParam
            .Add("ADefusercode_in=")
            .Add("AFirmNo=" & moFrmCDSLZonalmaster.Firms)
            .Add("ZoneCode=" & moFrmCDSLZonalmaster.ctxtZonalCode.Text)
            .Add("ZoneName=" & moFrmCDSLZonalmaster.ctxtZonalName.Text)
            .Add("AddLine1=" & moFrmCDSLZonalmaster.ctxtAdd1.Text)
            .Add("AddLine2=" & moFrmCDSLZonalmaster.ctxtAdd2.Text)
            .Add("AddLine3=" & moFrmCDSLZonalmaster.ctxtAdd3.Text)
            .Add("State=" & moFrmCDSLZonalmaster.moLocTrio.TxtEditState.Text.Trim)
            .Add("City=" & moFrmCDSLZonalmaster.ctxtCity.Text.Trim)
            .Add("Pin_Code=" & moFrmCDSLZonalmaster.ntxtPinCode.Text.Trim)
            .Add("CUCat=" & moFrmCDSLZonalmaster.mCucat)

        End With
    End Sub

    ''' <summary>
    ''' Uses the same expression as the firm column in the display query, so the procedure and the
    ''' grid see the same firm value.
    ''' </summary>
    Private Function GetFirms() As String
        Return moFrmCDSLZonalmaster.GetProperValue("", "DPCZMa.FirmNo", "Firm")
    End Function

    ''' <summary>
    ''' Lists "Firm_No -Firm_Name" for every zone row that matches a Mst_Firms row, ordered by firm
    ''' number, and passes the result to the firm check combo.
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()
        moFrmCDSLZonalmaster.FillDNFillDisplay(
         "SELECT Firm.Firm_No|| ' -' ||Firm.Firm_Name FROM " &
         IIf(moFrmCDSLZonalmaster.GetDBLinkName() = "", "CDSL_DpmZoneMaster" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ", "CDSL_DpmZoneMaster@" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ") &
         "," & "Mst_Firms Firm" & " WHERE 1=1 " & " AND DPCZMa.FirmNo=Firm.Firm_No" &
         " ORDER BY Firm.Firm_no",
         New String() {"Y"},
          moFrmCDSLZonalmaster.chkCboEditFirmNo, Nothing)
    End Sub

    ''' <summary>
    ''' Points the form's code-existence settings at the aliased zone table, so that ZoneCode is
    ''' checked under the label "Dpm Zone Code".
    ''' </summary>
    Public Sub AssignForCodeExists()
        moFrmCDSLZonalmaster.moCodeExistStruct.CodeColumnName = "DPCZMa.ZoneCode"
        moFrmCDSLZonalmaster.moCodeExistStruct.TableName = IIf(moFrmCDSLZonalmaster.GetDBLinkName() = "", "CDSL_DpmZoneMaster" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ", "CDSL_DpmZoneMaster@" & moFrmCDSLZonalmaster.GetDBLinkName() & " DPCZMa ")
        moFrmCDSLZonalmaster.moCodeExistStruct.NameShown = "Dpm Zone Code"
    End Sub


End Class
