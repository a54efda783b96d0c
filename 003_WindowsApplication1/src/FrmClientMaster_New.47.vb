' Loads the detail tabs of the client master form for one client and firm. Each section builds a
' SQL statement from StringPool fragments, joined with the ParamCrtuser number and the
' quote-doubled leldfirmname value. It may encrypt the statement, runs it through org.GetAdapter,
' binds the returned DataTable to a grid on loUsrLDDetails or loUsrMultiFirm, and then calls
' SettingControlEnableDisable with that section's key. The one dt variable and the global
' gblSqlSalt are reused by every query, and later sections read grids that earlier ones filled, so
' the order of sections matters. Option Compare Text makes every string = and < here
' case-insensitive, including the flag tests and the year loop.
Option Compare Text


Imports CCMService.Common
Imports TORVEDOR.clsAppCommon
Imports TORVEDOR.clsClientLevel
Imports TORVEDOR.clsClientLevel_Product
Imports TORVEDOR.clsCustomerEntity_Extension
Imports System.Runtime.InteropServices.ComTypes
Imports CCMService.Common.Logger

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Fills every tab in a fixed sequence. An exception anywhere jumps to the single Catch at the
    ''' end, so sections already bound keep their new rows while later sections keep whatever they
    ''' showed before. Bank details load only when IsModifyMode is False; every later section runs
    ''' in both modes. leldfirmname.EditValue must hold a value before this runs, because almost
    ''' every statement calls ToString on it and ToString on Nothing throws into the Catch.
    ''' </summary>
    Private Sub FillFrmSettings(ByVal ParamCrtuser As Integer, ByVal ParamCurTime As String)

        ' lsSql is reset to String.Empty at the start of each section before fragments are
        ' appended, so text from one statement never carries into the next. The reference section
        ' also reuses it for its per-row lookups.
        Dim lsSql As String = ""
        Dim error1 As String = ""
        Dim lsclientfirmname As String = ""
        Dim lsJobbingFlag As String = ""
        ' LoopIndex and LocatedRow are shared by the NRI, firm and multi-firm marking loops.
        ' LocatedRow holds the grid row handle from LocateByValue, which is negative when no row
        ' matches.
        Dim LoopIndex As Integer = 0
        Dim LocatedRow As Integer = 0
        ' dt is reassigned by each GetAdapter call and set back to Nothing between sections. A
        ' section that runs no query, such as the DP branch that builds no statement, therefore
        ' sees Nothing rather than the previous section's table.
        Dim dt As New DataTable

        Try

            ' Called first, ahead of every bank editor assignment below, including the one that
            ' gives leldbankproddesc its value from the first bank row.
            FillleldBankProduct()

            '*** bank details
            If IsModifyMode = False Then

                ' The four bank statements come from two independent tests. gblAmtCache, compared
                ' with the 2193 pooled value, picks between variants that differ in exactly one
                ' fragment: 2445061 against 2448563 for the first source set, and 2447734 against
                ' 2448843 for the second. In every variant ParamCrtuser is joined once and the
                ' firm name twice.
                If gblAmtCache = StringPool.Read(2193) Then
                    ' Or evaluates both comparisons. The first fragment set is used when
                    ' tcSqlsource matches either the 1400955 or the 1384340 pooled value; any
                    ' other source, including an empty one, takes the second set.
                    If tcSqlsource = StringPool.Read(1400955) Or tcSqlsource = StringPool.Read(1384340) Then
                        lsSql = String.Empty
                        lsSql &= StringPool.Read(2443211)
                        lsSql &= StringPool.Read(2443437)
                        lsSql &= StringPool.Read(2443651)
                        lsSql &= StringPool.Read(2443891)
                        lsSql &= StringPool.Read(2444223)
                        lsSql &= StringPool.Read(2444457)
                        lsSql &= StringPool.Read(2444771)
                        lsSql &= StringPool.Read(2445061)
                        lsSql &= StringPool.Read(2445525)
                        lsSql &= StringPool.Read(2445652) & ParamCrtuser & StringPool.Read(5403)
                        ' Replace doubles each single quote, so a firm name A'B is written as
                        ' A''B, the SQL form of a quote inside a string literal. The same doubling
                        ' is applied wherever the firm name or another typed value is joined into
                        ' a statement.
                        lsSql &= StringPool.Read(2445747) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2445824) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2445899)
                        lsSql &= StringPool.Read(2446043)
                    Else
                        lsSql = String.Empty
                        lsSql &= StringPool.Read(2443211)
                        lsSql &= StringPool.Read(2443437)
                        lsSql &= StringPool.Read(2446124)
                        lsSql &= StringPool.Read(2446362)
                        lsSql &= StringPool.Read(2446692)
                        lsSql &= StringPool.Read(2446928)
                        lsSql &= StringPool.Read(2447264)
                        lsSql &= StringPool.Read(2447488)
                        lsSql &= StringPool.Read(2447734)
                        lsSql &= StringPool.Read(2448034)
                        lsSql &= StringPool.Read(2448164) & ParamCrtuser & StringPool.Read(5403)
                        lsSql &= StringPool.Read(2448261) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2448340) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2448417)
                        lsSql &= StringPool.Read(2446043)
                    End If
                Else
                    If tcSqlsource = StringPool.Read(1400955) Or tcSqlsource = StringPool.Read(1384340) Then
                        lsSql = String.Empty
                        lsSql &= StringPool.Read(2443211)
                        lsSql &= StringPool.Read(2443437)
                        lsSql &= StringPool.Read(2443651)
                        lsSql &= StringPool.Read(2443891)
                        lsSql &= StringPool.Read(2444223)
                        lsSql &= StringPool.Read(2444457)
                        lsSql &= StringPool.Read(2444771)
                        lsSql &= StringPool.Read(2448563)
                        lsSql &= StringPool.Read(2445525)
                        lsSql &= StringPool.Read(2445652) & ParamCrtuser & StringPool.Read(5403)
                        lsSql &= StringPool.Read(2445747) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2445824) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2445899)
                        lsSql &= StringPool.Read(2446043)
                    Else
                        lsSql = String.Empty
                        lsSql &= StringPool.Read(2443211)
                        lsSql &= StringPool.Read(2443437)
                        lsSql &= StringPool.Read(2446124)
                        lsSql &= StringPool.Read(2446362)
                        lsSql &= StringPool.Read(2446692)
                        lsSql &= StringPool.Read(2446928)
                        lsSql &= StringPool.Read(2447264)
                        lsSql &= StringPool.Read(2447488)
                        lsSql &= StringPool.Read(2448843)
                        lsSql &= StringPool.Read(2448034)
                        lsSql &= StringPool.Read(2448164) & ParamCrtuser & StringPool.Read(5403)
                        lsSql &= StringPool.Read(2448261) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2448340) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(1124398)
                        lsSql &= StringPool.Read(2448417)
                        lsSql &= StringPool.Read(2446043)
                    End If
                End If

                ' When gblFlagEncryDecry is 1, the statement gets a pooled separator and the text
                ' of a fresh Rnd value. That value is stored in the global gblSqlSalt, which each
                ' later query overwrites. The readable statement is logged first, then encrypted
                ' with CommonCryptoEngine.EncryptSql and a pooled key, and the same flag is passed
                ' on to GetAdapter. Every query below repeats this block unchanged.
                If gblFlagEncryDecry = 1 Then
                    ' Rnd returns a Single from 0 up to but not including 1, so CStr gives text
                    ' such as 0.7055475, with the decimal separator of the current culture.
                    gblSqlSalt = CStr(Rnd())
                    lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                    ' Logged before encryption, so the log entry holds the readable statement
                    ' together with its appended salt.
                    Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
                End If

                ' GetAdapter returns the result table or Nothing. The code below tests for Nothing
                ' before reading Rows, and binds only when at least one row came back.
                dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

                If dt IsNot Nothing Then

                    ' With rows, the client's bank rows are bound and the first row is copied into
                    ' the bank editors. With no rows, the Else runs a different statement, binds
                    ' its result and blanks the editors.
                    If dt.Rows.Count > 0 Then

                        loUsrLDDetails.grConldbankdetails.DataSource = dt.DefaultView

                        ' The four columns are hidden when gblAmtCache equals the 2134 pooled
                        ' value and shown otherwise. Three of them (1540274, 1540352 and 1540443)
                        ' are the cells the loop below fills, and that loop runs only when
                        ' gblAmtCache equals the 2193 pooled value.
                        If gblAmtCache = StringPool.Read(2134) Then
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540023)).Visible = False
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540443)).Visible = False
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540352)).Visible = False
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540274)).Visible = False
                        Else
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540023)).Visible = True
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540443)).Visible = True
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540352)).Visible = True
                            loUsrLDDetails.grVwldbankdetails.Columns(StringPool.Read(1540274)).Visible = True
                        End If

                        If gblAmtCache = StringPool.Read(2193) Then

                            Dim lsbank As String
                            Dim lsbankacc As String
                            Dim dtpenny As DataTable

                            ' Runs once per bank row. The results are written to grid row handle
                            ' BankRow from table row BankRow, which relies on the grid showing
                            ' rows in table order, with no sort or filter applied to
                            ' grVwldbankdetails.
                            For BankRow As Integer = 0 To dt.Rows.Count - 1
                                ' lsbank and lsbankacc take the 1538407 and 1538955 columns of
                                ' this row as text; DBNull cells become empty text through
                                ' ToString.
                                lsbank = dt.Rows(BankRow).Item(StringPool.Read(1538407)).ToString
                                lsbankacc = dt.Rows(BankRow).Item(StringPool.Read(1538955)).ToString

                                Dim lpcon As Object = ldpennydropconnectionstring()

                                ' The penny-drop connection is initialised and
                                ' checkconnection(True, ...) is called for every bank row, and
                                ' checkconnection(False, ...) is called again after the lookup.
                                ' Each account therefore goes through its own open-and-switch-back
                                ' cycle instead of sharing one for the loop.
                                Dim RetValue As String = PennyDrop.CCMInitconnection(tcSqlpennydropsource, tcSqlpennydropuser, tcSqlpennydropUsercredential)

                                Dim GOLDCcon As Object = loUsrLDDetails.checkconnection(True, StringPool.Read(61283))

                                ' The PennyDrop object is passed with this row's two values. Only
                                ' the first row of the returned table is read below.
                                dtpenny = PennyDropDetails.getPennydropcount(PennyDrop, lsbank, lsbankacc, True, "")

                                loUsrLDDetails.checkconnection(False, StringPool.Read(61283))

                                ' When the lookup returns no rows, the three cells keep the values
                                ' the bank query gave them. If the call returned Nothing, reading
                                ' Rows would throw into the Catch and end the whole fill.
                                If dtpenny.Rows.Count > 0 Then
                                    loUsrLDDetails.grVwldbankdetails.SetRowCellValue(BankRow, StringPool.Read(1540274), dtpenny.Rows(0).Item(StringPool.Read(1725270)))
                                    loUsrLDDetails.grVwldbankdetails.SetRowCellValue(BankRow, StringPool.Read(1540352), dtpenny.Rows(0).Item(StringPool.Read(1725289)))
                                    loUsrLDDetails.grVwldbankdetails.SetRowCellValue(BankRow, StringPool.Read(1540443), dtpenny.Rows(0).Item(StringPool.Read(1725322)))
                                End If
                            Next

                        End If

                        '*** below code to set default bankcode
                        loUsrLDDetails.leldbankname.EditValue = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1539086)).ToString
                        ' The first grid row supplies the defaults, and mcbankcode keeps the bank
                        ' code in a field outside this method. If the grid somehow had no row 0,
                        ' GetRowCellValue would give Nothing and ToString would throw, but this
                        ' branch runs only after Rows.Count > 0.
                        mcbankcode = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1539086)).ToString

                        If IsModifyMode = False Then
                            loUsrLDDetails.leldbankproddesc.EditValue = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1530402)).ToString
                            ' EditValue and Text are taken from two different columns of row 0
                            ' (1530402 and 1530215), while the account type, POA and default mode
                            ' editors below take both properties from the same column.
                            loUsrLDDetails.leldbankproddesc.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1530215)).ToString.Trim
                        End If

                        loUsrLDDetails.leldbankactype.EditValue = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1538594)).ToString
                        loUsrLDDetails.leldbankactype.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1538594)).ToString

                        loUsrLDDetails.leldbankpoaflag.EditValue = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1538801)).ToString
                        loUsrLDDetails.leldbankpoaflag.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1538801)).ToString

                        ' Trim is applied to the default mode, account number, branch, MICR, UPI
                        ' and UPI option values, but not to the bank name, account type or POA
                        ' values above.
                        loUsrLDDetails.leldbankdefaultmode.EditValue = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1539442)).ToString.Trim
                        loUsrLDDetails.leldbankdefaultmode.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1539442)).ToString.Trim

                        loUsrLDDetails.ctxtldbankacno.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1538407)).ToString.Trim

                        loUsrLDDetails.ctxtldbankbranchcode.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1538634)).ToString.Trim

                        loUsrLDDetails.ctxtldbankmicrcode.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1437633)).ToString.Trim
                        ' mcbankmicrcode stores the same trimmed MICR text shown in
                        ' ctxtldbankmicrcode.
                        mcbankmicrcode = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1437633)).ToString.Trim

                        loUsrLDDetails.ctxtldbankupiid.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1539773)).ToString.Trim

                        loUsrLDDetails.leOptofUPI.EditValue = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1539925)).ToString.Trim
                        loUsrLDDetails.leOptofUPI.Text = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringPool.Read(1539925)).ToString.Trim

                    Else

                        ' Fallback statement for a client with no bank rows. The two gblAmtCache
                        ' variants share their first six fragments and differ only in the last one
                        ' (2449536 or 2449762).
                        If gblAmtCache = StringPool.Read(2193) Then
                            lsSql = String.Empty
                            lsSql = StringPool.Read(2419533)
                            lsSql &= StringPool.Read(2419671)
                            lsSql &= StringPool.Read(2448954)
                            lsSql &= StringPool.Read(2419983)
                            lsSql &= StringPool.Read(2449124)
                            lsSql &= StringPool.Read(2449308)
                            lsSql &= StringPool.Read(2449536)
                        Else
                            lsSql = String.Empty
                            lsSql = StringPool.Read(2419533)
                            lsSql &= StringPool.Read(2419671)
                            lsSql &= StringPool.Read(2448954)
                            lsSql &= StringPool.Read(2419983)
                            lsSql &= StringPool.Read(2449124)
                            lsSql &= StringPool.Read(2449308)
                            lsSql &= StringPool.Read(2449762)
                        End If

                        If gblFlagEncryDecry = 1 Then
                            gblSqlSalt = CStr(Rnd())
                            lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                            Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                            lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
                        End If

                        dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

                        ' An empty but non-Nothing table is still bound here, which gives the grid
                        ' its columns with no rows. The editors below are blanked whatever the
                        ' query returned.
                        If dt IsNot Nothing Then loUsrLDDetails.grConldbankdetails.DataSource = dt.DefaultView
                        loUsrLDDetails.leldbankname.EditValue = ""
                        loUsrLDDetails.leldbankname.Text = ""

                        loUsrLDDetails.leldbankproddesc.EditValue = ""
                        loUsrLDDetails.leldbankproddesc.Text = ""

                        loUsrLDDetails.leldbankactype.EditValue = ""
                        loUsrLDDetails.leldbankactype.Text = ""

                        loUsrLDDetails.leldbankpoaflag.EditValue = ""
                        loUsrLDDetails.leldbankpoaflag.Text = ""

                        loUsrLDDetails.ctxtldbankacno.Text = ""
                        loUsrLDDetails.ctxtldbankbranchcode.Text = ""
                        loUsrLDDetails.ctxtldbankmicrcode.Text = ""

                        loUsrLDDetails.ctxtldbankupiid.Text = ""

                        loUsrLDDetails.leldbankdefaultmode.EditValue = ""
                        loUsrLDDetails.leldbankdefaultmode.Text = ""

                        ' leOptofUPI is the one bank editor reset to pooled values instead of
                        ' empty text, with different pooled values for EditValue (1471925) and
                        ' Text (2449819).
                        loUsrLDDetails.leOptofUPI.EditValue = StringPool.Read(1471925)
                        loUsrLDDetails.leOptofUPI.Text = StringPool.Read(2449819)

                    End If

                    If dt IsNot Nothing Then dt.Dispose()

                End If

                If dt IsNot Nothing Then dt.Dispose()

            End If

            ' Each section ends with SettingControlEnableDisable and its own pooled key. The bank
            ' call runs in both modes, although the bank query above runs only outside modify
            ' mode.
            Call SettingControlEnableDisable(StringPool.Read(1388570))

            ' The first three lookups are set up with the firm name and the next four with the
            ' 5403 pooled value. All seven pass the 2134 pooled value and an empty last argument.
            SetRepoGridLookupEdit(StringPool.Read(1617149), loUsrLDDetails.leldfirmname.EditValue.ToString, StringPool.Read(2134), "")
            SetRepoGridLookupEdit(StringPool.Read(2449850), loUsrLDDetails.leldfirmname.EditValue.ToString, StringPool.Read(2134), "")
            SetRepoGridLookupEdit(StringPool.Read(1646503), loUsrLDDetails.leldfirmname.EditValue.ToString, StringPool.Read(2134), "")
            SetRepoGridLookupEdit(StringPool.Read(1646279), StringPool.Read(5403), StringPool.Read(2134), "")
            SetRepoGridLookupEdit(StringPool.Read(1646544), StringPool.Read(5403), StringPool.Read(2134), "")
            SetRepoGridLookupEdit(StringPool.Read(2449887), StringPool.Read(5403), StringPool.Read(2134), "")
            SetRepoGridLookupEdit(StringPool.Read(2449928), StringPool.Read(5403), StringPool.Read(2134), "")

            dt = Nothing

            ' Builds the extra value matched by the debarred-entity query: the first character of
            ' the first name followed by the 1379412 pooled suffix, or the suffix alone when the
            ' name is blank. Trim is used only in the test, so a name typed with a leading space
            ' contributes that space as its first character.
            If loUsrGenInfo.ctxtGenfirstname.Text.Trim <> "" Then
                lsclientfirmname = loUsrGenInfo.ctxtGenfirstname.Text.Substring(0, 1) & StringPool.Read(1379412)
            Else
                lsclientfirmname = StringPool.Read(1379412)
            End If

            lsSql = String.Empty
            lsSql &= StringPool.Read(2449963)
            lsSql &= StringPool.Read(2450317)
            lsSql &= StringPool.Read(2450731)
            lsSql &= StringPool.Read(2450975)
            ' Both the firm name and the derived name are quote-doubled before being joined into
            ' the statement.
            lsSql &= StringPool.Read(2451219) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(2451316) & lsclientfirmname.Replace("'", "''") & StringPool.Read(14452)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Every column gets a checked-list filter popup, so filtering is done by
                    ' ticking values from a list. BestFitColumns then sizes the columns to the
                    ' rows just loaded.
                    loUsrLDDetails.grConDebarredEntity.DataSource = dt.DefaultView
                    For ColIndex As Integer = 0 To loUsrLDDetails.grVwDebarredEntity.Columns.Count - 1
                        loUsrLDDetails.grVwDebarredEntity.Columns(ColIndex).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                    Next
                    loUsrLDDetails.grVwDebarredEntity.BestFitColumns()
                End If
                dt.Dispose()
            End If

            dt = Nothing

            Call SettingControlEnableDisable(StringPool.Read(1388481))

            lsSql = String.Empty

            ' gblUserSettings(16), compared with the 1186813 pooled value, chooses between two
            ' exchange-setting statements. Both join ParamCrtuser twice and the firm name three
            ' times, and they differ only in the fragments around those values. The same setting
            ' also decides the DP statement and the beneficiary copy further down.
            If gblUserSettings(16) = StringPool.Read(1186813) Then
                lsSql &= StringPool.Read(2451427)
                lsSql &= StringPool.Read(2451647)
                lsSql &= StringPool.Read(2451867)
                lsSql &= StringPool.Read(2452123)
                lsSql &= StringPool.Read(2452333)
                lsSql &= StringPool.Read(2452561)
                lsSql &= StringPool.Read(2452725)
                lsSql &= StringPool.Read(2452957)
                lsSql &= StringPool.Read(2453157)
                lsSql &= StringPool.Read(2453547)
                lsSql &= StringPool.Read(2453608) & ParamCrtuser & StringPool.Read(5403)
                lsSql &= StringPool.Read(2453715) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                lsSql &= StringPool.Read(1658978)
                lsSql &= StringPool.Read(2453800)
                lsSql &= StringPool.Read(2454002)
                lsSql &= StringPool.Read(2454198)
                lsSql &= StringPool.Read(2454346)
                lsSql &= StringPool.Read(2454536)
                lsSql &= StringPool.Read(2454766)
                lsSql &= StringPool.Read(2454910)
                lsSql &= StringPool.Read(2454969) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                lsSql &= StringPool.Read(2455028)
                lsSql &= StringPool.Read(2453547)
                lsSql &= StringPool.Read(2453608) & ParamCrtuser & StringPool.Read(2453715) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(764842)
            Else
                lsSql &= StringPool.Read(2451427)
                lsSql &= StringPool.Read(2451647)
                lsSql &= StringPool.Read(2451867)
                lsSql &= StringPool.Read(2452123)
                lsSql &= StringPool.Read(2455153)
                lsSql &= StringPool.Read(2455383)
                lsSql &= StringPool.Read(2452725)
                lsSql &= StringPool.Read(2455545)
                lsSql &= StringPool.Read(2453157)
                lsSql &= StringPool.Read(2453547)
                lsSql &= StringPool.Read(2453608) & ParamCrtuser & StringPool.Read(5403)
                lsSql &= StringPool.Read(2453715) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                lsSql &= StringPool.Read(1658978)
                lsSql &= StringPool.Read(2455743)
                lsSql &= StringPool.Read(2455945)
                lsSql &= StringPool.Read(2454198)
                lsSql &= StringPool.Read(2456141)
                lsSql &= StringPool.Read(2456367)
                lsSql &= StringPool.Read(2456563)
                lsSql &= StringPool.Read(2454910)
                lsSql &= StringPool.Read(2454969) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                lsSql &= StringPool.Read(2455028)
                lsSql &= StringPool.Read(2453547)
                lsSql &= StringPool.Read(2453608) & ParamCrtuser & StringPool.Read(2453715) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(764842)
            End If

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Like most sections, the grid is rebound only when rows return. An empty or
                    ' Nothing result leaves whatever rows the grid already showed.
                    loUsrLDDetails.grconexchangerelatedsettings.DataSource = dt.DefaultView
                    loUsrLDDetails.grVwldexchsettings.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388536))

            dt = Nothing

            ''***** Exchange Base ***
            lsSql = String.Empty
            ' The exchange base statement joins ParamCrtuser and the firm name in each part around
            ' the 1658978 fragment, which the exchange-setting statements above also use. Its last
            ' fragment (764842) matches the one that closes the exchange-setting statements.
            lsSql &= StringPool.Read(2456705)
            lsSql &= StringPool.Read(2456859)
            lsSql &= StringPool.Read(2457035)
            lsSql &= StringPool.Read(2457231)
            lsSql &= StringPool.Read(2457421)
            lsSql &= StringPool.Read(2457484) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2457593) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(4414)
            lsSql &= StringPool.Read(1658978)
            lsSql &= StringPool.Read(2457684)
            lsSql &= StringPool.Read(2457878)
            lsSql &= StringPool.Read(2458056)
            lsSql &= StringPool.Read(1643864)
            lsSql &= StringPool.Read(1659459) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2458123)
            lsSql &= StringPool.Read(2458257)
            lsSql &= StringPool.Read(2458378) & ParamCrtuser
            lsSql &= StringPool.Read(2458544) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(764842)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grConldexchbase.DataSource = dt.DefaultView
                    loUsrLDDetails.grVwldexchbase.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388775))

            dt = Nothing

            ''*****USER INCOME DETAILS*****
            Dim ssql As String = ""
            ' A one-fragment lookup keyed by ParamCrtuser. The value it returns, as text, is the
            ' first value the loop below starts from.
            ssql = ssql & StringPool.Read(2458694) & ParamCrtuser & StringPool.Read(5403)

            Dim ms1 As clsValidate = New clsValidate

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                ssql = ssql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & ssql)
                ssql = CommonCryptoEngine.EncryptSql(ssql, StringPool.Read(38056))
            End If

            ' Here the plain or encrypted statement goes to clsValidate.GetRecord with the flag
            ' converted by CInt, instead of going through GetAdapter.
            Dim Income_Source As String = ms1.GetRecord(ssql, CInt(gblFlagEncryDecry))

            ' An empty result falls back to the 1424615 pooled value, so the loop always has a
            ' start value.
            If Income_Source = "" Then Income_Source = StringPool.Read(1424615)

            lsSql = String.Empty
            lsSql &= StringPool.Read(2458834)
            lsSql &= StringPool.Read(2458943)
            lsSql &= StringPool.Read(2458988) & ParamCrtuser & StringPool.Read(5403)

            ' Under Option Compare Text, < is a text comparison, which orders equal-length digit
            ' strings the same way as numbers. For example, with Income_Source 2019 and the four
            ' characters from index 5 of gblFinYear reading 2022, fragments are added for 2019,
            ' 2020 and 2021, and the loop stops at 2022. A start value at or past the end adds
            ' nothing. gblFinYear must be at least nine characters long, or Substring throws.
            Do While Income_Source < gblFinYear.Substring(5, 4)
                lsSql &= StringPool.Read(2459047) & Income_Source & StringPool.Read(2459086)
                lsSql &= StringPool.Read(2459145)
                lsSql &= StringPool.Read(2421322)
                ' CDbl and then CStr step the text by one, so 2019 becomes 2020. A non-numeric
                ' start value makes CDbl throw into the Catch.
                Income_Source = CStr(CDbl(Income_Source) + 1)
            Loop

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grConldincome.DataSource = dt.DefaultView
                    loUsrLDDetails.grVwldincome.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388686))

            dt = Nothing

            ''segment information
            lsSql = String.Empty
            ' The segment statement joins ParamCrtuser twice and the firm name three times. Its
            ' second ParamCrtuser and one firm name sit in the same line between the 2463595,
            ' 2464035 and 764842 fragments.
            lsSql &= StringPool.Read(2459309)
            lsSql &= StringPool.Read(2459559)
            lsSql &= StringPool.Read(2459847)
            lsSql &= StringPool.Read(2460131)
            lsSql &= StringPool.Read(2460373)
            lsSql &= StringPool.Read(2460585)
            lsSql &= StringPool.Read(2460779)
            lsSql &= StringPool.Read(2460828)
            lsSql &= StringPool.Read(2460887)
            lsSql &= StringPool.Read(2460988)
            lsSql &= StringPool.Read(1806598)
            lsSql &= StringPool.Read(2461105)
            lsSql &= StringPool.Read(2461275)
            lsSql &= StringPool.Read(2461413)
            lsSql &= StringPool.Read(2461480)
            lsSql &= StringPool.Read(2461624)
            lsSql &= StringPool.Read(2461697)
            lsSql &= StringPool.Read(2461847)
            lsSql &= StringPool.Read(2461918)
            lsSql &= StringPool.Read(2462056)
            lsSql &= StringPool.Read(2462190) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2462285) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1761688)
            lsSql &= StringPool.Read(2462362)
            lsSql &= StringPool.Read(2462644)
            lsSql &= StringPool.Read(2462930)
            lsSql &= StringPool.Read(2463208)
            lsSql &= StringPool.Read(2463364)
            lsSql &= StringPool.Read(2463504)
            lsSql &= StringPool.Read(2463595) & ParamCrtuser & StringPool.Read(2464035) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(764842)
            lsSql &= StringPool.Read(2464108) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2464165)
            lsSql &= StringPool.Read(2464224)
            lsSql &= StringPool.Read(2464295)
            lsSql &= StringPool.Read(2464390)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then

                    loUsrLDDetails.grconldsegmentinformation.DataSource = dt.DefaultView
                    loUsrLDDetails.grVwldsegmentinformation.BestFitColumns()

                    ' These column settings go through gblFrmClientMaster instead of this
                    ' instance, so they reach this grid only when the global refers to this form.
                    ' One column is hidden and three are made read-only.
                    gblFrmClientMaster.loUsrLDDetails.grVwldsegmentinformation.Columns(StringPool.Read(1536097)).OptionsColumn.AllowEdit = False
                    gblFrmClientMaster.loUsrLDDetails.grVwldsegmentinformation.Columns(StringPool.Read(1536229)).Visible = False
                    gblFrmClientMaster.loUsrLDDetails.grVwldsegmentinformation.Columns(StringPool.Read(1536312)).OptionsColumn.AllowEdit = False
                    gblFrmClientMaster.loUsrLDDetails.grVwldsegmentinformation.Columns(StringPool.Read(1536417)).OptionsColumn.AllowEdit = False

                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388703))

            dt = Nothing

            ''***** Product information *****
            lsSql = String.Empty
            lsSql &= StringPool.Read(2464431)
            lsSql &= StringPool.Read(2464583)
            ' The 2464630 fragment with ParamCrtuser appears twice here, and the carry-forward
            ' statement uses it too.
            lsSql &= StringPool.Read(2464630) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2464687) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2464758)
            lsSql &= StringPool.Read(1638059)
            lsSql &= StringPool.Read(1638120)
            lsSql &= StringPool.Read(1638203) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2465100)
            lsSql &= StringPool.Read(2465211)
            lsSql &= StringPool.Read(2464583)
            lsSql &= StringPool.Read(2464630) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2464687) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(969985)
            lsSql &= StringPool.Read(2465256)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then

                    loUsrLDDetails.grconldproductinformation.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwldproductinformation.BestFitColumns()

                    ' Only for the same two pooled sources tested in the bank section, the demat
                    ' status editor takes its value from row 0 of the product grid just bound.
                    If tcSqlsource = StringPool.Read(1400955) Or tcSqlsource = StringPool.Read(1384340) Then
                        loUsrLDDetails.lelddematstatusquo.EditValue = loUsrLDDetails.grvwldproductinformation.GetRowCellValue(0, StringPool.Read(1535125)).ToString.Trim
                        loUsrLDDetails.lelddematstatusquo.Text = loUsrLDDetails.grvwldproductinformation.GetRowCellValue(0, StringPool.Read(1535125)).ToString.Trim
                    End If

                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388722))

            SetRepoGridLookupEdit(StringPool.Read(1646357), StringPool.Read(5403), StringPool.Read(2134), "")

            dt = Nothing

            ''REPORT DETAILS
            lsSql = String.Empty
            lsSql &= StringPool.Read(2465299)
            lsSql &= StringPool.Read(2465485)
            lsSql &= StringPool.Read(2465558)
            lsSql &= StringPool.Read(2465677)
            ' The report statement joins ParamCrtuser twice. The second join is closed by the
            ' 808409 fragment, which the commodity statement also uses.
            lsSql &= StringPool.Read(2465829) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2465884)
            lsSql &= StringPool.Read(2465897)
            lsSql &= StringPool.Read(2466163)
            lsSql &= StringPool.Read(2466244) & ParamCrtuser & StringPool.Read(808409)
            lsSql &= StringPool.Read(2466484)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconldreportdetails.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwldreportinfo.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388758))

            ' These two lookups are set up after the report grid is bound, both with the 5403
            ' pooled value.
            SetRepoGridLookupEdit(StringPool.Read(1646392), StringPool.Read(5403), StringPool.Read(2134), "")
            SetRepoGridLookupEdit(StringPool.Read(1646421), StringPool.Read(5403), StringPool.Read(2134), "")

            dt = Nothing

            ''DP DETAILS
            loUsrLDDetails.grConDpDetails.DataSource = Nothing

            ' The DP grid was emptied just above, so a path that runs no query leaves it empty
            ' instead of showing the previous rows.
            lsSql = String.Empty

            ' With a depository code set, a query runs only in modify mode and only when
            ' isinClassificationType equals the 2193 pooled value. On any other path no statement
            ' is built, dt stays Nothing and the block below is skipped. An empty msDepositoryCode
            ' always runs the second statement.
            If msDepositoryCode <> "" Then

                If IsModifyMode And isinClassificationType = StringPool.Read(2193) Then

                    lsSql &= StringPool.Read(2466529)
                    lsSql &= StringPool.Read(2466735)
                    lsSql &= StringPool.Read(2466889)
                    lsSql &= StringPool.Read(2467121)
                    lsSql &= StringPool.Read(2467337)
                    lsSql &= StringPool.Read(2467541)
                    lsSql &= StringPool.Read(2467789)
                    lsSql &= StringPool.Read(2468003)
                    lsSql &= StringPool.Read(2468255)
                    lsSql &= StringPool.Read(2468553)
                    lsSql &= StringPool.Read(2468789)
                    lsSql &= StringPool.Read(2468953)
                    lsSql &= StringPool.Read(2469083) & ParamCrtuser & StringPool.Read(5403)
                    lsSql &= StringPool.Read(2469184)
                    lsSql &= StringPool.Read(2469354) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                    lsSql &= StringPool.Read(2469451) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                    ' An extra fragment (2469534) goes in before the closing fragment when
                    ' gblUserSettings(16) equals the same pooled value tested for the exchange
                    ' settings.
                    If gblUserSettings(16) = StringPool.Read(1186813) Then lsSql &= StringPool.Read(2469534)
                    lsSql &= StringPool.Read(1689446)

                    If gblFlagEncryDecry = 1 Then
                        gblSqlSalt = CStr(Rnd())
                        lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                        Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                        lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
                    End If

                    dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

                End If

            Else

                lsSql &= StringPool.Read(2466529)
                lsSql &= StringPool.Read(2469672)
                lsSql &= StringPool.Read(2469884)
                lsSql &= StringPool.Read(2470058)
                lsSql &= StringPool.Read(2470274)
                lsSql &= StringPool.Read(2470480)
                lsSql &= StringPool.Read(2467789)
                lsSql &= StringPool.Read(2468003)
                lsSql &= StringPool.Read(2468255)
                lsSql &= StringPool.Read(2470734)
                lsSql &= StringPool.Read(2468789)
                lsSql &= StringPool.Read(2468953)
                lsSql &= StringPool.Read(2469083) & ParamCrtuser & StringPool.Read(5403)
                lsSql &= StringPool.Read(2469184)
                lsSql &= StringPool.Read(2469354) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                lsSql &= StringPool.Read(2469451) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
                lsSql &= StringPool.Read(2470972)
                lsSql &= StringPool.Read(2471063)

                If gblFlagEncryDecry = 1 Then
                    gblSqlSalt = CStr(Rnd())
                    lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                    Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
                End If

                dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            End If

            If dt IsNot Nothing Then

                If dt.Rows.Count > 0 Then

                    loUsrLDDetails.grConDpDetails.DataSource = dt.DefaultView

                    ' The DP code and DP id are filled from row 0 only when the editor is still
                    ' blank, so text already typed there is kept.
                    If loUsrLDDetails.ctxtdpcode.Text.Trim = "" Then loUsrLDDetails.ctxtdpcode.Text = dt.Rows(0).Item(StringPool.Read(2471178)).ToString.Trim

                    If loUsrLDDetails.ctxtdpid.Text.Trim = "" Then loUsrLDDetails.ctxtdpid.Text = dt.Rows(0).Item(StringPool.Read(763078)).ToString.Trim

                    ' IIf evaluates both results before choosing, so the ToString branch runs even
                    ' for DBNull; it still works because DBNull gives empty text, padded to five
                    ' spaces. Any other value is padded to at least five characters and cut to its
                    ' first five: 12345678 gives 12345, and AB gives AB followed by three spaces.
                    ' That prefix is compared with the 1388525 pooled value, and any other prefix
                    ' lets the beneficiary account be copied.
                    If IIf(IsDBNull(dt.Rows(0).Item(StringPool.Read(2471193))), StringPool.Read(5403), dt.Rows(0).Item(StringPool.Read(2471193)).ToString.PadRight(5).Substring(0, 5)) <> StringPool.Read(1388525) Then
                        ' When the setting matches, the account is copied only for the 149407
                        ' depository code. When it does not match, the account is always copied.
                        If gblUserSettings(16) = StringPool.Read(1186813) Then
                            If msDepositoryCode = StringPool.Read(149407) Then loUsrLDDetails.ctxtbeneficiaryac.Text = dt.Rows(0).Item(StringPool.Read(2471193)).ToString
                        Else
                            loUsrLDDetails.ctxtbeneficiaryac.Text = dt.Rows(0).Item(StringPool.Read(2471193)).ToString
                        End If
                    End If

                End If

                dt.Dispose()

            End If

            dt = Nothing

            ''CDSL default DP row
            If tcSqlsource = StringPool.Read(1384340) Then
                ' Runs only for the 1384340 source, when miClientType is 2 or 3 or
                ' gblDepositoryType is 6, and only when the trimmed id in ctxtcdslboid is exactly
                ' 16 characters long.
                If miClientType = 2 Or miClientType = 3 Or gblDepositoryType = 6 Then
                    If loUsrCDSLDetails.ctxtcdslboid.Text.ToString.Trim <> "" And loUsrCDSLDetails.ctxtcdslboid.Text.ToString.Trim.Length = 16 Then

                        Dim dpdepository As String = loUsrCDSLDetails.ctxtcdslboid.Text.ToString.Trim

                        Dim dtdefault As New DataTable

                        lsSql = String.Empty
                        lsSql &= StringPool.Read(2418290)
                        lsSql &= StringPool.Read(2418480)
                        lsSql &= StringPool.Read(2471232)
                        lsSql &= StringPool.Read(2471434)
                        lsSql &= StringPool.Read(2471660)
                        lsSql &= StringPool.Read(2166135)
                        lsSql &= StringPool.Read(1997563)

                        If gblFlagEncryDecry = 1 Then
                            gblSqlSalt = CStr(Rnd())
                            lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                            Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                            lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
                        End If

                        ' This statement is run to obtain a column layout. Clear drops any rows
                        ' and keeps the columns, so NewRow builds rows with the same fields as the
                        ' DP grid.
                        dtdefault = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

                        If dtdefault IsNot Nothing Then
                        dtdefault.Clear()

                        Dim drINITR As DataRow = dtdefault.NewRow
                        ' The 16-character id is split in two: the last eight characters become
                        ' the DP code and the first eight the DP id. For example, AAAAAAAABBBBBBBB
                        ' gives dpid AAAAAAAA and dpcode BBBBBBBB. These values overwrite the
                        ' editors, unlike the fill-if-blank rule above.
                        loUsrLDDetails.ctxtdpcode.Text = dpdepository.Substring(8, 8)
                        loUsrLDDetails.ctxtdpid.Text = dpdepository.Substring(0, 8)

                        ' SetDPPoa receives the new code, id and firm before the default row is
                        ' built. The row then reads ctxtbeneficiaryac after SetDPPoa has returned.
                        SetDPPoa(loUsrLDDetails.ctxtdpcode.Text.Trim, loUsrLDDetails.ctxtdpid.Text.Trim, loUsrLDDetails.leldfirmname.EditValue)

                        If loUsrLDDetails.ctxtdpcode.Text.Trim <> "" And loUsrLDDetails.ctxtdpid.Text.Trim <> "" Then

                            ' The default row takes the split code and id, the current beneficiary
                            ' account, DefaultBankDescId, and fixed pooled or zero values. Column
                            ' 1539296 is set to 1, ahead of the copied rows, which are numbered
                            ' from 2.
                            drINITR.Item(StringPool.Read(1542136)) = loUsrLDDetails.ctxtdpcode.Text.Trim
                            drINITR.Item(StringPool.Read(1542326)) = loUsrLDDetails.ctxtdpid.Text.Trim
                            drINITR.Item(StringPool.Read(1542432)) = loUsrLDDetails.ctxtbeneficiaryac.Text.ToString
                            drINITR.Item(StringPool.Read(1542531)) = StringPool.Read(1101116)
                            drINITR.Item(StringPool.Read(1542594)) = DefaultBankDescId
                            drINITR.Item(StringPool.Read(1538801)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1127259)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1530215)) = StringPool.Read(1647760)
                            drINITR.Item(StringPool.Read(1542747)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1542804)) = 0
                            drINITR.Item(StringPool.Read(1130443)) = 0
                            drINITR.Item(StringPool.Read(1542877)) = StringPool.Read(2193)
                            drINITR.Item(StringPool.Read(1539296)) = 1
                            drINITR.Item(StringPool.Read(1539531)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1543042)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1543178)) = ""
                            drINITR.Item(StringPool.Read(1543314)) = 0
                            drINITR.Item(StringPool.Read(1543385)) = 0
                            drINITR.Item(StringPool.Read(1543435)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1543500)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1543575)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1543644)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1543707)) = StringPool.Read(2134)
                            drINITR.Item(StringPool.Read(1543796)) = StringPool.Read(2193)
                            drINITR.Item(StringPool.Read(1543862)) = StringPool.Read(2134)

                            dtdefault.Rows.InsertAt(drINITR, 0)

                        End If

                        With loUsrLDDetails.grVwdpdetails
                            ' Copies every row now in the DP grid behind the default row and
                            ' renumbers column 1539296 as RowIndex + 2. With two grid rows, the
                            ' table becomes: default row (1), grid row 0 (2), grid row 1 (3). This
                            ' reads the grid filled by the DP details query above, so that section
                            ' must run first. If no default row was inserted, InsertAt with a
                            ' position past the end appends the row, so copies stay in order but
                            ' numbering starts at 2.
                            For RowIndex As Integer = 0 To .RowCount - 1

                                drINITR = dtdefault.NewRow
                                drINITR.Item(StringPool.Read(1542136)) = .GetRowCellValue(RowIndex, StringPool.Read(1542136))
                                drINITR.Item(StringPool.Read(1542326)) = .GetRowCellValue(RowIndex, StringPool.Read(1542326))
                                drINITR.Item(StringPool.Read(1542432)) = .GetRowCellValue(RowIndex, StringPool.Read(1542432))
                                drINITR.Item(StringPool.Read(1542531)) = .GetRowCellValue(RowIndex, StringPool.Read(1542531))
                                drINITR.Item(StringPool.Read(1542594)) = .GetRowCellValue(RowIndex, StringPool.Read(1542594))
                                drINITR.Item(StringPool.Read(1538801)) = .GetRowCellValue(RowIndex, StringPool.Read(1538801))
                                drINITR.Item(StringPool.Read(1127259)) = .GetRowCellValue(RowIndex, StringPool.Read(1127259))
                                drINITR.Item(StringPool.Read(1530215)) = .GetRowCellValue(RowIndex, StringPool.Read(1530215))
                                drINITR.Item(StringPool.Read(1542747)) = .GetRowCellValue(RowIndex, StringPool.Read(1542747))
                                drINITR.Item(StringPool.Read(1542804)) = .GetRowCellValue(RowIndex, StringPool.Read(1542804))
                                drINITR.Item(StringPool.Read(1130443)) = .GetRowCellValue(RowIndex, StringPool.Read(1130443))
                                drINITR.Item(StringPool.Read(1542877)) = .GetRowCellValue(RowIndex, StringPool.Read(1542877))
                                drINITR.Item(StringPool.Read(1539296)) = RowIndex + 2
                                drINITR.Item(StringPool.Read(1539531)) = .GetRowCellValue(RowIndex, StringPool.Read(1539531))
                                drINITR.Item(StringPool.Read(1543042)) = .GetRowCellValue(RowIndex, StringPool.Read(1543042))
                                drINITR.Item(StringPool.Read(1543178)) = .GetRowCellValue(RowIndex, StringPool.Read(1543178))
                                drINITR.Item(StringPool.Read(1543314)) = .GetRowCellValue(RowIndex, StringPool.Read(1543314))
                                drINITR.Item(StringPool.Read(1543385)) = .GetRowCellValue(RowIndex, StringPool.Read(1543385))
                                drINITR.Item(StringPool.Read(1543435)) = .GetRowCellValue(RowIndex, StringPool.Read(1543435))
                                drINITR.Item(StringPool.Read(1543500)) = .GetRowCellValue(RowIndex, StringPool.Read(1543500))
                                drINITR.Item(StringPool.Read(1543575)) = .GetRowCellValue(RowIndex, StringPool.Read(1543575))
                                drINITR.Item(StringPool.Read(1543644)) = .GetRowCellValue(RowIndex, StringPool.Read(1543644))
                                drINITR.Item(StringPool.Read(1543707)) = .GetRowCellValue(RowIndex, StringPool.Read(1543707))
                                drINITR.Item(StringPool.Read(1543796)) = .GetRowCellValue(RowIndex, StringPool.Read(1543796))
                                drINITR.Item(StringPool.Read(1543862)) = .GetRowCellValue(RowIndex, StringPool.Read(1543862))

                                dtdefault.Rows.InsertAt(drINITR, RowIndex + 1)

                            Next
                        End With

                        ' DataSource is set to Nothing first, so the grid lets go of the DP
                        ' details view before the merged table is bound.
                        loUsrLDDetails.grConDpDetails.DataSource = Nothing
                        loUsrLDDetails.grConDpDetails.DataSource = dtdefault.DefaultView

                        dtdefault.Dispose()
                        dtdefault = Nothing
                        End If

                    End If
                End If
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388502))

            ''JOBBING BROKERAGE
            lsSql = String.Empty
            ' Reads one flag for the firm from the first returned row; with no rows, lsJobbingFlag
            ' stays empty. The five brokerage statements that follow add the 1639746 fragment only
            ' when this flag equals the 2134 pooled value, so this query must run before them.
            lsSql &= StringPool.Read(1638399)
            lsSql &= StringPool.Read(2471882) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                lsJobbingFlag = dt.Rows(0).Item(StringPool.Read(1638630)).ToString.Trim
                ' The table is disposed only inside the test, but dt is set to Nothing right after
                ' in either case.
                dt.Dispose()
            End If

            dt = Nothing

            lsSql = String.Empty
            ' Jobbing brokerage statement. Its second part uses the 1640201, 1639399, 1639531,
            ' 1639602 and 2473431 fragments, which the delivery, turnover, extra and carry-forward
            ' statements share. A change to any of those fragments therefore changes all five
            ' statements.
            lsSql &= StringPool.Read(2471997)
            lsSql &= StringPool.Read(2472287)
            lsSql &= StringPool.Read(2472619)
            lsSql &= StringPool.Read(2472746)
            lsSql &= StringPool.Read(2472908) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2472997) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2473076) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2473173)
            lsSql &= StringPool.Read(1640201)
            lsSql &= StringPool.Read(1639173)
            lsSql &= StringPool.Read(1639399)
            lsSql &= StringPool.Read(1639531) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1639602)
            lsSql &= StringPool.Read(2473431)
            lsSql &= StringPool.Read(2473633)
            lsSql &= StringPool.Read(2473815) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2473076) & ParamCrtuser & StringPool.Read(2473898)
            ' The conditional fragment goes just before 1639837, the fragment that ends all five
            ' brokerage statements.
            If lsJobbingFlag = StringPool.Read(2134) Then lsSql &= StringPool.Read(1639746)
            lsSql &= StringPool.Read(1639837)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconldjobbingbrokerage.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwldjobbingbrokerage.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388646))

            ' This lookup is set up with the firm name, after the jobbing grid is bound.
            SetRepoGridLookupEdit(StringPool.Read(1639942), loUsrLDDetails.leldfirmname.EditValue.ToString, StringPool.Read(2134), "")

            dt = Nothing

            ''DELIVERY BROKERAGE
            lsSql = String.Empty
            ' The delivery statement reuses the jobbing statement's 2472908 firm fragment and its
            ' 2473898 closing fragment, and swaps in 2475277 where jobbing uses 1639173.
            lsSql &= StringPool.Read(2473905)
            lsSql &= StringPool.Read(2474205)
            lsSql &= StringPool.Read(2474543)
            lsSql &= StringPool.Read(2474673)
            lsSql &= StringPool.Read(2472908) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2474837) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2474918) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2475017)
            lsSql &= StringPool.Read(1640201)
            lsSql &= StringPool.Read(2475277)
            lsSql &= StringPool.Read(1639399)
            lsSql &= StringPool.Read(1639531) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1639602)
            lsSql &= StringPool.Read(2473431)
            lsSql &= StringPool.Read(2475505)
            lsSql &= StringPool.Read(2475689) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2474918) & ParamCrtuser & StringPool.Read(2473898)
            If lsJobbingFlag = StringPool.Read(2134) Then lsSql &= StringPool.Read(1639746)
            lsSql &= StringPool.Read(1639837)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconlddeliverybrokerage.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwlddeliverybrokerage.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388598))

            dt = Nothing

            ''TURNOVER BROKERAGE
            lsSql = String.Empty
            ' The turnover statement joins the firm name before ParamCrtuser in its first part,
            ' the reverse of the jobbing and delivery order.
            lsSql &= StringPool.Read(2475774)
            lsSql &= StringPool.Read(2476042)
            lsSql &= StringPool.Read(2476358)
            lsSql &= StringPool.Read(2476479)
            lsSql &= StringPool.Read(2472908) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2476639) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2476730) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2476803)
            lsSql &= StringPool.Read(1640201)
            lsSql &= StringPool.Read(1640453)
            lsSql &= StringPool.Read(1639399)
            lsSql &= StringPool.Read(1639531) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1639602)
            lsSql &= StringPool.Read(2473431)
            lsSql &= StringPool.Read(2477063)
            lsSql &= StringPool.Read(2477239) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2476639) & ParamCrtuser & StringPool.Read(2473898)
            If lsJobbingFlag = StringPool.Read(2134) Then lsSql &= StringPool.Read(1639746)
            lsSql &= StringPool.Read(1639837)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconldturnoverbrokerage.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwldturnoverbrokerage.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388665))

            dt = Nothing

            ''EXTRA BROKERAGE
            lsSql = String.Empty
            lsSql &= StringPool.Read(2477316)
            lsSql &= StringPool.Read(2477614)
            lsSql &= StringPool.Read(2477954)
            lsSql &= StringPool.Read(2478084)
            lsSql &= StringPool.Read(2478248) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2478337) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2478436) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2478517)
            lsSql &= StringPool.Read(1640201)
            lsSql &= StringPool.Read(2475277)
            lsSql &= StringPool.Read(1639399)
            lsSql &= StringPool.Read(1639531) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1639602)
            lsSql &= StringPool.Read(2473431)
            lsSql &= StringPool.Read(2478777)
            lsSql &= StringPool.Read(2478961) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2479046) & ParamCrtuser & StringPool.Read(2473898)
            If lsJobbingFlag = StringPool.Read(2134) Then lsSql &= StringPool.Read(1639746)
            lsSql &= StringPool.Read(1639837)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconldextrabrokerage.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwextrabrokerage.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388619))

            dt = Nothing

            ''CARRY FORWARD BROKERAGE
            lsSql = String.Empty
            ' Carry forward reuses the 2464630 ParamCrtuser fragment from the product statement.
            ' It adds the 1642003 and 1642072 fragments before the jobbing-flag test.
            lsSql &= StringPool.Read(2479145)
            lsSql &= StringPool.Read(2479567)
            lsSql &= StringPool.Read(2464630) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2479690) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2479765)
            lsSql &= StringPool.Read(2478248) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2479919)
            lsSql &= StringPool.Read(1640201)
            lsSql &= StringPool.Read(1639173)
            lsSql &= StringPool.Read(1639399)
            lsSql &= StringPool.Read(1639531) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1639602)
            lsSql &= StringPool.Read(2473431)
            lsSql &= StringPool.Read(2480173)
            lsSql &= StringPool.Read(2480351) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2480430) & ParamCrtuser & StringPool.Read(2473898)
            lsSql &= StringPool.Read(1642003)
            lsSql &= StringPool.Read(1642072)
            If lsJobbingFlag = StringPool.Read(2134) Then lsSql &= StringPool.Read(1639746)
            lsSql &= StringPool.Read(1639837)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconldcarryforwardbrokerage.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwldcarryforbrokerage.BestFitColumns()
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388583))

            dt = Nothing

            ''NRI STATUS
            lsSql = String.Empty
            lsSql &= StringPool.Read(2480523)
            lsSql &= StringPool.Read(1638120)
            ' Here the firm name is trimmed before its quotes are doubled; most other sections
            ' join it untrimmed.
            lsSql &= StringPool.Read(1642548) & loUsrLDDetails.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1638300)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            ' The NRI grid is bound, and its section enabled, only when rows return. The marking
            ' pass below needs those grid rows to find its matches.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                loUsrLDDetails.grConldnristatus.DataSource = dt.DefaultView
                Call SettingControlEnableDisable(StringPool.Read(1388741))
                dt.Dispose()
            End If

            dt = Nothing

            lsSql = String.Empty
            lsSql &= StringPool.Read(2480831)
            lsSql &= StringPool.Read(1781403) & ParamCrtuser & StringPool.Read(2480918)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' For each stored row whose 2168069 column equals the 2193 pooled value, this
                ' finds the grid row with the same 1695908 value and sets its 1438466 column to 1.
                ' Values not present in the grid give a negative handle and are skipped.
                For LoopIndex = 0 To dt.Rows.Count - 1
                    If dt.Rows(LoopIndex).Item(StringPool.Read(2168069)).ToString = StringPool.Read(2193) Then
                        LocatedRow = loUsrLDDetails.grVwldnristatus.LocateByValue(StringPool.Read(1695908), dt.Rows(LoopIndex).Item(StringPool.Read(1695908)).ToString)
                        If Not (LocatedRow < 0) Then loUsrLDDetails.grVwldnristatus.SetRowCellValue(LocatedRow, loUsrLDDetails.grVwldnristatus.Columns(StringPool.Read(1438466)), 1)
                    End If
                Next
                dt.Dispose()
            End If

            dt = Nothing

            ''SUB BROKER 1 AND 2
            lsSql = String.Empty
            lsSql &= StringPool.Read(2480963)
            lsSql &= StringPool.Read(2481139)
            lsSql &= StringPool.Read(2481262)
            lsSql &= StringPool.Read(2481385)
            lsSql &= StringPool.Read(2481512)
            lsSql &= StringPool.Read(2481639)
            lsSql &= StringPool.Read(2481762)
            lsSql &= StringPool.Read(2481885)
            lsSql &= StringPool.Read(2482008)
            lsSql &= StringPool.Read(2482131)
            lsSql &= StringPool.Read(2482248)
            lsSql &= StringPool.Read(2482375)
            lsSql &= StringPool.Read(2482565)
            lsSql &= StringPool.Read(2482688)
            lsSql &= StringPool.Read(2482811)
            lsSql &= StringPool.Read(2482938)
            lsSql &= StringPool.Read(2483065)
            lsSql &= StringPool.Read(2483188)
            lsSql &= StringPool.Read(2483311)
            lsSql &= StringPool.Read(2483434)
            lsSql &= StringPool.Read(2483557)
            lsSql &= StringPool.Read(2483674)
            lsSql &= StringPool.Read(2483801)
            lsSql &= StringPool.Read(2483906)
            lsSql &= StringPool.Read(2483963) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2484062) & loUsrLDDetails.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2484147)
            lsSql &= StringPool.Read(1209368)
            lsSql &= StringPool.Read(1650675)
            lsSql &= StringPool.Read(1650825)
            lsSql &= StringPool.Read(2484252)
            lsSql &= StringPool.Read(2484404)
            lsSql &= StringPool.Read(2484556)
            lsSql &= StringPool.Read(2484647)
            lsSql &= StringPool.Read(2484807)
            lsSql &= StringPool.Read(2484973)
            lsSql &= StringPool.Read(2485123)
            lsSql &= StringPool.Read(1643864)
            lsSql &= StringPool.Read(1643925) & CStr(loUsrLDDetails.leldfirmname.EditValue).Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1653489)
            lsSql &= StringPool.Read(2485224)
            lsSql &= StringPool.Read(2485362) & ParamCrtuser
            lsSql &= StringPool.Read(2485445) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(764842)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            ' An empty or Nothing result calls SetBlankGrid with the 2421697 key instead of
            ' leaving the old rows, unlike the other sections.
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconldsubbrk1and2.DataSource = dt.DefaultView
                    loUsrLDDetails.grVwldsubbrk1and2.BestFitColumns()
                Else
                    SetBlankGrid(StringPool.Read(2421697))
                End If
                dt.Dispose()
            Else
                SetBlankGrid(StringPool.Read(2421697))
            End If

            dt = Nothing

            ''SUB BROKER 3 AND 4
            lsSql = String.Empty
            lsSql &= StringPool.Read(2485548)
            lsSql &= StringPool.Read(2485722)
            lsSql &= StringPool.Read(2485843)
            lsSql &= StringPool.Read(2485964)
            lsSql &= StringPool.Read(2486089)
            lsSql &= StringPool.Read(2486214)
            lsSql &= StringPool.Read(2486335)
            lsSql &= StringPool.Read(2486456)
            lsSql &= StringPool.Read(2486577)
            lsSql &= StringPool.Read(2486698)
            lsSql &= StringPool.Read(2486813)
            lsSql &= StringPool.Read(2486938)
            lsSql &= StringPool.Read(2487043)
            lsSql &= StringPool.Read(2487140)
            lsSql &= StringPool.Read(2487261)
            lsSql &= StringPool.Read(2487382)
            lsSql &= StringPool.Read(2487507)
            lsSql &= StringPool.Read(2487632)
            lsSql &= StringPool.Read(2487753)
            lsSql &= StringPool.Read(2487874)
            lsSql &= StringPool.Read(2487995)
            lsSql &= StringPool.Read(2488116)
            lsSql &= StringPool.Read(2488231)
            lsSql &= StringPool.Read(2488356)
            lsSql &= StringPool.Read(2488461)
            lsSql &= StringPool.Read(2488584)
            lsSql &= StringPool.Read(2488639) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2488736) & loUsrLDDetails.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(2488819)
            lsSql &= StringPool.Read(1209368)
            lsSql &= StringPool.Read(1654778)
            lsSql &= StringPool.Read(1654928)
            lsSql &= StringPool.Read(2488922)
            lsSql &= StringPool.Read(2489072)
            lsSql &= StringPool.Read(2489173)
            lsSql &= StringPool.Read(2489349)
            lsSql &= StringPool.Read(1655663)
            lsSql &= StringPool.Read(2489515)
            lsSql &= StringPool.Read(2489669)
            lsSql &= StringPool.Read(1643864)
            lsSql &= StringPool.Read(1643925) & CStr(loUsrLDDetails.leldfirmname.EditValue).Replace("'", "''") & StringPool.Read(14452)
            lsSql &= StringPool.Read(1653489)
            lsSql &= StringPool.Read(2489784)
            lsSql &= StringPool.Read(2489944) & ParamCrtuser
            lsSql &= StringPool.Read(2490047) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(764842)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                ' Sub-brokers 3 and 4 are bound only when rows exist, with no blank-grid fallback
                ' and no column sizing.
                If dt.Rows.Count > 0 Then loUsrLDDetails.grConldsubbrk3and4.DataSource = dt.DefaultView
                dt.Dispose()
            End If

            dt = Nothing

            ''REFERENCE DETAILS
            If loUsrLDDetails.grconldreference.DataSource Is Nothing Then Call SettingControlEnableDisable(StringPool.Read(2168645))

            Dim lsRefColumn As String = ""
            Dim lsRefName As String = ""
            Dim RefRow As Integer = 0

            lsSql = String.Empty
            lsSql &= StringPool.Read(2490172)
            lsSql &= StringPool.Read(2490440)
            lsSql &= StringPool.Read(2490770)
            lsSql &= StringPool.Read(2491038)
            lsSql &= StringPool.Read(2491304)
            lsSql &= StringPool.Read(2491349) & ParamCrtuser & StringPool.Read(5403)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Walks reference grid rows 0 to 16, seventeen in all, reading only the first
                    ' data row. The column name is the 1444408 prefix plus RefRow + 4, so row 0
                    ' reads suffix 4 and row 16 reads suffix 20. Each grid row gets that code in
                    ' its 1516404 column.
                    For RefRow = 0 To 16
                        lsRefColumn = StringPool.Read(1444408) & (RefRow + 4)
                        loUsrLDDetails.grvwldreference.SetRowCellValue(RefRow, StringPool.Read(1516404), dt.Rows(0).Item(lsRefColumn).ToString.Trim)
                        If dt.Rows(0).Item(lsRefColumn).ToString.Trim <> "" Then
                            ' lsSql is reused for a per-row name lookup. The outer statement is no
                            ' longer needed, because dt already holds its result.
                            lsSql = String.Empty
                            lsSql &= StringPool.Read(1706369)
                            lsSql &= StringPool.Read(1706537) & CStr(loUsrLDDetails.leldfirmname.EditValue).Replace("'", "''") & StringPool.Read(14452)
                            lsSql &= StringPool.Read(1706628) & dt.Rows(0).Item(lsRefColumn).ToString.Trim.Replace("'", "''") & StringPool.Read(4414)

                            If gblFlagEncryDecry = 1 Then
                                gblSqlSalt = CStr(Rnd())
                                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
                            End If

                            ' moValidate, declared outside this method, returns the name as text.
                            ' An empty result leaves the 1516516 cell unchanged.
                            lsRefName = moValidate.GetRecord(lsSql, CInt(gblFlagEncryDecry))
                            If lsRefName <> "" Then loUsrLDDetails.grvwldreference.SetRowCellValue(RefRow, StringPool.Read(1516516), lsRefName)
                        End If
                    Next
                End If
                dt.Dispose()
            End If

            dt = Nothing

            ' Called through gblFrmClientMaster rather than directly, so it reaches this form only
            ' when the global refers to this instance.
            gblFrmClientMaster.SetRepoGridLookupEdit(StringPool.Read(1646217), StringPool.Read(5403), StringPool.Read(2134), "")

            ''COMMODITY DETAILS
            lsSql = String.Empty
            lsSql &= StringPool.Read(2491438)
            lsSql &= StringPool.Read(2491914) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2465884)
            lsSql &= StringPool.Read(2492017)
            lsSql &= StringPool.Read(1646101)
            lsSql &= StringPool.Read(2492301) & ParamCrtuser & StringPool.Read(808409)
            lsSql &= StringPool.Read(1646166)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grconldcommoditydet.DataSource = dt.DefaultView
                    loUsrLDDetails.grvwldcommoditydet.BestFitColumns()
                End If
                dt.Dispose()
            End If

            SetRepoGridLookupEdit(StringPool.Read(2169091), StringPool.Read(5403), StringPool.Read(2134), "")

            Call SettingControlEnableDisable(StringPool.Read(1646258))

            dt = Nothing

            ''FIRM DETAILS
            lsSql = String.Empty
            ' Firm details come from one fixed statement with no ParamCrtuser or firm value joined
            ' in. The grid is then made read-only.
            lsSql &= StringPool.Read(2492779)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrLDDetails.grConFirmname.DataSource = dt.DefaultView
                    loUsrLDDetails.grVwfirmdetails.OptionsBehavior.Editable = False
                End If
                dt.Dispose()
            End If

            Call SettingControlEnableDisable(StringPool.Read(1388557))

            dt = Nothing

            lsSql = String.Empty
            ' Loads the firms linked to ParamCrtuser and marks each in the firm grid.
            ' LocateByValue starts at row 0 and matches the 4259 column against grid column index
            ' 2, and the 1546969 column is then set to 1. An empty table simply skips the loop.
            lsSql &= StringPool.Read(2493021)
            lsSql &= StringPool.Read(2493116) & ParamCrtuser & StringPool.Read(5403)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then
                For LoopIndex = 0 To dt.Rows.Count - 1
                    LocatedRow = loUsrLDDetails.grVwfirmdetails.LocateByValue(0, loUsrLDDetails.grVwfirmdetails.Columns(2), dt.Rows(LoopIndex).Item(StringPool.Read(4259)).ToString)
                    If Not (LocatedRow < 0) Then loUsrLDDetails.grVwfirmdetails.SetRowCellValue(LocatedRow, loUsrLDDetails.grVwfirmdetails.Columns(StringPool.Read(1546969)), 1)
                Next
                dt.Dispose()
            End If

            dt = Nothing

            ''MULTI FIRM DETAILS
            If gblMultiFirmFlag = StringPool.Read(2193) Then

                ' The multi-firm grid is reloaded only when gblMultiFirmFlag equals the 2193
                ' pooled value; otherwise it keeps its current data source.
                dt = Nothing

                lsSql = String.Empty
                lsSql &= StringPool.Read(2493173)
                lsSql &= StringPool.Read(2493381)
                lsSql &= StringPool.Read(2493454) & loUsrLDDetails.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & StringPool.Read(14452)

                If gblFlagEncryDecry = 1 Then
                    gblSqlSalt = CStr(Rnd())
                    lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                    Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
                End If

                dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        loUsrMultiFirm.grConMultifirmDetails.DataSource = dt.DefaultView
                        ' Column 0 gets the repoMultiFirmCheck editor each time the grid is bound.
                        loUsrMultiFirm.grVwMultifirmDetails.Columns(0).ColumnEdit = repoMultiFirmCheck
                        If msDepositoryCode <> "" Then
                            ' With a depository code in modify mode, the grid becomes read-only
                            ' when gblUserSettings(16) equals the 1388169 pooled value, which
                            ' differs from the 1186813 value tested elsewhere in this method.
                            If IsModifyMode And gblUserSettings(16) = StringPool.Read(1388169) Then loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior.Editable = False
                        End If
                    End If
                    dt.Dispose()
                End If

            End If

            ' Reset on every call, whether or not the multi-firm grid was reloaded above.
            mbMultiFirmLoaded = False

            dt = Nothing

            lsSql = String.Empty
            ' This selection query runs even when gblMultiFirmFlag is off. It matches against
            ' column index 1 of whatever the multi-firm grid holds at that moment.
            lsSql &= StringPool.Read(2493543)
            lsSql &= StringPool.Read(2493715) & ParamCrtuser & StringPool.Read(5403)
            lsSql &= StringPool.Read(2493814) & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & StringPool.Read(14452)

            If gblFlagEncryDecry = 1 Then
                gblSqlSalt = CStr(Rnd())
                lsSql = lsSql & StringPool.Read(38018) & gblSqlSalt
                Logger.WriteLog(LogCategory.Insert, StringPool.Read(38023) & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, StringPool.Read(38056))
            End If

            dt = org.GetAdapter(lsSql, tcSqlcnstring, tcSqluser, tcSqlschema(0), error1, gblFlagEncryDecry)

            If dt IsNot Nothing Then

                If dt.Rows.Count > 0 Then

                    For LoopIndex = 0 To dt.Rows.Count - 1
                        LocatedRow = loUsrMultiFirm.grVwMultifirmDetails.LocateByValue(0, loUsrMultiFirm.grVwMultifirmDetails.Columns(1), dt.Rows(LoopIndex).Item(StringPool.Read(4259)).ToString)
                        If Not (LocatedRow < 0) Then
                            ' Editable is switched on only for the write and off again, so the
                            ' grid is read-only once marking ends.
                            loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior.Editable = True
                            loUsrMultiFirm.grVwMultifirmDetails.SetRowCellValue(LocatedRow, loUsrMultiFirm.grVwMultifirmDetails.Columns(StringPool.Read(1546969)), 1)
                            loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior.Editable = False
                        End If
                    Next

                    ' mbMultiFirmSelected is set only here. The Else branch clears the editors but
                    ' leaves this flag and msMultiFirmCode as they were.
                    mbMultiFirmSelected = True

                    ' FillMultiFirmDetails runs after the marks are set and before msMultiFirmCode
                    ' is assigned from row 0, so during that call the field still holds its
                    ' earlier value.
                    If gblMultiFirmFlag = StringPool.Read(2193) Then FillMultiFirmDetails(ParamCrtuser)

                    msMultiFirmCode = dt.Rows(0).Item(StringPool.Read(4259)).ToString.Trim

                Else

                    ' No linked firms, so every multi-firm DP and bank editor is blanked.
                    loUsrMultiFirm.ctxtMFDPCode.Text = ""
                    loUsrMultiFirm.ctxtMFDPID.Text = ""
                    loUsrMultiFirm.ctxtMFBenaccount.Text = ""
                    loUsrMultiFirm.leMFbankname.EditValue = ""
                    loUsrMultiFirm.leMFbankname.Text = ""
                    loUsrMultiFirm.leMFbankproduct.EditValue = ""
                    loUsrMultiFirm.leMFbankproduct.Text = ""
                    loUsrMultiFirm.leMFbankactype.EditValue = ""
                    loUsrMultiFirm.leMFbankactype.Text = ""
                    loUsrMultiFirm.leMFbankpoa.EditValue = ""
                    loUsrMultiFirm.leMFbankpoa.Text = ""
                    loUsrMultiFirm.ctxtMFbankacno.Text = ""
                    loUsrMultiFirm.ctxtMFbankbrcode.Text = ""
                    loUsrMultiFirm.ctxtMFbankmicr.Text = ""

                End If

                dt.Dispose()

            End If

        Catch ex As Exception
            ' HandleException receives the exception with Nothing as its second argument. No
            ' section after the failing one runs.
            HandleException(ex, Nothing)

        End Try

    End Sub

End Class
