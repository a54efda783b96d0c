' Builds the Oracle SQL text for a report listing active, approved firm members with their role,
' designation and contact details, for firms picked by file-number prefix and SOFT_DATETIME range.
' The loop runs twice: the first pass builds an inner query of application numbers with a type
' code, and the second wraps it, through getcommondetailsquery, into the member-detail query. Both
' passes get the same firm and date filters. When gcKSINSQL is 1, the finished query is tagged
' with a random suffix and encrypted before it is returned.
Option Strict Off
Option Explicit On

Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client


Partial Public Class clsClientReports

    '*  This report GetPMLAReports
    '****************************************************************************************************************
    Public Function getpmlareports(ByVal loclsconnect As clsconnection, ByVal tcFirm As String, ByVal tcFromdate As String, ByVal tcTodate As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lnLoopCount As Integer
        Dim lcQuery As String = ""
        Dim lcCommonQuery As String = ""
        Dim lcQueryDetails As String = ""
        ' Pass 0 must finish before pass 1, because pass 1 embeds lcQueryDetails, including the
        ' filters that pass 0 appended to it.
        For lnLoopCount = 0 To 1
            lcQuery = ""
            lcCommonQuery = ""
            If lnLoopCount = 0 Then
                ' Type is 1 when NATASSIGN contains '=Pos' or 'Reg', 2 for '=Mem' or '=Cor', and 3
                ' otherwise; for example, '=Mem' gives 2.
                lcQueryDetails = lcQueryDetails + " Select distinct FIRMDS.Appno, case when NATASSIGN like '%=Pos%' or NATASSIGN like '%Reg%' then 1 when NATASSIGN like '%=Mem%' or NATASSIGN like '%=Cor%' then 2 else 3 end as Type From FIRMDS inner join FIRM on FIRM.APPNO = FIRMDS.APPNO where FIRMDS.APPNO is not null "
            Else
                lcQuery = lcQuery + " SELECT  FIRM.ESTBNAME,FIRM.ESTBADD1,DECODE(to_char(FIRM.ESTBCONST),'1','Individual','2','Proprietorship','3','Partnership','4','Private Limited','5','Public Limited','6','Joint Venture','7','Trust','8','Body Corporate','9','Government Department','10','Limited Company')CONST, FIRM.ESTBTELE1, FIRM.ESTBMOBILE, FIRM.ESTBFAX1, TMPTAB.APPNO As APPL_NO, A.FMEMNAME as NAME, E.DESIGNATION As DESIGNATION, DECODE(TO_CHAR(A.FMEMROLE),'1','Promoter/ Chairman','2','Promoter/ Managing Director','3','Promoter/ Executive Director','4','Promoter/ Director','5','Promoter','6','Nominee Promoter/Chairman','7','Nominee Promoter/Managing Director','8','Nominee Promoter/Executive Director','9','Nominee Promoter/Director','10','Nominee Promoter','11','Independent Director','12','Chief Executive Officer','13','Chief Financial Officer','14','Principal Officer','15','Compliance Officer','16','Director','17','Designated partner','20','Nominee Independent Director') As DESIGNATION, E.FMEMADD1 as ADD1, TO_CHAR(E.FMEMSTATE) As STATE ,TO_CHAR(E.FMEMCITY) As CITYNAME , DECODE( TO_CHAR(E.FMEMCOUNTRY), '99',E.FMEMFCONAME, TO_CHAR(E.FMEMPIN)) as PIN ,  DECODE( TO_CHAR(E.FMEMCOUNTRY), '99','INDIA')   AS COUNTRY , E.FMEMTEL1 as  tel1 , E.FMEMFAX1 As fax1, E.FMEMMOBILE as MOBILE  From (" + getcommondetailsquery(False, lcQueryDetails, True) + " ) TMPTAB "
                lcQuery = lcQuery + " Inner join firm on firm.APPNO = TMPTAB.APPNO "
                lcQuery = lcQuery + " Left Join FIRMMEMBER A on A.APPNO=FIRM.APPNO "
                lcQuery = lcQuery + " left join firmmemdpt e on e.appno = firm.appno and e.fmemslno = a.fmemslno "
                lcQuery = lcQuery + " LEFT JOIN DESIGNATION ON DESIGNATION.DESIGCODE = E.DEPT_DEGN "
                lcQuery = lcQuery + " WHERE A.FMEMACTION = '1' AND A.FMEMSTATUS = '1' "
                lcQuery = lcQuery + " AND (( A.FMEMAPPDATE  IS NULL and A.fmemdicapdt is null) OR "
                ' Roles 1, 3, 9, 16, 17 and 20 are tested on FMEMAPPDATE and every other role on
                ' fmemdicapdt; a member with both dates null passes the previous line instead.
                lcQuery = lcQuery + " CASE WHEN A.fmemROLE IN ('1','3','9','16','17','20') THEN  A.FMEMAPPDATE  ELSE A.fmemdicapdt  END  Between '30-Sep-1904' And SYSDATE ) "
                ' Keeps department rows whose stock number matches the first two characters of the
                ' firm's FILENO, or that have none.
                lcQuery = lcQuery + " and ( E.FMEMSTOCKNO = SUBSTR(FIRM.FILENO,1,2) Or E.FMEMSTOCKNO is null) "
                lcQuery = lcQuery + " and E.fmemaction = '1' "
                lcQuery = lcQuery + " and e.FMEMASSTATUS In ('1','6') "
                lcQuery = lcQuery + " and A.FMEMNAME is not null "
                lcQuery = lcQuery + " and A.APPNO = TMPTAB.APPNO "
                lcQuery = lcQuery + " and A.fmemapprej in ('1','6') "
            End If
            ' Each single quote in an input is doubled so it stays inside its SQL literal. When
            ' the firm value compares as NULL, DECODE yields '00' as the prefix to match.
            lcCommonQuery = lcCommonQuery + " and ( SUBSTR(FIRM.FILENO,1,2) = DECODE('" + Replace(tcFirm, "'", "''") + "', NULL, '00', '" + Replace(tcFirm, "'", "''") + "')) "
            lcCommonQuery = lcCommonQuery + " and FIRM.SOFT_DATETIME >= '" + Replace(tcFromdate, "'", "''") + "'"
            lcCommonQuery = lcCommonQuery + " and FIRM.SOFT_DATETIME <= '" + Replace(tcTodate, "'", "''") + "' "

            If lnLoopCount = 0 Then
                ' Pass 0 sends the filters to the inner query, and pass 1 sends them to the outer
                ' query.
                lcQueryDetails = lcQueryDetails + lcCommonQuery
            Else
                lcQuery = lcQuery + lcCommonQuery
            End If


        Next

        If gcKSINSQL = 1 Then
            ' The random value appended after "###" makes each call produce a different text for
            ' the same query; the plain and encrypted forms are both logged.
            _randomSuffix = Rnd()
            lcQuery = lcQuery + vbLf & "###" & _randomSuffix
            Logger.WriteLog(LogCategory.Info, "beforeencrptQuery : " & lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "y")
            Logger.WriteLog(LogCategory.Info, "lcQuery : " & lcQuery)
        End If

        Return (lcQuery)

    End Function

End Class
