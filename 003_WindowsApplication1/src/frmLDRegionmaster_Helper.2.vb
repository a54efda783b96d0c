' Builds SQL text and stored-procedure arguments for a region master form, reading every value
' from that form's controls and helpers. Each table, column and procedure name comes as a pair
' passed to the form's GetProperValue. The first alternative uses cfirmnumber columns over
' cmldlink tables. The second uses nfirmnumber columns over cmcdsllink tables and joins tblcompany
' to show a Dp Id. Saving goes through CallProcedure_Helper, which gathers arguments with
' SetProperParameter, runs the procedure named by GetProcedureName, and turns the returned string
' into a success flag and a message. Option Compare Text makes = string comparisons ignore case.
Option Compare Text

Public Class frmLDRegionmaster_Helper
    ''' <summary>
    ''' Every method reads and writes through this form. If the constructor is given Nothing, the
    ''' first call throws a NullReferenceException.
    ''' </summary>
    Private moFrm As frmLDRegionmaster = Nothing
    Public Sub New(ByVal pLDRegionMaster As frmLDRegionmaster)
        moFrm = pLDRegionMaster
    End Sub
#Region "                                    Form Related Helper Function                                    "
    Public Sub FillDNFillDisplay_Helper()
        Dim lcSqlStatement As String
        ' Grouping by CROCODE yields one row per region code, even when several firms use the same
        ' code. The link name from GetDBLinkName is appended after "@", and the form's ORDER BY
        ' text goes last.
        lcSqlStatement = " Select CROCODE as ""RegionCode"" from " & moFrm.GetProperValue("tblregionmaster", "tblromast", "") & "@" & moFrm.GetDBLinkName() & " " _
                       & "  group by CROCODE " & moFrm.GetOrderBy()
        ' New String(0) declares an upper bound of 0, giving a one-element array that names the
        ' RegionCode alias from the query.
        Dim pcColumnList As String() = New String(0) {"RegionCode"}
        moFrm.FillDNFillDisplay(lcSqlStatement, pcColumnList, moFrm.chkCboEditFirmNo)
    End Sub


    Public Sub AssignForCodeExists()
        ' Sets the form's code-existence settings. Here the database link is written into the
        ' table literal rather than taken from GetDBLinkName.
        moFrm.moCodeExistStruct.CodeColumnName = "CROCODE"
        moFrm.moCodeExistStruct.TableName = moFrm.GetProperValue("tblregionmaster@cmldlink", "tblromast@cmcdsllink", "")
        moFrm.moCodeExistStruct.NameShown = "Region"
    End Sub


    ''' <summary>
    ''' A value of 3 gives the short column list. Any other value, including the default 2, also
    ''' returns Address1 to Address3. For the first alternative that means 5 versus 8 columns; for
    ''' the second, 6 versus 9.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            ' Zones are joined on both code and firm number, so a zone code reused by another firm
            ' does not match. The inner joins drop regions that have no matching zone row.
            Return moFrm.GetProperValue(" Select Tblregion.cfirmnumber as ""FirmNumber""," _
                                         & "        Tblregion.czocode     as ""ZonalCode""," _
                                         & "        trim(Tblzonalmast.czoname)  as ""ZonalName""," _
                                         & "        Tblregion.crocode     as ""RegionCode""," _
                                         & "        trim(Tblregion.croname)     as ""RegionName""" _
                                         & "   FROM Tblregionmaster@cmldlink Tblregion " _
                                         & " inner join Tblzonalmaster@cmldlink tblzonalmast on Tblregion.czocode = " _
                                         & "                                                         Tblzonalmast.czocode " _
                                         & "                                                     and Tblzonalmast.cfirmnumber = " _
                                         & "                                                         Tblregion.cfirmnumber",
                 " Select tblcompany.ndpid as ""Dp Id"",      " _
                                            & " Tblregion.czocode as ""ZonalCode"", " _
                                            & "      trim(Tblzonalmast.czoname) as ""ZonalName"", " _
                                            & "      Tblregion.crocode as ""RegionCode"", " _
                                            & "      trim(Tblregion.croname) as ""RegionName"", " _
                                            & "      Tblregion.nfirmnumber as ""FirmNumber"" " _
                                            & " FROM tblromast@cmcdsllink Tblregion" _
                                            & " inner join tblzomast@cmcdsllink tblzonalmast on Tblregion.czocode = " _
                                            & "                                                     Tblzonalmast.czocode " _
                                            & "                                             and Tblzonalmast.nfirmnumber = " _
                                            & "                                                Tblregion.nfirmnumber" _
                                            & " inner join tblcompany@cmcdsllink tblcompany on tblcompany.nfirmnumber = " _
                                            & "                                               Tblregion.nfirmnumber", "")
        Else
            ' Uses the same joins as the short form, with the three trimmed address columns added
            ' before the FROM clause.
            Return moFrm.GetProperValue(" Select Tblregion.cfirmnumber as ""FirmNumber""," _
                                        & "        Tblregion.czocode     as ""ZonalCode""," _
                                        & "        trim(Tblzonalmast.czoname)  as ""ZonalName""," _
                                        & "        Tblregion.crocode     as ""RegionCode""," _
                                        & "        trim(Tblregion.croname)     as ""RegionName""," _
                                        & "        trim(Tblregion.caddress1)   as ""Address1""," _
                                        & "        trim(Tblregion.caddress2)   as ""Address2""," _
                                        & "        trim(Tblregion.caddress3)   as ""Address3""" _
                                        & "   FROM Tblregionmaster@cmldlink Tblregion " _
                                        & " inner join Tblzonalmaster@cmldlink tblzonalmast on Tblregion.czocode = " _
                                        & "                                                         Tblzonalmast.czocode " _
                                        & "                                                     and Tblzonalmast.cfirmnumber = " _
                                        & "                                                         Tblregion.cfirmnumber",
                " Select tblcompany.ndpid as ""Dp Id"",      " _
                                           & " Tblregion.czocode as ""ZonalCode"", " _
                                           & "      trim(Tblzonalmast.czoname) as ""ZonalName"", " _
                                           & "      Tblregion.crocode as ""RegionCode"", " _
                                           & "      trim(Tblregion.croname) as ""RegionName"", " _
                                           & "      trim(Tblregion.caddress1) as ""Address1"", " _
                                           & "      trim(Tblregion.caddress2) as ""Address2"", " _
                                           & "      trim(Tblregion.caddress3) as ""Address3"", " _
                                           & "      Tblregion.nfirmnumber as ""FirmNumber"" " _
                                           & " FROM tblromast@cmcdsllink Tblregion" _
                                           & " inner join tblzomast@cmcdsllink tblzonalmast on Tblregion.czocode = " _
                                           & "                                                     Tblzonalmast.czocode " _
                                           & "                                             and Tblzonalmast.nfirmnumber = " _
                                           & "                                                Tblregion.nfirmnumber" _
                                           & " inner join tblcompany@cmcdsllink tblcompany on tblcompany.nfirmnumber = " _
                                           & "                                               Tblregion.nfirmnumber", "")
        End If
    End Function
