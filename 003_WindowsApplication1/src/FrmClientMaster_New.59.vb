' Loads the multi-firm part of the client master for one client number and fills its grids and
' edit fields in a fixed order of sections. Each section builds a SQL text from ResText fragments
' plus client values, optionally encrypts it, and passes it either to FillGridFromQuery with a
' target grid or to GetDataTableFromServer for a DataTable the code then binds and post-processes.
' Most sections add one fragment per firm taken from grVwMultifirmDetails, so that grid must
' already be loaded with the client's firms and their selection flags before this routine runs.
' The form-level mblnDefaultSelection picks between two variants of the first query and of the
' bank product fields, and is cleared at the end so only the first load after it is set uses the
' default variants. Option Compare Text makes every String = comparison here case-insensitive,
' including the checks against gcSettings, lsFlagValue, gcClientType and mcClientCategory.
Option Compare Text

Imports CCMService.Common
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Controls
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Load Data Based on Service "

    ''' <summary>
    ''' Takes the common client number and writes straight into controls on
    ''' gfrmClientMaster.loUsrMultiFirm; it returns nothing and reports failures only through
    ''' WriteErrorLog. Later sections depend on earlier ones: lsFlagValue must be read before the
    ''' jobbing, delivery, extra, turnover and carry queries are built, and the DP and bank grids
    ''' must be bound before the read-only block checks their DataSource. The client number is an
    ''' Integer and is concatenated without quoting. Text taken from controls or cells has its
    ''' single quotes doubled first, so O'Neil is sent as O''Neil.
    ''' </summary>
    Friend Sub LoadMFData(ByVal mmpcommonclientnumber As Integer)
        Dim loConsql As DataTable
        ' lsFlagValue starts empty and stays empty when the flag query returns no row. lbExchFlag
        ' and mnrow belong to the exchange-related section near the end.
        Dim lssql As String = "", lsRetMsg As String = "", lsFlagValue As String = "", ncnt As Integer = 0, mnrow As Integer = 0, lbExchFlag As Boolean = False
        Dim bitsegment As Boolean, lsEntryBy As String, lsCommonFlag As String
        Try
            ' The first query has a fixed part and slots. Each mblnDefaultSelection test swaps one
            ' fragment, so both variants keep the same overall shape and the fragments that follow
            ' attach the same way.
            lssql = ResText(2544899)
            lssql &= ResText(2545231)
            lssql &= ResText(2545545)
            lssql &= ResText(2545851)
            ' When mblnDefaultSelection is True, some fragments are replaced by values typed on
            ' other tabs, here the KRA application number and further down the cheque print name.
            ' When it is False, fixed fragments stand in their place.
            If mblnDefaultSelection Then
                lssql &= ResText(2546197)
            Else
                lssql &= ResText(2546302)
            End If
            lssql &= ResText(2546383)
            If mblnDefaultSelection Then
                ' The KRA text is trimmed and its quotes are doubled before it is wrapped by
                ' ResText(1209429) and ResText(1744873). Input such as D'Souza is therefore sent
                ' as D''Souza.
                lssql = lssql & ResText(1209429) & gfrmClientMaster.loUsrKRADetails.ctxtfhkraapplno.Text.Trim.Replace("'", "''") & ResText(1744873)
            Else
                lssql &= ResText(2546661)
            End If
            lssql &= ResText(2546885)
            lssql &= ResText(2547225)
            If mblnDefaultSelection Then
                lssql &= ResText(2547431)
            Else
                lssql &= ResText(2547540)
            End If
            lssql &= ResText(2547625)
            lssql &= ResText(2547917)
            lssql &= ResText(2548289)
            If mblnDefaultSelection Then
                lssql &= ResText(2548675)
            Else
                lssql &= ResText(2548770)
            End If
            lssql &= ResText(2548928)
            If mblnDefaultSelection Then
                lssql &= ResText(2549078)
            Else
                lssql &= ResText(2549183)
            End If
            lssql &= ResText(2549264)
            If mblnDefaultSelection Then
                ' Same pattern as the KRA slot, but with the cheque print name from the LD details
                ' tab. ToString runs before Trim, so an empty box simply yields an empty value.
                lssql = lssql & ResText(1209429) & loUsrLDDetails.ctxtchqprintname.Text.ToString.Trim.Replace("'", "''") & ResText(1746811)
            Else
                lssql &= ResText(2549450)
            End If
            lssql &= ResText(2549533)
            lssql &= ResText(2550709)
            ' The client number is inserted twice in a row, each time followed by ResText(5403).
            ' It is not escaped because it is an Integer.
            lssql = lssql & ResText(2550925) & mmpcommonclientnumber & ResText(5403)
            lssql = lssql & ResText(2551020) & mmpcommonclientnumber & ResText(5403)
            lssql &= ResText(2551113)
            lssql &= ResText(2551287)
            lssql &= ResText(2551457)
            lssql &= ResText(2551597)
            lssql &= ResText(2551741)
            ' Convert.ToString turns a Nothing EditValue into an empty string, so no firm selected
            ' on the LD tab still produces valid concatenation rather than an exception.
            lssql &= ResText(2551877) & Convert.ToString(gfrmClientMaster.loUsrLDDetails.leldfirmname.EditValue).Replace("'", "''") & ResText(4414)
            lssql &= ResText(2551962)
            lssql = lssql & ResText(2552083) & mmpcommonclientnumber & ResText(5403)
            lssql &= ResText(2552180)
            ' This block repeats before every query. When gcEncryptSqlFlag is 1, a random suffix
            ' is appended after ResText(38018), the plain text is logged, and the whole string is
            ' replaced by its encrypted form. The same flag is then passed to the fetch call along
            ' with the text.
            If gcEncryptSqlFlag = 1 Then
                ' Rnd returns a Single in the range 0 inclusive to 1 exclusive, for example
                ' 0.7055475. gcSqlRandom is shared and is overwritten by each section, so it only
                ' ever holds the suffix of the latest query.
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                ' Logging happens before encryption, so the SQL log always holds the readable text
                ' including the random suffix.
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                ' From here on lssql holds only the encrypted text. Any fragment appended after
                ' this point would be joined to ciphertext, which is why the block always comes
                ' last in a section.
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            ' Fills the other-details grid for the client, using ResText(4259) as the firm column
            ' key that every later section also uses.
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grconmfotherdet, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)
            ' The other-details grid is made read-only straight after loading, whatever the client
            ' type. The read-only block at the end repeats this for the other grids only under
            ' certain conditions.
            gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.OptionsBehavior.Editable = False
            SetGridCaptions(ResText(1747512))

            loConsql = Nothing
            ' The segment query starts with the client number and mbin_grid_allow_updation. The
            ' per-firm loop below then appends one fragment per selected firm, and
            ' ResText(2555297) closes the text after the loop.
            lssql = ResText(2552310) & mmpcommonclientnumber & ResText(2553002) & mbin_grid_allow_updation
            ' Slot 16 of gcSettings is compared case-insensitively. Only a match reveals the two
            ' extra columns of the other-details grid, and they are never hidden here.
            If gcSettings(16) = ResText(2553342) Then
                gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.Columns(ResText(1738782)).Visible = True
                gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.Columns(ResText(1738855)).Visible = True
            End If
            ' grVwMultifirmDetails supplies the list of firms. Scanning stops at the first row
            ' with a blank firm, so rows after a gap are never read. For example, with rows A(1),
            ' B(0), blank, C(1), only A gets a fragment.
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    ' A row whose firm cell holds DBNull would give an empty string from ToString
                    ' and end the scan here as well.
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    ' Only rows whose ResText(1546969) cell equals 1 add a fragment. The firm
                    ' appears twice, both times quote-escaped, around the client number. With no
                    ' selected firm, the query is just the prefix plus the closing fragment.
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then lssql &= ResText(2553351) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(4414) & ResText(2554533) & ResText(2554873) & ResText(2462190) & mmpcommonclientnumber & ResText(2554922) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(764842) & ResText(2554999) & ResText(2555145)
                Next
            End With
            ' The closing fragment is appended after the loop and before encryption, so it must
            ' not be moved below the encryption block.
            lssql &= ResText(2555297)
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            ' Segment results go to grConMFSegment, and SetGridCaptions then applies the caption
            ' set named by ResText(1748839) to the loaded grid.
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFSegment, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)
            SetGridCaptions(ResText(1748839))

            loConsql = Nothing
            ' The product query uses the same firm loop as the segment query. The only differences
            ' are the fragments, the ResText(14452) quoting around the firm and the
            ' ResText(2556289) tail.
            lssql = ResText(2555338) & mmpcommonclientnumber & ResText(2555606) & mbin_grid_allow_updation
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then lssql &= ResText(2555647) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452) & ResText(2465100) & ResText(2465211) & ResText(2464583) & ResText(2464630) & mmpcommonclientnumber & ResText(5403) & ResText(2464687) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(969985)
                Next
            End With
            lssql &= ResText(2556289)
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFProduct, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)

            loConsql = Nothing
            ' This single-value lookup is not tied to the client. Its first row's ResText(1638630)
            ' column becomes lsFlagValue, which decides whether the next five per-firm queries get
            ' an extra clause.
            lssql = ResText(2556360)
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)
            ' A missing table or zero rows leaves lsFlagValue empty. That table is only disposed
            ' inside the branch.
            If Not loConsql Is Nothing AndAlso loConsql.Rows.Count > 0 Then
                lsFlagValue = loConsql.Rows(0).Item(ResText(1638630)).ToString.Trim
                loConsql.Dispose()
            End If

            loConsql = Nothing
            ' The jobbing query puts mbin_grid_allow_updation before the client number, the
            ' reverse of the segment and product prefixes. The per-firm block below is a
            ' multi-fragment sub-select rather than a single fragment.
            lssql = ResText(2556552) & mbin_grid_allow_updation & ResText(2557524) & mmpcommonclientnumber & ResText(5403)
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    ' Jobbing, delivery, extra and turnover share fragments 1640201, 2558030,
                    ' 1639399, 1639531, 1639602 and 2473431 and differ only in the fragments that
                    ' pick their service. The carry section differs also in its leading fragments
                    ' and adds two more.
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then
                        lssql &= ResText(2557780)
                        lssql &= ResText(1640201)
                        lssql &= ResText(2558030)
                        lssql &= ResText(1639399)
                        ' The firm is inserted twice per selected row, once here and once in the
                        ' service-specific fragment. Both copies use ResText(14452) as the closing
                        ' quote fragment.
                        lssql &= ResText(1639531) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql &= ResText(1639602)
                        lssql &= ResText(2473431)
                        lssql &= ResText(2473633)
                        lssql &= ResText(2473815) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql = lssql & ResText(2473076) & mmpcommonclientnumber & ResText(2473898)
                        ' The comparison is case-insensitive because of Option Compare Text. When
                        ' lsFlagValue matches ResText(2134), each selected firm's block gets the
                        ' ResText(1639746) clause.
                        If lsFlagValue = ResText(2134) Then lssql &= ResText(1639746)
                    End If
                Next
            End With
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            ' The jobbing grid is reached through the form's own loUsrMultiFirm field rather than
            ' through gfrmClientMaster like the other grids. The two references coincide only when
            ' this form is gfrmClientMaster.
            FillGridFromQuery(lssql, lsRetMsg, loUsrMultiFirm.grConMFJobbing, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)
            ' The lookup named by ResText(1752908) is configured only after the jobbing grid has
            ' been filled. ResText(2193) and an empty string are passed as the extra arguments.
            SetRepoGridLookupEdit(ResText(1752908), (mbin_grid_allow_updation), ResText(2193), "")

            loConsql = Nothing
            ' The delivery section repeats the jobbing pattern, with ResText(2559542), 2475505,
            ' 2475689 and 2474918 as its service-specific fragments. Its result goes to
            ' grConMFDelivery.
            lssql = ResText(2558300) & mbin_grid_allow_updation & ResText(2559284) & mmpcommonclientnumber & ResText(5403)
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then
                        lssql &= ResText(2559542)
                        lssql &= ResText(1640201)
                        lssql &= ResText(2558030)
                        lssql &= ResText(1639399)
                        lssql &= ResText(1639531) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql &= ResText(1639602)
                        lssql &= ResText(2473431)
                        lssql &= ResText(2475505)
                        lssql &= ResText(2475689) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql = lssql & ResText(2474918) & mmpcommonclientnumber & ResText(2473898)
                        ' This applies the same lsFlagValue rule as the jobbing section, so both
                        ' sections always either carry the extra clause or lack it together.
                        If lsFlagValue = ResText(2134) Then lssql &= ResText(1639746)
                    End If
                Next
            End With
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFDelivery, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)

            loConsql = Nothing
            ' The extra-charges section follows the same pattern, with fragments 2561038, 2478777,
            ' 2478961 and 2479046, and its result goes to grConMFExtra.
            lssql = ResText(2559794) & mbin_grid_allow_updation & ResText(2560782) & mmpcommonclientnumber & ResText(5403)
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then
                        lssql &= ResText(2561038)
                        lssql &= ResText(1640201)
                        lssql &= ResText(2558030)
                        lssql &= ResText(1639399)
                        lssql &= ResText(1639531) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql &= ResText(1639602)
                        lssql &= ResText(2473431)
                        lssql &= ResText(2478777)
                        lssql &= ResText(2478961) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql = lssql & ResText(2479046) & mmpcommonclientnumber & ResText(2473898)
                        If lsFlagValue = ResText(2134) Then lssql &= ResText(1639746)
                    End If
                Next
            End With
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFExtra, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)

            loConsql = Nothing
            ' The turnover section reuses the jobbing opening fragment ResText(2557780) but uses
            ' its own service fragments 2477063, 2477239 and 2476639.
            lssql = ResText(2561290) & mbin_grid_allow_updation & ResText(2562212) & mmpcommonclientnumber & ResText(5403)
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then
                        lssql &= ResText(2557780)
                        lssql &= ResText(1640201)
                        lssql &= ResText(2558030)
                        lssql &= ResText(1639399)
                        lssql &= ResText(1639531) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql &= ResText(1639602)
                        lssql &= ResText(2473431)
                        lssql &= ResText(2477063)
                        lssql &= ResText(2477239) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql = lssql & ResText(2476639) & mmpcommonclientnumber & ResText(2473898)
                        If lsFlagValue = ResText(2134) Then lssql &= ResText(1639746)
                    End If
                Next
            End With
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFTurn, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)

            loConsql = Nothing
            ' In the carry section the client number comes before mbin_grid_allow_updation, and a
            ' third fragment follows the prefix. Its per-firm block starts with different
            ' fragments from jobbing.
            lssql = ResText(2562454) & mmpcommonclientnumber & ResText(2563018) & mbin_grid_allow_updation & ResText(2563099)
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then
                        lssql &= ResText(2563415)
                        lssql &= ResText(2563661)
                        lssql &= ResText(2563768)
                        lssql &= ResText(1639399)
                        lssql &= ResText(1639531) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql &= ResText(1639602)
                        lssql &= ResText(2473431)
                        lssql &= ResText(2480173)
                        lssql &= ResText(2480351) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql = lssql & ResText(2480430) & mmpcommonclientnumber & ResText(2473898)
                        ' Two extra fragments close each carry firm block before the optional
                        ' lsFlagValue clause, so that clause always comes last in the block.
                        lssql &= ResText(1642003)
                        lssql &= ResText(1642072)
                        If lsFlagValue = ResText(2134) Then lssql &= ResText(1639746)
                    End If
                Next
            End With
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            ' BestFitColumns runs after the fill so the column widths match the loaded carry data.
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFCarry, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)
            gfrmClientMaster.loUsrMultiFirm.grVwMFCarry.BestFitColumns()

            loConsql = Nothing
            ' These three values drive the per-firm default marking in the DP section and are
            ' reset here so nothing carries over.
            bitsegment = False
            lsEntryBy = ""
            lsCommonFlag = ""

            ' The DP grid is emptied first. When the section below is skipped or finds nothing,
            ' the grid stays without a DataSource, and the read-only block relies on that to show
            ' placeholder captions.
            gfrmClientMaster.loUsrMultiFirm.grConMFDpDetails.DataSource = Nothing

            ' The DP section runs on later loads, or always when gcMultiFirmMode equals
            ' ResText(2193). VB Or evaluates both sides.
            If Not mblnDefaultSelection Or gcMultiFirmMode = ResText(2193) Then
                lssql = ResText(2564182) & mnpcommonclientnumber & ResText(2566958) & mbin_grid_allow_updation & ResText(2567374)
                If gcEncryptSqlFlag = 1 Then
                    gcSqlRandom = CStr(Rnd())
                    lssql = lssql & ResText(38018) & gcSqlRandom
                    Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                    lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
                End If
                ' The DP table is fetched directly rather than through FillGridFromQuery, because
                ' its rows are needed below to mark defaults and fill the text boxes.
                loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)
                If Not loConsql Is Nothing Then
                    If loConsql.Rows.Count > 0 Then

                        gfrmClientMaster.loUsrMultiFirm.grConMFDpDetails.DataSource = loConsql.DefaultView
                        ' The firm column is left editable and receives the repFirmLookup editor
                        ' after SetRepoGridLookupEdit has prepared the lookup for
                        ' ResText(1742205).
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(4259)).OptionsColumn.AllowEdit = True
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.BestFitColumns()
                        SetRepoGridLookupEdit(ResText(1742205), mbin_grid_allow_updation)

                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(4259)).ColumnEdit = repFirmLookup
                        ' The edit fields first take the first DP row's firm, code, ID and
                        ' beneficiary account. The loop at 387 overwrites the code, ID and account
                        ' if some row is flagged as default.
                        gfrmClientMaster.loUsrMultiFirm.lemfdpfirmedit.EditValue = loConsql.Rows(0).Item(ResText(4259)).ToString.Trim
                        gfrmClientMaster.loUsrMultiFirm.lemfdpfirmedit.Text = loConsql.Rows(0).Item(ResText(4259)).ToString.Trim
                        gfrmClientMaster.loUsrMultiFirm.ctxtMFDPCode.Text = loConsql.Rows(0).Item(ResText(2471178)).ToString.Trim
                        gfrmClientMaster.loUsrMultiFirm.ctxtMFDPID.Text = loConsql.Rows(0).Item(ResText(763078)).ToString.Trim
                        gfrmClientMaster.loUsrMultiFirm.ctxtMFBenaccount.Text = loConsql.Rows(0).Item(ResText(2471193)).ToString.Trim
                        ' Two columns use the check editor. Column ResText(1732292) is the one the
                        ' loops below set to 1 and read back.
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1130443)).ColumnEdit = repFlagCheck
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1732292)).ColumnEdit = repFlagCheck

                        ' Column ResText(1542594) is locked while the eight columns after it get a
                        ' plain text editor.
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1542594)).OptionsColumn.AllowEdit = False
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543042)).ColumnEdit = repTextEdit
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543435)).ColumnEdit = repTextEdit
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543500)).ColumnEdit = repTextEdit
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543575)).ColumnEdit = repTextEdit
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543644)).ColumnEdit = repTextEdit
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543707)).ColumnEdit = repTextEdit
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543796)).ColumnEdit = repTextEdit
                        gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.Columns(ResText(1543862)).ColumnEdit = repTextEdit

                        ' The same index mrow is used for both the grid view row and the DataTable
                        ' row, so the marking assumes the view shows the table's rows in their
                        ' original order.
                        Dim ldgrdview As GridView = gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails

                        ' Scanning stops at the first grid row whose ResText(1542136) value is
                        ' blank.
                        For mrow As Integer = 0 To loConsql.Rows.Count - 1

                            ' The blank check reads the grid, while the values used in the query
                            ' come from loConsql, which the grid is bound to.
                            If ldgrdview.GetRowCellValue(mrow, ResText(1542136)).ToString.Trim = "" Then
                                Exit For
                            End If
                            ' When the firm differs from the last firm queried, the found flag is
                            ' reset so the new firm gets its own lookup. For rows F1, F1, F2: if
                            ' row 0 finds a match, row 1 is skipped and row 2 is queried afresh.
                            If Not lsEntryBy = loConsql.Rows(mrow).Item(ResText(4259)).ToString.Trim Then
                                bitsegment = False
                            End If

                            ' A blank ResText(1542432) value is replaced by the ResText(5403)
                            ' fragment without quote escaping. Any other value is trimmed and
                            ' quote-escaped.
                            If loConsql.Rows(mrow).Item(ResText(1542432)).ToString.Trim = "" Then
                                lsCommonFlag = ResText(5403)
                            Else
                                lsCommonFlag = loConsql.Rows(mrow).Item(ResText(1542432)).ToString.Trim.Replace("'", "''")
                            End If

                            ' Rows are queried only until one row of the current firm gets a
                            ' match. A firm's rows are treated as one group only while they are
                            ' consecutive, so F1, F2, F1 checks F1 again at the third row.
                            If bitsegment = False Then
                                lssql = String.Empty
                                lssql = lssql & ResText(2567618)
                                lssql = lssql & ResText(2567729) & loConsql.Rows(mrow).Item(ResText(1542136)).ToString.Trim.Replace("'", "''") & ResText(4414)
                                lssql = lssql & ResText(2567808) & loConsql.Rows(mrow).Item(ResText(1542326)).ToString.Trim.Replace("'", "''") & ResText(4414)
                                lssql = lssql & ResText(2567879) & lsCommonFlag & ResText(4414)
                                lssql = lssql & ResText(2567996) & loConsql.Rows(mrow).Item(ResText(4259)).ToString.Trim.Replace("'", "''") & ResText(4414)
                                ' Each check pairs the row's code, ID, flag and firm with the
                                ' client number. A returned row means the DP record is matched,
                                ' and that grid row is flagged 1.
                                lssql = lssql & ResText(2568067) & mmpcommonclientnumber
                                If gcEncryptSqlFlag = 1 Then
                                    gcSqlRandom = CStr(Rnd())
                                    lssql = lssql & ResText(38018) & gcSqlRandom
                                    Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                                    lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
                                End If
                                Dim ldtnew As DataTable = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)

                                If Not ldtnew Is Nothing Then
                                    ' A null or empty result leaves bitsegment False, so the next
                                    ' row of the same firm is also tried.
                                    If ldtnew.Rows.Count > 0 Then
                                        ldgrdview.SetRowCellValue(mrow, ResText(1732292), 1)
                                        bitsegment = True
                                    End If
                                End If
                                If Not ldtnew Is Nothing Then ldtnew.Dispose()
                                ' lsEntryBy changes only when a query has run, and every row of
                                ' the current firm after a match is skipped.
                                lsEntryBy = loConsql.Rows(mrow).Item(ResText(4259)).ToString.Trim
                            End If
                        Next

                        ' The first row flagged 1 becomes the one shown in the DP code, ID and
                        ' beneficiary account boxes, replacing the row-0 values. When no row is
                        ' flagged, the row-0 values remain.
                        For mrow As Integer = 0 To gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.RowCount
                            If gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.GetRowCellValue(mrow, ResText(1732292)) = 1 Then
                                gfrmClientMaster.loUsrMultiFirm.ctxtMFDPCode.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.GetRowCellValue(mrow, ResText(1542136)).ToString()
                                gfrmClientMaster.loUsrMultiFirm.ctxtMFDPID.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.GetRowCellValue(mrow, ResText(1542326)).ToString()
                                gfrmClientMaster.loUsrMultiFirm.ctxtMFBenaccount.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.GetRowCellValue(mrow, ResText(1542432)).ToString()
                                Exit For
                            End If
                        Next
                        ldgrdview = Nothing

                    Else
                        gfrmClientMaster.loUsrMultiFirm.ctxtMFDPCode.Text = ""
                        gfrmClientMaster.loUsrMultiFirm.ctxtMFDPID.Text = ""
                        gfrmClientMaster.loUsrMultiFirm.ctxtMFBenaccount.Text = ""
                    End If
                    loConsql.Dispose()
                End If

                loConsql = Nothing

            End If

            loConsql = Nothing
            ' The bank query uses mnpcommonclientnumber, as the DP query does, rather than the
            ' method argument.
            lssql = ResText(2568152) & mbin_grid_allow_updation & ResText(2570340) & mnpcommonclientnumber & ResText(2570560)
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            ' The same final text, encrypted or not, is sent twice: once to read loConsql and once
            ' to FillGridFromQuery for grConMFBankDetails.
            loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFBankDetails, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)

            If Not loConsql Is Nothing Then
                If loConsql.Rows.Count > 0 Then
                    ' When rows exist, the grid is rebound to loConsql's own view. The column
                    ' editors set below and the flags written by SetRowCellValue therefore apply
                    ' to loConsql.
                    gfrmClientMaster.loUsrMultiFirm.grConMFBankDetails.DataSource = loConsql.DefaultView

                    ' The firm lookup is prepared before repFirmLookup is assigned and the firm
                    ' column is moved to the first visible position.
                    SetRepoGridLookupEdit(ResText(1742205), mbin_grid_allow_updation)
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(4259)).ColumnEdit = repFirmLookup
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(4259)).OptionsColumn.AllowEdit = True

                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1130443)).ColumnEdit = repFlagCheck
                    ' VisibleIndex 0 puts the firm column first, whatever position the query gave
                    ' it.
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(4259)).VisibleIndex = 0
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1732292)).ColumnEdit = repFlagCheck
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1539442)).ColumnEdit = repDefaultMode
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1539862)).ColumnEdit = repTextEdit
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1539925)).ColumnEdit = repOptofUPI

                    lssql = String.Empty
                    Dim ldGrdVwBank As GridView = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails

                    ' Unlike the DP section, every bank row up to the first blank ResText(1437779)
                    ' cell is checked, with no per-firm skipping. Several rows of one firm can be
                    ' flagged.
                    For mrow As Integer = 0 To loConsql.Rows.Count - 1
                        If ldGrdVwBank.GetRowCellValue(mrow, ResText(1437779)).ToString().Trim() = "" Then
                            Exit For
                        End If
                        ' The text is rebuilt from scratch for each row, so encrypting one row's
                        ' query never affects the next.
                        lssql = String.Empty
                        lssql = lssql & ResText(2570842)
                        lssql = lssql & ResText(2570957) & loConsql.Rows(mrow).Item(ResText(1539086)).ToString.Trim().Replace("'", "''") & ResText(4414)
                        lssql = lssql & ResText(2571040) & loConsql.Rows(mrow).Item(ResText(1437779)).ToString.Trim().Replace("'", "''") & ResText(4414)
                        lssql = lssql & ResText(2571119) & loConsql.Rows(mrow).Item(ResText(1538407)).ToString.Trim().Replace("'", "''") & ResText(4414)
                        lssql = lssql & ResText(2567996) & loConsql.Rows(mrow).Item(ResText(4259)).ToString.Trim().Replace("'", "''") & ResText(4414)
                        ' The fragments ResText(2567996) and ResText(2568067) for the firm and
                        ' client number are the same ones the DP check uses.
                        lssql = lssql & ResText(2568067) & mmpcommonclientnumber
                        If gcEncryptSqlFlag = 1 Then
                            gcSqlRandom = CStr(Rnd())
                            lssql = lssql & ResText(38018) & gcSqlRandom
                            Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                            lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
                        End If
                        Dim ldtnew As DataTable = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)

                        If Not ldtnew Is Nothing Then
                            If ldtnew.Rows.Count > 0 Then
                                ' Flag 1 marks the row as matched. The loop below picks the first
                                ' such row to populate the bank edit fields.
                                gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.SetRowCellValue(mrow, ResText(1732292), 1)
                            End If
                        End If
                        If Not ldtnew Is Nothing Then ldtnew.Dispose()

                    Next

                    ' Only the first flagged row is copied into the bank fields. If no row is
                    ' flagged, the fields keep their earlier contents.
                    For mmrow As Integer = 0 To gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.RowCount
                        If gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1732292)) = 1 Then
                            ' CallByName reads the property named by ResText(1366179) from the
                            ' cell value through late binding, and that result becomes the firm
                            ' lookup's value and text.
                            gfrmClientMaster.loUsrMultiFirm.lemfbankfirmedit.EditValue = CallByName(gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(4259)), ResText(1366179), CallType.Get)
                            gfrmClientMaster.loUsrMultiFirm.lemfbankfirmedit.Text = CStr(CallByName(gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(4259)), ResText(1366179), CallType.Get))
                            ' mcbankfirmcode is a form-level field that keeps the chosen bank firm
                            ' for use outside this routine.
                            mcbankfirmcode = gfrmClientMaster.loUsrMultiFirm.lemfbankfirmedit.EditValue

                            ' Both bank lookups are given a filter that embeds the quote-escaped
                            ' firm code between ResText(1760862) and ResText(764842).
                            SetRepoGridLookupEdit(ResText(1646466), ResText(1760862) & Convert.ToString(mcbankfirmcode).Replace("'", "''") & ResText(764842))
                            SetRepoGridLookupEdit(ResText(1646577), ResText(1760862) & Convert.ToString(mcbankfirmcode).Replace("'", "''") & ResText(764842))

                            gfrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1539086)).ToString()
                            gfrmClientMaster.loUsrMultiFirm.leMFbankname.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1437779)).ToString()
                            ' Bank product is filled only on later loads. On a default-selection
                            ' load it keeps whatever value it already had.
                            If Not mblnDefaultSelection Then
                                gfrmClientMaster.loUsrMultiFirm.leMFbankproduct.EditValue = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1530402)).ToString
                                gfrmClientMaster.loUsrMultiFirm.leMFbankproduct.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1530215)).ToString
                            End If
                            gfrmClientMaster.loUsrMultiFirm.leMFbankactype.EditValue = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1538594)).ToString
                            gfrmClientMaster.loUsrMultiFirm.leMFbankactype.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1538594)).ToString
                            gfrmClientMaster.loUsrMultiFirm.leMFbankpoa.EditValue = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1538801)).ToString
                            gfrmClientMaster.loUsrMultiFirm.leMFbankpoa.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1538801)).ToString
                            gfrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.EditValue = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1539442)).ToString.Trim()
                            gfrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1539442)).ToString.Trim()
                            gfrmClientMaster.loUsrMultiFirm.ctxtMFbankacno.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1538407)).ToString
                            gfrmClientMaster.loUsrMultiFirm.ctxtMFbankbrcode.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1538634)).ToString
                            gfrmClientMaster.loUsrMultiFirm.ctxtMFbankmicr.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1437633)).ToString
                            gfrmClientMaster.loUsrMultiFirm.ctxtmfbankupiid.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1539773)).ToString
                            gfrmClientMaster.loUsrMultiFirm.leMFOptofUPI.EditValue = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1539925)).ToString.Trim()
                            gfrmClientMaster.loUsrMultiFirm.leMFOptofUPI.Text = gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(mmrow, ResText(1539925)).ToString.Trim()
                            Exit For
                        End If
                    Next
                    ldGrdVwBank = Nothing

                Else
                    ' When the bank query returns no rows, a second query built around mcRefCode
                    ' is bound instead, and the bank edit fields are cleared. loConsql is replaced
                    ' by that table.
                    lssql = ResText(2571216) & mcRefCode & ResText(2571936)
                    If gcEncryptSqlFlag = 1 Then
                        gcSqlRandom = CStr(Rnd())
                        lssql = lssql & ResText(38018) & gcSqlRandom
                        Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                        lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
                    End If
                    loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)

                    ' Column setup after this line assumes the grid has a data source with these
                    ' columns, which holds only when this query returned a table.
                    If Not loConsql Is Nothing Then gfrmClientMaster.loUsrMultiFirm.grConMFBankDetails.DataSource = loConsql.DefaultView

                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(4259)).OptionsColumn.AllowEdit = True

                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1130443)).ColumnEdit = repFlagCheck
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1732292)).ColumnEdit = repFlagCheck

                    SetRepoGridLookupEdit(ResText(1742205), mbin_grid_allow_updation)
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(4259)).ColumnEdit = repFirmLookup
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(4259)).VisibleIndex = 0

                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1539442)).ColumnEdit = repDefaultMode
                    gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.Columns(ResText(1539925)).ColumnEdit = repOptofUPI

                    ' Bank name, product, account type and POA have both EditValue and Text
                    ' cleared. Default mode has only its Text cleared.
                    gfrmClientMaster.loUsrMultiFirm.leMFbankname.EditValue = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFbankname.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFbankproduct.EditValue = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFbankproduct.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFbankactype.EditValue = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFbankactype.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFbankpoa.EditValue = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFbankpoa.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.ctxtMFbankacno.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.ctxtMFbankbrcode.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.ctxtMFbankmicr.Text = ""
                    gfrmClientMaster.loUsrMultiFirm.ctxtmfbankupiid.Text = ""

                End If
            End If

            ' These calls run after the bank block, so for ResText(1646466) and ResText(1646577)
            ' the last configuration applied uses mbin_grid_allow_updation, following any firm
            ' filter set at 472–473.
            SetRepoGridLookupEdit(ResText(1646466), mbin_grid_allow_updation)
            SetRepoGridLookupEdit(ResText(1646577), mbin_grid_allow_updation)
            SetRepoGridLookupEdit(ResText(1742238), mbin_grid_allow_updation)
            SetRepoGridLookupEdit(ResText(1742275), mbin_grid_allow_updation)
            SetRepoGridLookupEdit(ResText(1646279), ResText(5403), ResText(2193), "")
            SetRepoGridLookupEdit(ResText(1646544), ResText(5403), ResText(2134), "")
            SetRepoGridLookupEdit(ResText(1742205), mbin_grid_allow_updation)
            SetRepoGridLookupEdit(ResText(1646614), ResText(5403), ResText(2134), "")
            ' Disposes whichever table loConsql holds last, either the bank table or the mcRefCode
            ' table. The DP table was already disposed inside its own branch.
            If Not loConsql Is Nothing Then loConsql.Dispose()

            loConsql = Nothing
            ' In the exchange-related settings section, one fragment per selected firm is
            ' appended, and the client number sits between two copies of the firm.
            lssql = ResText(2572330) & mmpcommonclientnumber & ResText(2574728) & mbin_grid_allow_updation
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then lssql &= ResText(2574819) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(4414) & ResText(2455028) & ResText(2453547) & ResText(2453608) & mmpcommonclientnumber & ResText(2576121) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(764842)
                Next
            End With
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)
            ' Results are bound only when rows exist. Otherwise the grid keeps its earlier
            ' contents and the editors below are not assigned.
            If Not loConsql Is Nothing AndAlso loConsql.Rows.Count > 0 Then
                gfrmClientMaster.loUsrMultiFirm.grConMFExchRelatedsett.DataSource = loConsql.DefaultView
                gfrmClientMaster.loUsrMultiFirm.grVwMFExchRelatedsett.BestFitColumns()
                ' The exchange-related grid is grouped by firm once it is bound.
                SetGroupingByColumn(gfrmClientMaster.loUsrMultiFirm.grConMFExchRelatedsett, ResText(4259))
                Dim lnsubtotal As Integer = gfrmClientMaster.loUsrMultiFirm.grVwMFExchRelatedsett.DataRowCount - 1
                ' The loop checks the cell at column index 12 for data rows 1 through DataRowCount
                ' − 1. With 5 data rows, rows 1 to 4 are compared against ResText(2134).
                For mnrow = 1 To lnsubtotal
                    If gfrmClientMaster.loUsrMultiFirm.grVwMFExchRelatedsett.GetRowCellValue(mnrow, 12) = ResText(2134) Then lbExchFlag = True
                Next
                ' Three columns get special editors: repuseryesno, repLockunlock and repTextEdit.
                loUsrMultiFirm.grVwMFExchRelatedsett.Columns(ResText(1545837)).ColumnEdit = repuseryesno
                loUsrMultiFirm.grVwMFExchRelatedsett.Columns(ResText(1545934)).ColumnEdit = repLockunlock
                loUsrMultiFirm.grVwMFExchRelatedsett.Columns(ResText(1546015)).ColumnEdit = repTextEdit
                loConsql.Dispose()
            End If

            loConsql = Nothing
            ' The exchange-based section uses the same firm loop. Its fill has no check on rows,
            ' so the grid is refilled even when nothing matches.
            lssql = ResText(2576210) & mmpcommonclientnumber & ResText(2577168) & mbin_grid_allow_updation
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then lssql &= ResText(2577263) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(4414) & ResText(2577921) & ResText(2578053) & ResText(2578172) & mmpcommonclientnumber & "" & ResText(2578336) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(764842)
                Next
            End With
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grConMFExchbase, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)
            gfrmClientMaster.loUsrMultiFirm.grVwMFExchbase.BestFitColumns()

            loConsql = Nothing
            ' The first sub-brokerage section is built with many fragments per selected firm, and
            ' ResText(2582998) closes the text after the loop.
            lssql = ResText(2578486) & mmpcommonclientnumber & ResText(2581660) & mbin_grid_allow_updation & ResText(2484147)
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then
                        lssql &= ResText(1209368)
                        lssql &= ResText(1650675)
                        lssql &= ResText(1650825)
                        lssql &= ResText(1653057)
                        lssql &= ResText(2581749)
                        lssql &= ResText(2581965)
                        lssql &= ResText(2582115)
                        lssql &= ResText(2582269)
                        lssql &= ResText(2582495)
                        lssql &= ResText(1643864)
                        ' The firm is quote-escaped here, at the end of the block and again near
                        ' the client number.
                        lssql &= ResText(1643925) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(4414)
                        lssql &= ResText(1653489)
                        lssql &= ResText(2582582)
                        lssql &= ResText(2582687)
                        lssql = lssql & ResText(2582780) & mmpcommonclientnumber & ResText(5403)
                        lssql &= ResText(2582879) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(764842)
                    End If
                Next
            End With
            ' The sub-brokerage 3 and 4 section below uses the same closing fragment.
            lssql &= ResText(2582998)
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            ' The table is fetched only to count rows. The grid itself is filled by
            ' FillGridFromQuery with the same text when there is at least one row.
            loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)
            If Not loConsql Is Nothing Then
                If loConsql.Rows.Count > 0 Then
                    FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grconmfSubbrk1and2, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)
                Else
                    ' With no rows or no table, only the captions named by ResText(2422657) are
                    ' applied and the grid is not filled.
                    getCapionNamesForFirmaddtndetails(ResText(2422657))
                End If
                loConsql.Dispose()
            Else
                getCapionNamesForFirmaddtndetails(ResText(2422657))
            End If

            loConsql = Nothing
            ' The second sub-brokerage section uses its own fragment list, ending with the client
            ' number and a second copy of the firm.
            lssql = ResText(2583055) & mmpcommonclientnumber & ResText(2586371) & mbin_grid_allow_updation & ResText(2484147)
            With gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails
                For mrow As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(mrow, ResText(4259)).ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mrow, ResText(1546969)) = 1 Then
                        lssql &= ResText(1209368)
                        lssql &= ResText(2586460)
                        lssql &= ResText(2586567)
                        lssql &= ResText(2586717)
                        lssql &= ResText(2586871)
                        lssql &= ResText(2587013)
                        lssql &= ResText(2587147)
                        lssql &= ResText(2587299)
                        lssql &= ResText(2587453)
                        lssql &= ResText(2587595)
                        lssql &= ResText(2587767)
                        lssql &= ResText(1645225) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(14452)
                        lssql &= ResText(1653489)
                        lssql &= ResText(2587846)
                        lssql &= ResText(2587990) & mmpcommonclientnumber
                        lssql &= ResText(2588079) & .GetRowCellValue(mrow, ResText(4259)).ToString.Replace("'", "''") & ResText(764842)
                    End If
                Next
            End With
            ' ResText(2582998) closes this query as it does the first sub-brokerage query.
            lssql &= ResText(2582998)
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)
            ' Unlike sub-brokerage 1 and 2, this grid is filled whether or not the fetched table
            ' has rows. The fetched table is only disposed.
            FillGridFromQuery(lssql, lsRetMsg, gfrmClientMaster.loUsrMultiFirm.grconMFSubbrk3and4, ResText(4259), True, True, gfrmClientMaster.mcRefCode, gcEncryptSqlFlag)
            If Not loConsql Is Nothing Then loConsql.Dispose()

            loConsql = Nothing
            ' The user-defined fields query depends only on mbin_grid_allow_updation, not on the
            ' client or the selected firms.
            lssql = ResText(2588188) & mbin_grid_allow_updation & ResText(2588466)
            If gcEncryptSqlFlag = 1 Then
                gcSqlRandom = CStr(Rnd())
                lssql = lssql & ResText(38018) & gcSqlRandom
                Logger.WriteLog(LogCategory.Sql, ResText(38023) & lssql)
                lssql = CommonCryptoEngine.EncryptSql(lssql, ResText(38056))
            End If
            loConsql = GetDataTableFromServer(lssql, gcServerName, gcDatabaseName, gcConnStrings(0), lsRetMsg, gcEncryptSqlFlag)
            ' AddRemarkRow changes the table before binding, and setMFlabelidentifier is called
            ' with the client number both before and after the table is bound.
            If Not loConsql Is Nothing AndAlso loConsql.Rows.Count > 0 Then
                AddRemarkRow(loConsql)
                ' setMFlabelidentifier is given the same table and client number both times.
                setMFlabelidentifier(loConsql, mmpcommonclientnumber)
                gfrmClientMaster.loUsrMultiFirm.grconMFUserDefine.DataSource = loConsql.DefaultView
                setMFlabelidentifier(loConsql, mmpcommonclientnumber)
                SetCLmastGridFeatures(gfrmClientMaster.loUsrMultiFirm.grVwMFUserDefine)
            End If
            ' Grouping by firm is applied even when no user-defined rows were bound.
            SetGroupingByColumn(gfrmClientMaster.loUsrMultiFirm.grconMFUserDefine, ResText(4259))

            If Not loConsql Is Nothing Then loConsql.Dispose()
            loConsql = Nothing

            ' And binds tighter than Or, so the grids are locked when the client type matches
            ' ResText(1384340), or the category is ResText(135876) with the dummy-record box
            ' checked, or the category is ResText(149407). For example, category ResText(135876)
            ' with the box unchecked stays editable.
            If gcClientType = ResText(1384340) Or mcClientCategory = ResText(135876) And gfrmClientMaster.loUsrGenInfo.chkselectdummyrecord.CheckState = CheckState.Checked Or mcClientCategory = ResText(149407) Then

                ' Every multi-firm grid and the LD bank grid become read-only. grVwMFDpDetails is
                ' set twice.
                gfrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFJobbing.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFExchRelatedsett.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFCarry.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFProduct.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFExtra.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFSegment.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFTurn.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFExchbase.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFDpDetails.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = False
                gfrmClientMaster.loUsrMultiFirm.grVwMFUserDefine.OptionsBehavior.Editable = False

                ' The DP and bank entry panels are also disabled, so their edit fields cannot be
                ' changed in this state.
                gfrmClientMaster.loUsrMultiFirm.pnlMFBankDet.Enabled = False
                gfrmClientMaster.loUsrMultiFirm.pnlMFBankDetails.Enabled = False
                gfrmClientMaster.loUsrMultiFirm.pnlMFDPDet.Enabled = False
                gfrmClientMaster.loUsrMultiFirm.pnlMFDPDetails.Enabled = False

                gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.OptionsBehavior.Editable = False

                ' A null DataSource means the DP section was skipped or found no rows, because the
                ' grid was emptied at the start of that section. In that case only the DP captions
                ' are applied.
                If gfrmClientMaster.loUsrMultiFirm.grConMFDpDetails.DataSource Is Nothing Then
                    getCapionNamesForFirmaddtndetails(ResText(1742155))
                End If

                If gfrmClientMaster.loUsrMultiFirm.grConMFBankDetails.DataSource Is Nothing Then
                    getCapionNamesForFirmaddtndetails(ResText(1742178))
                End If

                ' The same four lookups as at 539–542 are configured again inside the read-only
                ' branch.
                SetRepoGridLookupEdit(ResText(1646466), mbin_grid_allow_updation)
                SetRepoGridLookupEdit(ResText(1646577), mbin_grid_allow_updation)
                SetRepoGridLookupEdit(ResText(1742238), mbin_grid_allow_updation)
                SetRepoGridLookupEdit(ResText(1742275), mbin_grid_allow_updation)
            End If

            ' Cleared inside Try, so the default variants apply to one successful load only. An
            ' exception before this line leaves the flag set and skips every later section.
            mblnDefaultSelection = False
        Catch ex As Exception
            ' Any failure is logged and swallowed. Grids already filled keep their data, and the
            ' rest stay as they were.
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
