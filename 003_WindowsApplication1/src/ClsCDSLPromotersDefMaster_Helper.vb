' Builds Oracle-style SQL text for a CDSL promoters master form and passes it to that form or to
' the common browse and search dialogs. Every table name gets the value from pcClientConn as a
' suffix, and pcClientConn asks the form each time it is called. For client code "150284", browse
' and display queries get a random value appended after "|" and are then run through EncryptSql.
' Browse and Find show a modal dialog, take the first returned field, format it into pcStrSqlQry
' and pass the result to the form's FindIndex.
Option Compare Text

Imports CCMService.Common

Public Class ClsCDSLPromotersDefMaster_Helper
    ''' <summary>
    ''' Owning form, set once in the constructor; every helper reads the connection value from it
    ''' and sends its results back to it.
    ''' </summary>
    Dim pcFrmPromotersMast As frmCDSLPromotersDefMasters

    Public Sub New(ByVal pFrmPromotersMast As frmCDSLPromotersDefMasters)
        pcFrmPromotersMast = pFrmPromotersMast
    End Sub

    ''' <summary>
    ''' Builds the code/value/status list query and hands it to the form's FillDNFillDisplay,
    ''' together with the three column names to show and the chkCboEditFirmNo control.
    ''' </summary>
    Public Sub FillDnFillDisplay_Helper()
        Dim lcQrystring As String = ""

        lcQrystring &= " select comp2 DisPCode, compval DisPValue, status disPStatus, "
        lcQrystring &= " to_number(BO_ID) BO_ID, "
        lcQrystring &= " clients_firm_gui_code "
        ' The table name is "clients_firm_gui_" plus the connection value, so a value of "X" reads
        ' from clients_firm_gui_X.
        lcQrystring &= " from " & IIf(pcClientConn() = gcFieldClientCd, " clients_firm_gui_" & pcClientConn() & " ", " clients_firm_gui_" & pcClientConn()) & " order by DisPCode "

        ' For this client code only, the query string changes: a Rnd value is stored in the shared
        ' CommonSqlRandomValue, appended after "|", and the whole string is encrypted. Anything
        ' that receives lcQrystring must expect that form.
        If CommonClientCd = "150284" Then
            CommonSqlRandomValue = CStr(Rnd())
            lcQrystring = lcQrystring & "|" & CommonSqlRandomValue
            Logger.WriteLog(LogCategory.Normal, "Types of Browse/Search going to enc :" & lcQrystring)

            lcQrystring = CommonCryptoEngine.EncryptSql(lcQrystring, "<SQL_ENCRYPTION_KEY>")

            Logger.WriteLog(LogCategory.Normal, "Types of Browse/Search returning from enc :" & lcQrystring)
        End If

        ' These names must match the column aliases in the select above, or the display columns
        ' will not bind.
        Dim pSel_Dis_Fields As String() = {
            "DisPCode",
            "DisPValue",
            "disPStatus"
            }

        pcFrmPromotersMast.FillDNFillDisplay(lcQrystring, pSel_Dis_Fields, pcFrmPromotersMast.chkCboEditFirmNo, CommonClientCd)

    End Sub

    ''' <summary>
    ''' Returns the query text without running it. It keeps only rows whose DP_ID appears in the
    ''' promoters_CDSL_extra_info table and whose BO_ID appears there as well; the two checks are
    ''' separate, so they do not match the values as a pair.
    ''' </summary>
    Public Function GetDisplayrecord() As String

        Dim lcRetQrystring As String = ""

        ' Plain select is used only when the connection value equals gcTableClient; in every other
        ' case duplicates are removed with distinct.
        If pcClientConn() = gcTableClient Then
            lcRetQrystring &= "select "
        Else
            lcRetQrystring &= "select distinct  "
        End If

        lcRetQrystring &= " to_number(DP_ID) DP_ID ,"
        lcRetQrystring &= " to_number(BO_ID) BO_ID, "
        lcRetQrystring &= " upd_dt,"
        lcRetQrystring &= " clients_firm_gui_code "
        lcRetQrystring &= " from " & IIf(pcClientConn() = gcFieldClientCd, " clients_firm_gui_" & pcClientConn() & " ", " clients_firm_gui_" & pcClientConn()) & " where DP_ID in (select DP_ID from " & IIf(pcClientConn() = gcFieldClientCd, "promoters_CDSL_extra_info_" & pcClientConn() & " ", "promoters_CDSL_extra_info_" & pcClientConn()) & ") and BO_ID in (select BO_ID from " & IIf(pcClientConn() = gcFieldClientCd, "promoters_CDSL_extra_info_" & pcClientConn() & " ", "promoters_CDSL_extra_info_" & pcClientConn()) & ") "
        ' LIKE '%' matches every non-null value, so these two filters add nothing beyond the IN
        ' checks above.
        lcRetQrystring &= " and DP_ID like '%' "
        lcRetQrystring &= " and BO_ID like '%' "
        lcRetQrystring &= " order by DP_ID, BO_ID "

        If CommonClientCd = "150284" Then
            CommonSqlRandomValue = CStr(Rnd())
            lcRetQrystring = lcRetQrystring & "|" & CommonSqlRandomValue
            Logger.WriteLog(LogCategory.Normal, "Types of Browse/Search going to enc :" & lcRetQrystring)

            lcRetQrystring = CommonCryptoEngine.EncryptSql(lcRetQrystring, "<SQL_ENCRYPTION_KEY>")

            Logger.WriteLog(LogCategory.Normal, "Types of Browse/Search returning from enc :" & lcRetQrystring)
        End If

        Return lcRetQrystring

    End Function

    Public Sub GetBrowse_Helper()

        Dim lcQrystring As String = ""
        Dim FrmBrw_Common As New FrmCommonBrowse


        ' The inner query is wrapped so that the browse dialog sees a single derived table; the
        ' closing bracket is added with the order by.
        lcQrystring &= "select * from ( "

        If pcClientConn() = gcTableClient Then
            lcQrystring &= "select "
        Else
            lcQrystring &= "select distinct  "
        End If

        lcQrystring &= " upd_dt,"
        lcQrystring &= " clients_firm_gui_code "
        lcQrystring &= " from " & IIf(pcClientConn() = gcFieldClientCd, " clients_firm_gui_" & pcClientConn() & " ", " clients_firm_gui_" & pcClientConn()) & " where DP_ID in (select DP_ID from " & IIf(pcClientConn() = gcFieldClientCd, "promoters_CDSL_extra_info_" & pcClientConn() & " ", "promoters_CDSL_extra_info_" & pcClientConn()) & ") and BO_ID in (select BO_ID from " & IIf(pcClientConn() = gcFieldClientCd, "promoters_CDSL_extra_info_" & pcClientConn() & " ", "promoters_CDSL_extra_info_" & pcClientConn()) & ") "
        lcQrystring &= " and DP_ID like '%' "
        lcQrystring &= " and BO_ID like '%' "
        lcQrystring &= " order by DP_ID, BO_ID ) "

        If CommonClientCd = "150284" Then
            CommonSqlRandomValue = CStr(Rnd())
            lcQrystring = lcQrystring & "|" & CommonSqlRandomValue
            Logger.WriteLog(LogCategory.Normal, "Types of Browse/Search going to enc :" & lcQrystring)

            lcQrystring = CommonCryptoEngine.EncryptSql(lcQrystring, "<SQL_ENCRYPTION_KEY>")

            Logger.WriteLog(LogCategory.Normal, "Types of Browse/Search returning from enc :" & lcQrystring)
        End If

        FrmBrw_Common.pcBrowFormCap = "Promoters - CDSL"
        FrmBrw_Common.pcBrowQuery = lcQrystring
        ' This call blocks until the user closes the browse dialog, and it sets pcBrowRetString.
        FrmBrw_Common.ShowDialog(pcFrmPromotersMast)
        Dim arr As String()
        ' The returned row is split on gcFldSep, and the first field is used as the lookup key.
        arr = Split(FrmBrw_Common.pcBrowRetString, gcFldSep)
        ' An empty return string means nothing was chosen, so FindIndex is skipped.
        If FrmBrw_Common.pcBrowRetString <> "" Then
            ' pcStrSqlQry acts as a format template; its {0} placeholder receives the selected
            ' key.
            Dim lcFindValue As String = String.Format(pcStrSqlQry, arr(0))
            pcFrmPromotersMast.FindIndex(lcFindValue, Nothing, True, True)
        End If


    End Sub
    ''' <summary>
    ''' Resolves the table suffix through the form's GetProperValue, passing an empty string,
    ''' gcFieldClientCd and gcTableClient.
    ''' </summary>
    Private Function pcClientConn() As String
        Return pcFrmPromotersMast.GetProperValue("", gcFieldClientCd, gcTableClient)
    End Function

    ''' <summary>
    ''' Uses the same filtered query as browse, but shows it in frmCommonSearch and splits the
    ''' result on gcColSep instead of gcFldSep.
    ''' </summary>
    Public Sub GetFind_helper()
        Dim lcQrystring As String = ""
        Dim FrmFind As New frmCommonSearch

        lcQrystring &= "select * from ( "

        If pcClientConn() = gcTableClient Then
            lcQrystring &= "select "
        Else
            lcQrystring &= "select distinct  "
        End If

        lcQrystring &= " clients_firm_gui_code "
        lcQrystring &= " from " & IIf(pcClientConn() = gcFieldClientCd, " clients_firm_gui_" & pcClientConn() & " ", " clients_firm_gui_" & pcClientConn()) & " where DP_ID in (select DP_ID from " & IIf(pcClientConn() = gcFieldClientCd, "promoters_CDSL_extra_info_" & pcClientConn() & " ", "promoters_CDSL_extra_info_" & pcClientConn()) & ") and BO_ID in (select BO_ID from " & IIf(pcClientConn() = gcFieldClientCd, "promoters_CDSL_extra_info_" & pcClientConn() & " ", "promoters_CDSL_extra_info_" & pcClientConn()) & ") "
        lcQrystring &= " and DP_ID like '%' "
        lcQrystring &= " and BO_ID like '%' "
        lcQrystring &= " order by DP_ID, BO_ID ) "

        FrmFind.pcSearchFormCap = "Promoters - CDSL"
        FrmFind.SearchSQL = lcQrystring
        ' Limits the search to the BO_ID column; the trailing comma is kept as the list format
        ' expected by SearchFiledsList.
        FrmFind.SearchFiledsList = "BO_ID,"
        FrmFind.ShowDialog(pcFrmPromotersMast)
        Dim arr As String()
        arr = Split(FrmFind.pcSearchRetString, gcColSep)
        If FrmFind.pcSearchRetString <> "" Then
            Dim lcFindValue As String = String.Format(pcStrSqlQry, arr(0))
            pcFrmPromotersMast.FindIndex(lcFindValue, Nothing, True, True)
        End If

    End Sub

End Class