#End Region

#Region "                                       Browse Related Function Helper                                          "

    Public Function GetZonesQuery_Helper() As String
        ' GetFirmNumber_Brok is given "','" as its separator. An empty result leaves out both the
        ' firm filter and the HAVING clause, so zones of every firm are listed.
        Dim lcFirmNo As String = moFrm.GetFirmExistence.GetFirmNumber_Brok("','")
        Dim lcCommandstatement As String = String.Empty
        lcCommandstatement = " Select  CZOCODE as ""Code"" ," _
                            & "  CZONAME as ""ZonalName""  from " & moFrm.GetProperValue("tblzonalmaster", "tblzomast", "") & "@" & moFrm.GetDBLinkName()
        If Not lcFirmNo.Equals(String.Empty) Then
            ' The firm column name follows the active alternative: cfirmnumber or nfirmnumber.
            lcCommandstatement += " where " & moFrm.GetProperValue("cfirmnumber", "nfirmnumber", "") & " in (" & lcFirmNo & ")"
        End If
        ' Code and name are grouped together, so one code stored under two names gives two rows,
        ' each counted separately.
        lcCommandstatement += " group by CZOCODE,CZONAME "
        If Not lcFirmNo.Equals(String.Empty) Then
            ' Keeps only zones whose row count equals the number of comma-separated firm entries.
            ' Example: with three entries the split gives 3, so a zone with rows for only two
            ' firms is dropped.
            lcCommandstatement += " having count(CZOCODE)  = " + lcFirmNo.Split(",").Count.ToString
        End If
        lcCommandstatement += " order by CZONAME "
        Return lcCommandstatement
    End Function

    ''' <summary>
    ''' Returns True only when the result starts with "99". The other two outcomes show the message
    ''' on the form and return False. On success the message is only handed back through
    ''' lcReturnMsg.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim lclistStr As ArrayList = New ArrayList()
        SetProperParameter(lclistStr)
        Dim lsArrInserUpdate() As String = Nothing
        ' The result is a late-bound Object. The checks below treat it as a string of at least two
        ' characters; a shorter one makes Substring throw.
        Dim lsReturnValue As Object = ModDataCall.LD_ExecProcedure(GetProcedureName(), lclistStr, gcUserId, gcUserPass, gcDataString(0), 1)
        If lsReturnValue.Substring(0, 2) = "99" Then
            ' The success text is the status, then "~", then the message. Example: "99~Saved"
            ' yields "Saved" after Trim.
            lsArrInserUpdate = Split(lsReturnValue, "~")
            lcReturnMsg = lsArrInserUpdate(1).Trim
        ElseIf lsReturnValue.Contains("20001") Then
            lsArrInserUpdate = lsReturnValue.Split(vbLf)
            ' Takes the first line and keeps the text right after "20001:" (6 characters),
            ' untrimmed. Example: "...20001: Code exists" yields " Code exists".
            lcReturnMsg = (lsArrInserUpdate(0).Substring(lsArrInserUpdate(0).IndexOf("20001:") + 6))
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
            Return False
        Else
            ' Any other returned text is used whole as the message.
            lcReturnMsg = lsReturnValue
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
            Return False
        End If
        Return True
    End Function
    Private Function GetProcedureName() As String
        ' The procedure name is chosen by the same pairing as the queries, so the arguments match
        ' the active alternative.
        Return moFrm.GetProperValue("Zensatro.sp_ldregion", "Zensatro.sp_CdslRegion", "")
    End Function
    Private Function GetSearchFiledsList() As String
        Return moFrm.GetProperValue("LD-Firm Number§Tblregion.cfirmnumber¥LD-Zonal Code§Tblregion.czocode¥LD-Zonal Name§Tblzonalmast.czoname¥LD-Region Code§Tblregion.CROCODE¥LD-Region Name§Tblregion.CRONAME " _
                                    , "LD-DP ID§tblcompany.ndpid¥LD-Zonal Code§Tblregion.czocode¥LD-Zonal Name§Tblzonalmast.czoname¥LD-Region Code§Tblregion.CROCODE¥LD-Region Name§Tblregion.CRONAME ", "")
    End Function
    Private Function GetBrowseInputString() As String
        Return moFrm.GetProperValue("CFIRMNAME,CROCODE,CRONAME", "ndpid,CROCODE,CRONAME", "")
    End Function
    Private Sub SetProperParameter(ByRef pOperationList As ArrayList)
        With pOperationList
            ' Each entry is name¥direction¥type¥value, added in a fixed order. The leading output
            ' slot has an empty value part.
            .Add("Oresult¥O¥C¥") ' OResult 
            .Add("icfirmnumber¥I¥C¥" & moFrm.Firms)
            ' Concatenating with & turns a Nothing EditValue into an empty value part.
            .Add("iczocode¥I¥C¥" & moFrm.leZoneCode.EditValue)
            .Add("icrocode¥I¥C¥" + moFrm.ctxtRegionCode.Text)
            .Add("icroname¥I¥C¥" + moFrm.ctxtRegionName.Text)
            .Add("icaddress1¥I¥C¥" + moFrm.ctxtAdd1.Text)
            .Add("icaddress2¥I¥C¥" + moFrm.ctxtAdd2.Text)
            .Add("icaddress3¥I¥C¥" + moFrm.ctxtAdd3.Text)
            If moFrm.CurrentDp.Equals(CCMDPBase.Depository.LD) Then
                ' This entry is added only for the LD depository. It passes the first four
                ' characters of gcFinancialyear, which therefore needs at least four.
                .Add("icfinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
            End If
            .Add("iuact¥I¥C¥" & moFrm.mCucat)
        End With
    End Sub
#End Region

End Class
