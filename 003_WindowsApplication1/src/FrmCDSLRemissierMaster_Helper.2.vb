' Supplies the remissier master form with its SQL and its save call, picking each piece of text
' through the form's GetProperValue. That call gets an empty first argument, then the
' CDSL-flavoured text (cmcdsllink, Sp_Cdsl...) and then the NSDL one. Browse and find build their
' queries from GetDisplayQuery_Helper, show a common dialog and pass the chosen remissier code and
' firm number to the form's FindIndex. CallProcedure_Helper fills its argument list through
' SetProperParameter and runs the procedure named by GetProcedureName. Edit controls such as
' ctxtRemissierCode are reached late-bound through CObj(moFrm), so they are resolved only at run
' time and a renamed control fails then, not at compile time.
Option Compare Text

Public Class FrmCDSLRemissierMaster_Helper

    ''' <summary>
    ''' Form given to the constructor; every member of this helper reads from it or writes to it.
    ''' </summary>
    Private moFrm As FrmDpBase

    Sub New(ByVal pFrmRemissierMast As FrmDpBase)
        moFrm = pFrmRemissierMast
    End Sub

    ''' <summary>
    ''' A value of 3 gives the shorter find query without the address columns; any other value,
    ''' including the default 2, gives the full display query. The CDSL text left-joins tblbrmast on
    ''' both branch code and firm number, so a remissier without a matching branch still appears
    ''' with empty branch columns. The NSDL text has no branch table and returns fewer columns.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return moFrm.GetProperValue("", "select tblcompany.ndpid           as  ""Dp Id""," & _
                                       "        tblbrmast.cbranchcode                as ""BranchCode""," & _
                                       "        trim(tblbrmast.cbranchname)          as ""BranchName""," & _
                                       "        tblremimast.cremissiercode           as ""RemissierCode""," & _
                                       "        trim(tblremimast.cremissiername)     as ""RemissierName""," & _
                                       "        tblremimast.nfirmnumber              as ""FirmNumber""" & _
                                       "   from tblremimast@cmcdsllink left outer join tblbrmast@cmcdsllink on tblbrmast.cbranchcode = tblremimast.cbranchcode" & _
                                       "                      and tblbrmast.nfirmnumber = tblremimast.nfirmnumber" & _
                                       "  inner join tblcompany@cmcdsllink on tblcompany.nfirmnumber = tblremimast.nfirmnumber ", _
                                        "select tblcompany.Cdpid           as  ""Dp Id""," & _
                                       "        tblremimast.cremissiercode           as ""RemissierCode""," & _
                                       "        trim(tblremimast.cremissiername)     as ""RemissierName""," & _
                                       "        tblremimast.nfirmnumber              as ""FirmNumber""" & _
                                       "   from tblremimast@cmnsdllink inner join tblcompany@cmnsdllink on tblcompany.nfirmnumber = tblremimast.nfirmnumber ")

        Else
            Return moFrm.GetProperValue("", "select tblcompany.ndpid                      as  ""Dp Id""," & _
                                       "        tblbrmast.cbranchcode                as ""BranchCode""," & _
                                       "        trim(tblbrmast.cbranchname)          as ""BranchName""," & _
                                       "        tblremimast.cremissiercode           as ""RemissierCode""," & _
                                       "        trim(tblremimast.cremissiername)     as ""RemissierName""," & _
                                       "        trim(tblremimast.cremissieraddress1) as ""Address1""," & _
                                       "        trim(tblremimast.cremissieraddress2) as ""Address2""," & _
                                       "        trim(tblremimast.cremissieraddress3) as ""Address3""," & _
                                       "        tblremimast.nfirmnumber              as ""FirmNumber""" & _
                                       "   from tblremimast@cmcdsllink left outer join tblbrmast@cmcdsllink on tblbrmast.cbranchcode = tblremimast.cbranchcode" & _
                                       "                      and tblbrmast.nfirmnumber = tblremimast.nfirmnumber" & _
                                       "  inner join tblcompany@cmcdsllink on tblcompany.nfirmnumber = tblremimast.nfirmnumber ", _
                                        "select tblcompany.Cdpid           as  ""Dp Id""," & _
                                       "        tblremimast.cremissiercode           as ""RemissierCode""," & _
                                       "        trim(tblremimast.cremissiername)     as ""RemissierName""," & _
                                       "        trim(tblremimast.cremissieraddress1) as ""Address1""," & _
                                       "        trim(tblremimast.cremissieraddress2) as ""Address2""," & _
                                       "        trim(tblremimast.cremissieraddress3) as ""Address3""," & _
                                       "        tblremimast.nfirmnumber              as ""FirmNumber""" & _
                                       "   from tblremimast@cmnsdllink inner join tblcompany@cmnsdllink on tblcompany.nfirmnumber = tblremimast.nfirmnumber ")
        End If

    End Function

    ''' <summary>
    ''' Returns True when the procedure's reply starts with "99" and puts the trimmed text after the
    ''' first "~" in lcReturnMsg, so "99~Saved" gives "Saved". Any other reply is copied whole into
    ''' lcReturnMsg, shown in a message owned by the form, and False is returned. The call uses the
    ''' global user id, password and first connection string.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim larrResult() As String
        Dim ldatatable As Object
        Dim lprcparam As New System.Collections.ArrayList()

        ' The list must be filled before the call; for CDSL it carries one more entry, the branch
        ' code.
        SetProperParameter(lprcparam)
        ldatatable = LD_ExecProcedure(GetProcedureName(), lprcparam, gcUserId, gcUserPass, gcDataString(0), 1)
        larrResult = Split(ldatatable, "~")

        ' Only the "99" prefix counts as success; the reply is split on "~" and its second field
        ' is the message.
        If ldatatable.Substring(0, 2) = "99" Then
            larrResult = Split(ldatatable, "~")
            lcReturnMsg = larrResult(1).Trim
        Else
            lcReturnMsg = ldatatable
            ZensatroShowMessage(lcReturnMsg, , , , moFrm)
            Return False
        End If

        lcReturnMsg = larrResult(1).Trim
        Return True

    End Function

    ''' <summary>
    ''' GROUP BY yields each remissier code once, sorted, across all firms, read over the link
    ''' returned by GetDBLinkName. The query goes to the form's FillDNFillDisplay together with the
    ''' chkCboEditFirmNo control.
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()
        Dim lsFillDNQuery As String = " select tblremimast.CREMISSIERCODE as ""RemissierCode"" from tblremimast@" & moFrm.GetDBLinkName() & "  group by CREMISSIERCODE " & _
                                      " order by CREMISSIERCODE "
        moFrm.FillDNFillDisplay(lsFillDNQuery, New String() {"RemissierCode"}, CObj(moFrm).chkCboEditFirmNo)

    End Sub

    Public Sub OnBrowse_Helper()
        Dim lsSQLQuery As String
        ' Browse uses the full display query (sequence 2); both variants end with a space, so the
        ' form's ORDER BY text can be appended directly.
        lsSQLQuery = GetDisplayQuery_Helper() + moFrm.GetOrderBy()
        Dim lcvalue As Object
        Dim lcWhere As Object
        Dim lcFirmNumber As Object
        Dim larrvalues() As String

        With New FrmCommonBrowse
            .pcBrowFormCap = "Browse : " & moFrm.Text
            .pcColWidth = moFrm.GetProperValue("", "80,80,100,80,100,80,80", "80,80,100,80,100,80,80")
            .Width = 1000
            .pcBrowQuery = lsSQLQuery
            .pcBrowseInputString = moFrm.GetProperValue("", "ndpid", "Cdpid,cbranchcode,cbranchname") & "," & _
                                   "cremissiercode,cremissiername," & _
                                   "cremissieraddress1,cremissieraddress2,cremissieraddress3," & _
                                   "nfirmnumber"


            .mbmultivalue = True
            ' Attached before ShowDialog so the form's grConFirmDetails_DataSourceChanged runs
            ' whenever the browse grid's data source changes while the dialog is open.
            AddHandler .grconBrowse.DataSourceChanged, AddressOf CObj(moFrm).grConFirmDetails_DataSourceChanged
            .ShowDialog(moFrm)
            ' A Nothing return string leaves the form's position unchanged.
            If .pcBrowRetString Is Nothing Then
            Else
                larrvalues = Split(.pcBrowRetString, ",")
                If larrvalues.Count > 0 Then
                    ' The firm number and remissier code come from the grid's focused row, not
                    ' from the returned string.
                    lcFirmNumber = .grvwBrowse.GetRowCellValue(.grvwBrowse.FocusedRowHandle, "FirmNumber")
                    lcvalue = .grvwBrowse.GetRowCellValue(.grvwBrowse.FocusedRowHandle, "RemissierCode")
                    ' Single quotes are doubled so the code sits inside a SQL string literal; a
                    ' code AB'C becomes 'AB''C'.
                    lcWhere = " RemissierCode = '" & Convert.ToString(lcvalue).Replace("'", "''") & "'"
                    moFrm.FindIndex(lcWhere, lcFirmNumber, True, False)
                End If

                RemoveHandler .grconBrowse.DataSourceChanged, AddressOf CObj(moFrm).grConFirmDetails_DataSourceChanged

            End If
            .Dispose()

        End With

    End Sub

    Public Sub OnFind_Helper()
        Dim lsSearchSQL As String
        Dim larrValues As String()

        ' Find uses query 3, so the dialog shows six columns for CDSL (Dp Id, branch code, branch
        ' name, remissier code, remissier name, firm number) and four for NSDL, matching the six
        ' and four widths below.
        lsSearchSQL = GetDisplayQuery_Helper(3)

        With New frmCommonSearch
            .pcSearchFormCap = "Find : " & moFrm.Text
            .pcColWidth = moFrm.GetProperValue("", "80,80,100,80,100,80", "80,80,100,80")
            .Height = 348
            .Width = 850
            .SearchSQL = lsSearchSQL
            .OrderBy = moFrm.GetOrderBy()
            ' Each search field is written as "LD-label§column" and the entries are joined by ¥.
            ' The branch entries come only with the CDSL text, so NSDL offers DP ID, remissier
            ' code and remissier name.
            .SearchFiledsList = "LD-DP ID§tblcompany." & moFrm.GetProperValue("", "ndpid", "Cdpid") & "¥" & _
                                moFrm.GetProperValue("", "LD-Branch Code§tblbrmast.cbranchcode¥", "") & _
                                moFrm.GetProperValue("", "LD-Branch Name§tblbrmast.cbranchname¥", "") & _
                                "LD-Remissier Code§tblremimast.cremissiercode¥" & _
                                "LD-Remissier Name§tblremimast.cremissiername "

            AddHandler .grConSearch.DataSourceChanged, AddressOf CObj(moFrm).grConFirmDetails_DataSourceChanged
            .ShowDialog(moFrm)
            ' The returned string is split on ¥, and fewer than two parts means nothing is
            ' located.
            larrValues = Split(.pcSearchRetString, "¥")

            If larrValues.Count > 1 Then

                Dim lcvalue As String = String.Empty
                Dim lcFirmNumber As String = String.Empty
                Dim lcWhere As String

                ' The indexes follow the column order of query 3: for CDSL the remissier code is
                ' column 3 and the firm number column 5. NSDL lacks the two branch columns, so
                ' they are 1 and 3. If CurrentDp is neither, both stay empty and the filter
                ' becomes RemissierCode = ''.
                If moFrm.CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
                    lcvalue = larrValues(3)
                    lcFirmNumber = larrValues(5)

                ElseIf moFrm.CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
                    lcvalue = larrValues(1)
                    lcFirmNumber = larrValues(3)


                End If

                lcWhere = " RemissierCode = '" & lcvalue.Replace("'", "''") & "'"
                moFrm.FindIndex(lcWhere, lcFirmNumber, True, False)

            End If

            ' Unlike browse, the handler is removed whether or not a row was located, before the
            ' dialog is disposed.
            RemoveHandler .grConSearch.DataSourceChanged, AddressOf CObj(moFrm).grConFirmDetails_DataSourceChanged
            .Dispose()

        End With


    End Sub

    ''' <summary>
    ''' Points the form's code-exists check at CREMISSIERCODE in tblremimast over the current link,
    ''' with Remissier as the display name.
    ''' </summary>
    Public Sub AssignForCodeExists()
        With moFrm.moCodeExistStruct
            .CodeColumnName = "CREMISSIERCODE "
            .TableName = "tblremimast@" + moFrm.GetDBLinkName()
            .NameShown = "Remissier"
        End With
    End Sub

    Private Function GetProcedureName() As String

        Return moFrm.GetProperValue("", "ZENSATRO.Sp_CdslRemissierMast", "ZENSATRO.Sp_NsdlRemissierMast")
    End Function

    Private Sub SetProperParameter(ByRef pOperationList As System.Collections.ArrayList)
        With pOperationList
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" + moFrm.Firms)
            If moFrm.CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
                .Add("icbranchcode¥I¥C¥" & CObj(moFrm).ctxtBranchCode.Text)
            End If
            .Add("icremissiercode¥I¥C¥" & CObj(moFrm).ctxtRemissierCode.Text)
            .Add("icremissiername¥I¥C¥" & CObj(moFrm).ctxtRemissierName.Text)
            .Add("icremissieraddress1¥I¥C¥" & CObj(moFrm).ctxtAdd1.Text)
            .Add("icremissieraddress2¥I¥C¥" & CObj(moFrm).ctxtAdd2.Text)
            .Add("icremissieraddress3¥I¥C¥" & CObj(moFrm).ctxtAdd3.Text)

            .Add("iuact¥I¥C¥" & moFrm.mCucat)

        End With
    End Sub

End Class
