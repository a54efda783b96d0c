' Builds the SQL and the stored-procedure call behind a branch master form that can read through
' two database links. Each query or procedure name is written twice, once through cmcdsllink and
' once through CMNSDLLINK, and both are handed to the form's GetProperValue, whose result is used.
' GetDisplayQuery_Helper supplies the branch listing in a short or a full column set.
' FillDNFillDisplay_Helper lists the distinct branch codes. CallProcedure_Helper sends the form's
' field values to a procedure and turns its reply into a message and a success flag.
Option Compare Text

Imports System.Windows.Forms

Public Class FrmCDSLBranchMaster_Helper

    ''' <summary>
    ''' This is the form whose controls and helper methods every member here reads. It is set once,
    ''' by the constructor.
    ''' </summary>
    Private moFrm As FrmCDSLBranchMaster = Nothing
    Public Sub New(ByVal pFrmCDSLBranchMaster As FrmCDSLBranchMaster)
        moFrm = pFrmCDSLBranchMaster
    End Sub

    ''' <summary>
    ''' lnQuerySeq 3 gives the short column list: DP id, region, branch code and name, email and
    ''' firm number. Any other value, including the default 2, also adds the address lines, city,
    ''' state, country, pin code, phone and fax.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String

        'Edited on 10/06/2010
        'To get the firmname and  South Gujarat & Saurashtra Stock Exchange Ltd- explained region
        'South Gujarat & Saurashtra Stock Exchange Ltd- should not right trimmed
        If lnQuerySeq.Equals(3) Then
            ' The cmcdsllink text reads the DP id from ndpid as "Dp Id" and inner-joins
            ' tblcompany, so a branch without a company row is dropped. The CMNSDLLINK text reads
            ' cdpid as "DpId" through a left outer join, which keeps such branches with an empty
            ' DpId. Both texts inner-join the region table on region code and firm number.
            lcQuery = moFrm.GetProperValue("", " Select tblcompany.ndpid                    as ""Dp Id"",        TBLBRANCHMASTER.CROCODE               AS ""RegionCode"",        trim(tblromast.Croname)               as ""RegionName"" ,        tblBranchmaster.cBranchcode           as ""BranchCode"",        trim(tblBranchmaster.cBranchname)     as ""BranchName"",        trim(tblBranchmaster.cBranchemail)    as ""EmailId"",        tblBranchmaster.nFirmnumber as ""FirmNumber""   From TBLBRMAST@cmcdsllink tblBranchMaster  inner join tblcompany@cmcdsllink on tblBranchmaster.nFirmnumber =                                      tblcompany.nFirmnumber  inner join tblromast@cmcdsllink on TBLBRANCHMASTER.CROCODE =                                     tblromast.CROCODE                                 and tblromast.nFirmnumber =                                     tblcompany.nFirmnumber ",
                                                " SELECT tblcompany.cdpid          as ""DpId"",        TBLROMAST.CROCODE         AS ""RegionCode"",        trim(TBLROMAST.CRONAME)         AS ""RegionName"",        TBLBRMAST.CBRANCHCODE     AS ""BranchCode"",        trim(TBLBRMAST.CBRANCHNAME)     AS ""BranchName"",        trim(TBLBRMAST.CBRANCHEMAIL)    AS ""EmailId"",        TBLBRMAST.NFIRMNUMBER     AS ""FirmNumber""   FROM TBLBRMAST@CMNSDLLINK " & _
                                                " left outer join tblcompany@CMNSDLLINK on TBLBRMAST.nFirmnumber =                                      tblcompany.nFirmnumber " & _
                                                " inner join TBLROMAST@CMNSDLLINK on TBLROMAST.CROCODE = TBLBRMAST.CROCODE                                 and TBLROMAST.nFirmnumber =                                     TBLBRMAST.nFirmnumber ")
        Else

            'Modified as on 24/02/2009
            'To get firm name in Browse, as told capturing of firm name is SEBI Requirement.
            'this modificiaton applies on all the Browse as Well as Print reports.
            'FirmNumber to be added in the select statements.
            'This is change is applied only for CDSL & NSDL, for Fund Transfer Change is necessary in Existing select statement.
            lcQuery = moFrm.GetProperValue("", " Select tblcompany.ndpid                as ""Dp Id"",        TBLBRANCHMASTER.CROCODE         AS ""RegionCode"",        trim(tblromast.Croname)               as ""RegionName"" ,        tblBranchmaster.cBranchcode     as ""BranchCode"",        trim(tblBranchmaster.cBranchname)     as ""BranchName"",        tblBranchmaster.cBranchaddress1 as ""Address1"",        tblBranchmaster.cBranchaddress2 as ""Address2"",        tblBranchmaster.cBranchaddress3 as ""Address3"",        tblBranchmaster.cBranchcity     as ""City"",        tblBranchmaster.cBranchstate    as ""State"",        tblBranchmaster.cBranchcountry  as ""Country"",        tblBranchmaster.cBranchzip      as ""PinCode"",        tblBranchmaster.cBranchphone1   as ""TelNo"",        tblBranchmaster.cBranchfax      as ""FaxNo"",        trim(tblBranchmaster.cBranchemail)    as ""EmailId"",        tblBranchmaster.nFirmnumber as ""FirmNumber""   From TBLBRMAST@cmcdsllink tblBranchMaster  inner join tblcompany@cmcdsllink on tblBranchmaster.nFirmnumber =                                      tblcompany.nFirmnumber  inner join tblromast@cmcdsllink on TBLBRANCHMASTER.CROCODE =                                     tblromast.CROCODE                                 and tblromast.nFirmnumber =                                     tblcompany.nFirmnumber ",
                                                "SELECT tblcompany.cdpid          as ""DpId"",        TBLROMAST.CROCODE         AS ""RegionCode"",        trim(TBLROMAST.CRONAME)         AS ""RegionName"",        TBLBRMAST.CBRANCHCODE     AS ""BranchCode"",        trim(TBLBRMAST.CBRANCHNAME)     AS ""BranchName"",        trim(TBLBRMAST.CBRANCHADDRESS1) AS ""Address1"",        trim(TBLBRMAST.CBRANCHADDRESS2) AS ""Address2"",        trim(TBLBRMAST.CBRANCHADDRESS3) AS ""Address3"",        TBLBRMAST.CBRANCHCITY     AS ""City"",        TBLBRMAST.CBRANCHSTATE    AS ""State"",        TBLBRMAST.CBRANCHCOUNTRY  AS ""Country"",        TBLBRMAST.CBRANCHZIP      AS ""PinCode"",        TBLBRMAST.CBRANCHPHONE1   AS ""TelNo"",        TBLBRMAST.CBRANCHFAX      AS ""FaxNo"",        trim(TBLBRMAST.CBRANCHEMAIL)    AS ""EmailId"",        TBLBRMAST.NFIRMNUMBER     AS ""FirmNumber""   FROM TBLBRMAST@CMNSDLLINK " & _
                                                " left outer join tblcompany@CMNSDLLINK on TBLBRMAST.nFirmnumber =                                      tblcompany.nFirmnumber " & _
                                                " inner join TBLROMAST@CMNSDLLINK on TBLROMAST.CROCODE = TBLBRMAST.CROCODE                                 and TBLROMAST.nFirmnumber =                                     TBLBRMAST.nFirmnumber ")
        End If

        Return lcQuery

    End Function

    Public Function FillDNFillDisplay_Helper() As String
        Dim lcQuery As String

            ' Groups on cBranchcode so each code appears once, sorted. The link name comes from
            ' the form, so the same text serves both slots of GetProperValue.
            lcQuery = " select cBranchcode as ""BranchCode"" from TBLBRMAST@" & moFrm.GetDBLinkName & "  group by cBranchcode " & _
                      " order by cBranchcode "

            Return moFrm.GetProperValue("", lcQuery, lcQuery)

    End Function


    ''' <summary>
    ''' Returns True only when the reply starts with "99". In that case lcReturnMsg holds the text
    ''' between the first and second "~", so "99~Saved ~x" gives "Saved". When there is no "~", it
    ''' holds everything after the two-digit code, so "99Saved" gives "Saved". Any other reply is
    ''' passed back whole in lcReturnMsg, and the function returns False.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean


        Dim lcProcName As String
        Dim lcRetVal As Object
        Dim lcRetArr() As String
        Dim loPrc_Ops As New ArrayList

        With loPrc_Ops
            'add all Operations in the ArrayList as written below
            'there is one rule to be followed ...
            ' "proceduerParamName-->Type-->char,Number,varchar,"
            .Add("Oresult¥O¥C¥")
            ' Each input entry is the parameter name, I, C and the raw control text, joined by
            ' "¥". The values are sent untrimmed, exactly as typed.
            .Add("icUact¥I¥C¥" & moFrm.mCucat)
            .Add("icFirmNumber¥I¥C¥" & moFrm.Firms) 'Added on 17/02/2009

            .Add("icbranchcode¥I¥C¥" & moFrm.ctxtBranchCode.Text)
            .Add("icbranchname¥I¥C¥" & moFrm.ctxtBranchName.Text)
            .Add("icbranchaddress1¥I¥C¥" & moFrm.ctxtAdd1.Text)
            .Add("icbranchaddress2¥I¥C¥" & moFrm.ctxtAdd2.Text)
            .Add("icbranchaddress3¥I¥C¥" & moFrm.ctxtAdd3.Text)
            .Add("icbranchcity¥I¥C¥" & moFrm.moLocCombo.TxtEditCity.Text)
            .Add("icbranchstate¥I¥C¥" & moFrm.moLocCombo.TxtEditState.Text)
            .Add("icbranchcountry¥I¥C¥" & moFrm.moLocCombo.TxtEditCountry.Text)
            .Add("icbranchzip¥I¥C¥" & moFrm.ntxtPinCode.Text)
            .Add("icbranchphone1¥I¥C¥" & moFrm.ntxtTelNo.Text)
            .Add("icbranchfax¥I¥C¥" & moFrm.ntxtFaxNo.Text)
            .Add("icbranchemail¥I¥C¥" & moFrm.ctxtEmailId.Text)
            ' EditValue is joined as an object, so a Nothing region code leaves the entry with an
            ' empty value.
            .Add("icrocode¥I¥C¥" & moFrm.leRegionCode.EditValue)
        End With
        ' The procedure name is chosen the same way as the queries, with the first slot left
        ' empty.
        lcProcName = moFrm.GetProperValue("", "Zensatro.sp_CDSLBranch", "ZENSATRO.sp_NSDLBranch")

        ' Runs the procedure with the global user id, password and first connection string. The
        ' reply is then handled late-bound as a string.
        lcRetVal = LD_ExecProcedure(lcProcName, loPrc_Ops, gcUserId, gcUserPass, gcDataString(0), 1)
        ' This exact reply is replaced with a DP-id wording, and the function returns False.
        If lcRetVal.Equals("01ERRORFirm cannot be left blank") Then
            lcReturnMsg = " Dp id cannot be blank."
            Return False
        Else
            If lcRetVal.Substring(0, 2) = "99" Then
                If lcRetVal.Contains("~") Then
                    ' Only the part between the first and second "~" is kept, trimmed.
                    lcRetArr = Split(lcRetVal, "~")
                    lcReturnMsg = lcRetArr(1).Trim
                Else
                    lcReturnMsg = lcRetVal.Substring(2, lcRetVal.Length - 2)
                End If

            Else
                ' The failure reply is returned as it stands. No message box is shown here, so the
                ' caller must display it.
                lcReturnMsg = lcRetVal
                Return False
            End If
        End If
        Return True
    End Function
End Class
