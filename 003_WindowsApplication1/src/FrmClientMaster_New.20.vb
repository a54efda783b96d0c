' Loads one client's stored FATCA/CRS details into the loUsrFATCADet control so they can be shown
' and edited. The only method builds one long SQL statement from StringPool fragments. It splices
' in the upper-cased client category from loUsrLDDetails and the client number in
' mnpcommonclientnumber. When GlobalVars.gsEncryptSql is 1 it tags, logs and encrypts the
' statement. It then runs it through DataAccess.GetDataTable and copies the first returned row
' into the base, SH and TH control groups and the non-individual entity controls. Dependent lookup
' lists are reloaded before the values that must match them are assigned, and any exception goes
' to GlobalVars.ShowError.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports CCMService.Authentication.Client
Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine
Imports CCMService
Imports CCMService.Base
Imports Oracle.ManagedDataAccess.Client
Imports System.Data
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmClientMaster_New
    Inherits XtraForm
    Implements IMenuDetails

#Region "Code Folder"
    '######################################################################################
    '        Code Start for Criptocurancy/fatca
    '######################################################################################

    Private Sub FillFatcaDetails()
        ' The load only runs when the client mode differs from this pooled value; when it matches,
        ' the empty Then branch leaves every FATCA control as it is. Because of Option Compare
        ' Text, this comparison and every other string = in this file ignore case, so mode values
        ' that differ only in letter case are treated as equal.
        If GlobalVars.gsClientMode = StringPool.Text(2134) Then
        Else
            ' strSql collects the statement text piece by piece. strError is handed to
            ' GetDataTable together with the statement, and nothing else in this method reads it.
            Dim strSql As String = String.Empty
            Dim strError As String = ""
            Try
                strSql = String.Empty
                ' The statement is the in-order concatenation of these pooled fragments, so its
                ' text depends entirely on the sequence of appends. Inserting, removing or
                ' reordering a single line changes the SQL sent to the database, and the column
                ' names read back further down must still be produced by the finished statement.
                strSql += StringPool.Text(2079945)
                strSql += StringPool.Text(2080147)
                strSql += StringPool.Text(2080234)
                strSql += StringPool.Text(2080592)
                strSql += StringPool.Text(2080715)
                strSql += StringPool.Text(2080847)
                strSql += StringPool.Text(2080972)
                strSql += StringPool.Text(2081099)
                strSql += StringPool.Text(2081224)
                strSql += StringPool.Text(2081360)
                strSql += StringPool.Text(2081463)
                strSql += StringPool.Text(2081582)
                strSql += StringPool.Text(2081709)
                strSql += StringPool.Text(2081834)
                strSql += StringPool.Text(2081970)
                strSql += StringPool.Text(2082073)
                strSql += StringPool.Text(2082192)
                strSql += StringPool.Text(2082319)
                strSql += StringPool.Text(2082444)
                strSql += StringPool.Text(2082580)
                strSql += StringPool.Text(2082683)
                strSql += StringPool.Text(2082802)
                strSql += StringPool.Text(2082929)
                strSql += StringPool.Text(2083054)
                strSql += StringPool.Text(2083188)
                strSql += StringPool.Text(2083289)
                strSql += StringPool.Text(2083408)
                strSql += StringPool.Text(2083540)
                strSql += StringPool.Text(2083678)
                strSql += StringPool.Text(2083801)
                strSql += StringPool.Text(2084013)
                strSql += StringPool.Text(2084215)
                strSql += StringPool.Text(2084397)
                strSql += StringPool.Text(2084575)
                strSql += StringPool.Text(2084700)
                strSql += StringPool.Text(2084832)
                strSql += StringPool.Text(2084957)
                strSql += StringPool.Text(2085054)
                strSql += StringPool.Text(2085374)
                strSql += StringPool.Text(2085514)
                strSql += StringPool.Text(2085629)
                strSql += StringPool.Text(2085835)
                strSql += StringPool.Text(2085960)
                strSql += StringPool.Text(2086077)
                strSql += StringPool.Text(2086174)
                strSql += StringPool.Text(2086265)
                strSql += StringPool.Text(2086362)
                strSql += StringPool.Text(2086459)
                strSql += StringPool.Text(2086556)
                strSql += StringPool.Text(2086659)
                strSql += StringPool.Text(2086758)
                strSql += StringPool.Text(2086855)
                strSql += StringPool.Text(2086952)
                strSql += StringPool.Text(2087055)
                strSql += StringPool.Text(2087166)
                strSql += StringPool.Text(2087275)
                strSql += StringPool.Text(2087384)
                strSql += StringPool.Text(2087499)
                strSql += StringPool.Text(2087600)
                strSql += StringPool.Text(2087719)
                strSql += StringPool.Text(2087818)
                strSql += StringPool.Text(2087921)
                strSql += StringPool.Text(2088024)
                strSql += StringPool.Text(2088127)
                strSql += StringPool.Text(2088230)
                strSql += StringPool.Text(2088345)
                strSql += StringPool.Text(2088460)
                strSql += StringPool.Text(2088575)
                strSql += StringPool.Text(2088690)
                strSql += StringPool.Text(2088787)
                strSql += StringPool.Text(2088888)
                strSql += StringPool.Text(2088987)
                strSql += StringPool.Text(2089086)
                strSql += StringPool.Text(2089191)
                strSql += StringPool.Text(2089323)
                strSql += StringPool.Text(2089455)
                strSql += StringPool.Text(2089589)
                strSql += StringPool.Text(2089723)
                strSql += StringPool.Text(2089840)
                strSql += StringPool.Text(2089957)
                strSql += StringPool.Text(2090076)
                strSql += StringPool.Text(2090195)
                strSql += StringPool.Text(2090318)
                strSql += StringPool.Text(2090445)
                strSql += StringPool.Text(2090657)
                strSql += StringPool.Text(2090851)
                strSql += StringPool.Text(2091041)
                strSql += StringPool.Text(2091173)
                strSql += StringPool.Text(2091309)
                strSql += StringPool.Text(2091439)
                strSql += StringPool.Text(2091575)
                strSql += StringPool.Text(2091707)
                strSql += StringPool.Text(2091843)
                strSql += StringPool.Text(2091975)
                strSql += StringPool.Text(2092111)
                strSql += StringPool.Text(2092243)
                strSql += StringPool.Text(2092387)
                strSql += StringPool.Text(2092531)
                strSql += StringPool.Text(2092675)
                strSql += StringPool.Text(2092819)
                strSql += StringPool.Text(2092930)
                strSql += StringPool.Text(2093053)
                strSql += StringPool.Text(2093164)
                strSql += StringPool.Text(2093287)
                strSql += StringPool.Text(2093398)
                strSql += StringPool.Text(2093521)
                strSql += StringPool.Text(2093632)
                strSql += StringPool.Text(2093755)
                strSql += StringPool.Text(2093895)
                strSql += StringPool.Text(2094039)
                strSql += StringPool.Text(2094171)
                ' These two fragments are appended again later in the same order, so the statement
                ' reuses identical text in more than one place; an edit to either pooled string
                ' affects both spots.
                strSql += StringPool.Text(2094387)
                strSql += StringPool.Text(2094593)
                strSql += StringPool.Text(2094779)
                strSql += StringPool.Text(2094965)
                strSql += StringPool.Text(2095099)
                strSql += StringPool.Text(2095237)
                strSql += StringPool.Text(2095371)
                strSql += StringPool.Text(2095476)
                strSql += StringPool.Text(2095806)
                strSql += StringPool.Text(2095954)
                strSql += StringPool.Text(2096077)
                strSql += StringPool.Text(2096289)
                strSql += StringPool.Text(2096425)
                strSql += StringPool.Text(2096550)
                strSql += StringPool.Text(2096673)
                strSql += StringPool.Text(2096800)
                strSql += StringPool.Text(2096976)
                strSql += StringPool.Text(2097158)
                strSql += StringPool.Text(2097396)
                strSql += StringPool.Text(2097528)
                strSql += StringPool.Text(2097664)
                strSql += StringPool.Text(2097796)
                strSql += StringPool.Text(2097932)
                strSql += StringPool.Text(2098064)
                strSql += StringPool.Text(2098200)
                strSql += StringPool.Text(2098332)
                strSql += StringPool.Text(2098468)
                strSql += StringPool.Text(2098600)
                strSql += StringPool.Text(2098744)
                strSql += StringPool.Text(2098888)
                strSql += StringPool.Text(2099032)
                strSql += StringPool.Text(2099176)
                strSql += StringPool.Text(2099287)
                strSql += StringPool.Text(2099410)
                strSql += StringPool.Text(2099521)
                strSql += StringPool.Text(2099646)
                strSql += StringPool.Text(2099757)
                strSql += StringPool.Text(2099882)
                strSql += StringPool.Text(2099993)
                strSql += StringPool.Text(2100118)
                strSql += StringPool.Text(2100258)
                strSql += StringPool.Text(2100402)
                strSql += StringPool.Text(2100534)
                ' Second use of the same pair of fragments appended earlier in the build; it must
                ' stay in step with the first use if either is changed.
                strSql += StringPool.Text(2094387)
                strSql += StringPool.Text(2094593)
                strSql += StringPool.Text(2100750)
                strSql += StringPool.Text(2100934)
                strSql += StringPool.Text(2101068)
                strSql += StringPool.Text(2101208)
                strSql += StringPool.Text(2101344)
                strSql += StringPool.Text(2101451)
                strSql += StringPool.Text(2101781)
                strSql += StringPool.Text(2101929)
                strSql += StringPool.Text(2102052)
                strSql += StringPool.Text(2102264)
                strSql += StringPool.Text(2102400)
                strSql += StringPool.Text(2102525)
                strSql += StringPool.Text(2102630)
                strSql += StringPool.Text(2102753)
                strSql += StringPool.Text(2102856)
                strSql += StringPool.Text(2102963)
                strSql += StringPool.Text(2103070)
                strSql += StringPool.Text(2103177)
                strSql += StringPool.Text(2103284)
                strSql += StringPool.Text(2103403)
                strSql += StringPool.Text(2103522)
                strSql += StringPool.Text(2103641)
                strSql += StringPool.Text(2103760)
                strSql += StringPool.Text(2103861)
                strSql += StringPool.Text(2103966)
                strSql += StringPool.Text(2104089)
                strSql += StringPool.Text(2104192)
                strSql += StringPool.Text(2104299)
                strSql += StringPool.Text(2104406)
                strSql += StringPool.Text(2104513)
                strSql += StringPool.Text(2104620)
                strSql += StringPool.Text(2104739)
                strSql += StringPool.Text(2104858)
                strSql += StringPool.Text(2104977)
                strSql += StringPool.Text(2105096)
                strSql += StringPool.Text(2105197)
                strSql += StringPool.Text(2105292)
                strSql += StringPool.Text(2105377)
                strSql += StringPool.Text(2105470)
                strSql += StringPool.Text(2105553)
                strSql += StringPool.Text(2105652)
                strSql += StringPool.Text(2105735)
                strSql += StringPool.Text(2105828)
                strSql += StringPool.Text(2105911)
                strSql += StringPool.Text(2106022)
                strSql += StringPool.Text(2106119)
                strSql += StringPool.Text(2106218)
                strSql += StringPool.Text(2106311)
                strSql += StringPool.Text(2106406)
                strSql += StringPool.Text(2106495)
                strSql += StringPool.Text(2106570)
                strSql += StringPool.Text(2106665)
                strSql += StringPool.Text(2106752)
                strSql += StringPool.Text(2106845)
                strSql += StringPool.Text(2106940)
                strSql += StringPool.Text(2107041)
                strSql += StringPool.Text(2107132)
                strSql += StringPool.Text(2107229)
                strSql += StringPool.Text(2107308)
                strSql += StringPool.Text(2107391)
                strSql += StringPool.Text(2107474)
                strSql += StringPool.Text(2107575)
                strSql += StringPool.Text(2107676)
                strSql += StringPool.Text(2107777)
                strSql += StringPool.Text(2107864)
                strSql += StringPool.Text(2107951)
                strSql += StringPool.Text(2108038)
                ' Fragments 2108456 and 2108988 recur several times from here on, interleaved with
                ' different fragments, so the statement repeats the same pieces of text around
                ' each of those distinct parts.
                strSql += StringPool.Text(2108228)
                strSql += StringPool.Text(2108456)
                strSql += StringPool.Text(2108706)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2109240)
                strSql += StringPool.Text(2108456)
                strSql += StringPool.Text(2109520)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2109800)
                strSql += StringPool.Text(2110080)
                strSql += StringPool.Text(2110179)
                ' Fragment 2110276 is appended directly before each splice of the client category,
                ' here and twice more below, so all three category insertions are preceded by the
                ' same text.
                strSql += StringPool.Text(2110276)
                ' The client category comes from the lelduccclientcategory editor on
                ' loUsrLDDetails. UCase upper-cases it before it is embedded between two pooled
                ' fragments, so the query sees the same category text whatever case the editor
                ' holds. This value, and the client number below, must be set before this method
                ' runs, because they are read straight from form state at build time.
                strSql += StringPool.Text(2110373) & UCase(loUsrLDDetails.lelduccclientcategory.EditValue) & StringPool.Text(4414)
                strSql += StringPool.Text(2110468)
                strSql += StringPool.Text(2110606)
                strSql += StringPool.Text(2110780)
                strSql += StringPool.Text(2110954)
                strSql += StringPool.Text(2111112)
                strSql += StringPool.Text(2111270)
                strSql += StringPool.Text(2111430)
                strSql += StringPool.Text(2111592)
                strSql += StringPool.Text(2111754)
                strSql += StringPool.Text(2108456)
                strSql += StringPool.Text(2111916)
                strSql += StringPool.Text(2108456)
                strSql += StringPool.Text(2112196)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2112476)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2112756)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2113036)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2113316)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2113598)
                strSql += StringPool.Text(2108988)
                strSql += StringPool.Text(2113880)
                strSql += StringPool.Text(2114162)
                strSql += StringPool.Text(2114316)
                strSql += StringPool.Text(2114470)
                strSql += StringPool.Text(2114620)
                strSql += StringPool.Text(2110276)
                ' The category is spliced in again with a different closing fragment (14452) than
                ' the first splice. The same line appears twice, separated by one fragment, so the
                ' category occurs three times in the finished statement.
                strSql += StringPool.Text(2114770) & UCase(loUsrLDDetails.lelduccclientcategory.EditValue) & StringPool.Text(14452)
                strSql += StringPool.Text(2114867)
                strSql += StringPool.Text(2110276)
                strSql += StringPool.Text(2114770) & UCase(loUsrLDDetails.lelduccclientcategory.EditValue) & StringPool.Text(14452)
                strSql += StringPool.Text(2115007)
                strSql += StringPool.Text(2115147)
                strSql += StringPool.Text(2115285)
                ' The client number held in mnpcommonclientnumber is appended directly after its
                ' pooled prefix. It is the value that selects whose FATCA record is loaded, so it
                ' must already hold the current client's number when this method is called.
                strSql = strSql & StringPool.Text(2115423) & mnpcommonclientnumber
                strSql += StringPool.Text(2115526)
                strSql += StringPool.Text(2115698)
                strSql += StringPool.Text(2115860)
                strSql += StringPool.Text(2116022)
                strSql += StringPool.Text(2116176)
                strSql += StringPool.Text(2116366)
                strSql += StringPool.Text(2116528)
                strSql += StringPool.Text(2116682)
                strSql += StringPool.Text(2116872)
                strSql += StringPool.Text(2117034)
                strSql += StringPool.Text(2117188)
                strSql += StringPool.Text(2117378)
                strSql += StringPool.Text(2117540)
                strSql += StringPool.Text(2117694)
                strSql += StringPool.Text(2117884)
                strSql += StringPool.Text(2118050)
                strSql += StringPool.Text(2118212)
                strSql += StringPool.Text(2118376)
                strSql += StringPool.Text(2118544)
                strSql += StringPool.Text(2118712)
                strSql += StringPool.Text(2118892)
                strSql += StringPool.Text(2119062)
                strSql += StringPool.Text(2119240)
                strSql += StringPool.Text(2119418)
                strSql += StringPool.Text(2119608)
                strSql += StringPool.Text(2119788)
                strSql += StringPool.Text(2119954)
                strSql += StringPool.Text(2120122)
                strSql += StringPool.Text(2120290)
                strSql += StringPool.Text(2120458)
                strSql += StringPool.Text(2120626)
                strSql += StringPool.Text(2120794)
                strSql += StringPool.Text(2120962)
                strSql += StringPool.Text(2121130)
                strSql += StringPool.Text(2121288)
                strSql += StringPool.Text(2121478)
                strSql += StringPool.Text(2121636)
                strSql += StringPool.Text(2121826)
                strSql += StringPool.Text(2121984)
                strSql += StringPool.Text(2122174)
                strSql += StringPool.Text(2122332)
                strSql += StringPool.Text(2122522)
                strSql += StringPool.Text(2122680)
                strSql += StringPool.Text(2122870)
                strSql += StringPool.Text(2123030)
                strSql += StringPool.Text(2123222)
                strSql += StringPool.Text(2123382)
                strSql += StringPool.Text(2123574)
                strSql += StringPool.Text(2123734)
                strSql += StringPool.Text(2123926)
                strSql += StringPool.Text(2124098)
                strSql += StringPool.Text(2124270)
                strSql += StringPool.Text(2124438)
                strSql += StringPool.Text(2124606)
                strSql += StringPool.Text(2124776)
                strSql += StringPool.Text(2124946)
                ' Last fragment of the plain statement; anything appended after this point happens
                ' only on the encrypted path below.
                strSql += StringPool.Text(2125150)
                ' When the shared encryption flag is 1, the statement is tagged, logged and
                ' encrypted before it is sent. The same flag is passed to GetDataTable as its last
                ' argument, so the data layer is told which form of statement it receives. Any
                ' other flag value sends the plain text.
                If GlobalVars.gsEncryptSql = 1 Then
                    ' Rnd returns a Single in the range 0 to just under 1, and CStr turns it into
                    ' text such as "0.7055475". The token is kept in the shared
                    ' GlobalVars.gsSqlToken, so other code reading that field sees the value from
                    ' the most recent encrypted query built anywhere.
                    GlobalVars.gsSqlToken = CStr(Rnd())
                    ' The token is joined to the statement through a pooled separator. It becomes
                    ' part of the text that is encrypted, so the encrypted form differs whenever
                    ' the token differs.
                    strSql = strSql & StringPool.Text(38018) & GlobalVars.gsSqlToken
                    ' The plain statement, including its token, is written at Debug level before
                    ' encryption, so the log shows readable SQL even on the encrypted path.
                    Logger.WriteLog(LogCategory.Debug, StringPool.Text(38023) & strSql)
                    ' The statement is replaced by its encrypted form, using a pooled second
                    ' argument. From here on strSql holds only the encrypted text.
                    strSql = CommonCryptoEngine.EncryptSql(strSql, StringPool.Text(38056))
                End If
                Dim dt As DataTable
                ' The same connection string is passed in two argument positions, together with
                ' the first entry of GlobalVars.gsServerList, so that list must hold at least one
                ' server or indexing it throws. The result can be Nothing, which the next check
                ' handles.
                dt = DataAccess.GetDataTable(strSql, GlobalVars.gsConnectionString, GlobalVars.gsConnectionString, GlobalVars.gsServerList(0), strError, GlobalVars.gsEncryptSql)
                ' When no table comes back, nothing is assigned, and the controls keep whatever
                ' values they held before the call.
                If dt IsNot Nothing Then
                    ' Only the first row is used. With zero rows the controls also keep their
                    ' earlier values and are not cleared, and any rows beyond the first are
                    ' ignored.
                    If dt.Rows.Count > 0 Then
                        ' Lookup editors are filled in pairs: EditValue gets one column and Text
                        ' gets another or the same column. ToString on a DBNull cell yields an
                        ' empty string, so a null column becomes "" rather than failing, and Trim
                        ' strips padding, so "AB   " arrives as "AB".
                        loUsrFATCADet.leFatcaDataSource.EditValue = dt.Rows(0)(StringPool.Text(1360356)).ToString().Trim()
                        loUsrFATCADet.leFatcaDataSource.Text = dt.Rows(0)(StringPool.Text(1360356)).ToString().Trim()
                        ' Here, unlike the data-source editor above, EditValue and Text are read
                        ' from two different columns (1362370 and 1362345), so the key and the
                        ' displayed caption can differ.
                        loUsrFATCADet.leFatcaAddressType.EditValue = dt.Rows(0)(StringPool.Text(1362370)).ToString().Trim()
                        loUsrFATCADet.leFatcaAddressType.Text = dt.Rows(0)(StringPool.Text(1362345)).ToString().Trim()
                        ' Plain text boxes get a single trimmed column. A null value empties the
                        ' box instead of keeping its earlier content.
                        loUsrFATCADet.ctxtFatcaPlaceofBirth.Text = dt.Rows(0)(StringPool.Text(2025651)).ToString().Trim()
                        loUsrFATCADet.leFatcaCountryofBirth.EditValue = dt.Rows(0)(StringPool.Text(1363563)).ToString().Trim()
                        loUsrFATCADet.leFatcaCountryofBirth.Text = dt.Rows(0)(StringPool.Text(1363524)).ToString().Trim()
                        ' Each of the four tax-residence editors in the base group takes its key
                        ' and caption from a separate pair of columns, following the same pattern
                        ' as the address type above.
                        loUsrFATCADet.leFatcaTaxResidence1.EditValue = dt.Rows(0)(StringPool.Text(2125360)).ToString().Trim()
                        loUsrFATCADet.leFatcaTaxResidence1.Text = dt.Rows(0)(StringPool.Text(2125389)).ToString().Trim()
                        ' The tax payer ID is decrypted only when the ID-proof column for this
                        ' slot equals pooled value 1142977, compared without regard to case. For
                        ' any other proof value, including an empty one from a null cell, the
                        ' stored ID text is shown unchanged. The same proof column is later
                        ' written to leFatcaIDProof1.EditValue, so the decision matches the proof
                        ' shown.
                        If dt.Rows(0)(StringPool.Text(2125426)).ToString().Trim() = StringPool.Text(1142977) Then
                            ' DecryptValue receives the trimmed stored ID and a pooled second
                            ' argument. Each of the twelve tax-ID slots across the base, SH and TH
                            ' groups passes its own pooled second argument.
                            loUsrFATCADet.ctxtFatcaTaxPayID1.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2125443)).ToString().Trim(), StringPool.Text(2125476))
                        Else
                            ' Non-matching proof types display the stored ID text as it is,
                            ' trimmed.
                            loUsrFATCADet.ctxtFatcaTaxPayID1.Text = dt.Rows(0)(StringPool.Text(2125443)).ToString().Trim()
                        End If
                        ' The proof editor is filled after the ID because the ID branch reads the
                        ' proof column directly from the row, not from this control. Reordering
                        ' these lines does not change which branch runs.
                        loUsrFATCADet.leFatcaIDProof1.EditValue = dt.Rows(0)(StringPool.Text(2125426)).ToString().Trim()
                        loUsrFATCADet.leFatcaIDProof1.Text = dt.Rows(0)(StringPool.Text(2125535)).ToString().Trim()
                        ' Slots 2 to 4 repeat slot 1 exactly, each with its own residence columns,
                        ' proof column, ID column and DecryptValue argument.
                        loUsrFATCADet.leFatcaTaxResidence2.EditValue = dt.Rows(0)(StringPool.Text(2125562)).ToString().Trim()
                        loUsrFATCADet.leFatcaTaxResidence2.Text = dt.Rows(0)(StringPool.Text(2125591)).ToString().Trim()
                        ' Same rule as slot 1: decrypt only when this slot's proof column equals
                        ' pooled value 1142977.
                        If dt.Rows(0)(StringPool.Text(2125628)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaTaxPayID2.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2125645)).ToString().Trim(), StringPool.Text(2125678))
                        Else
                            loUsrFATCADet.ctxtFatcaTaxPayID2.Text = dt.Rows(0)(StringPool.Text(2125645)).ToString().Trim()
                        End If
                        loUsrFATCADet.leFatcaIDProof2.EditValue = dt.Rows(0)(StringPool.Text(2125628)).ToString().Trim()
                        loUsrFATCADet.leFatcaIDProof2.Text = dt.Rows(0)(StringPool.Text(2125737)).ToString().Trim()
                        ' Third residence and tax-ID slot of the base group. Its proof column
                        ' 2125830 both drives the decrypt check and fills leFatcaIDProof3.
                        loUsrFATCADet.leFatcaTaxResidence3.EditValue = dt.Rows(0)(StringPool.Text(2125764)).ToString().Trim()
                        loUsrFATCADet.leFatcaTaxResidence3.Text = dt.Rows(0)(StringPool.Text(2125793)).ToString().Trim()
                        If dt.Rows(0)(StringPool.Text(2125830)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaTaxPayID3.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2125847)).ToString().Trim(), StringPool.Text(2125880))
                        Else
                            loUsrFATCADet.ctxtFatcaTaxPayID3.Text = dt.Rows(0)(StringPool.Text(2125847)).ToString().Trim()
                        End If
                        loUsrFATCADet.leFatcaIDProof3.EditValue = dt.Rows(0)(StringPool.Text(2125830)).ToString().Trim()
                        loUsrFATCADet.leFatcaIDProof3.Text = dt.Rows(0)(StringPool.Text(2125939)).ToString().Trim()
                        ' Fourth slot of the base group. Its proof column 2126032 is likewise read
                        ' twice, once for the decrypt check and once for the proof editor.
                        loUsrFATCADet.leFatcaTaxResidence4.EditValue = dt.Rows(0)(StringPool.Text(2125966)).ToString().Trim()
                        loUsrFATCADet.leFatcaTaxResidence4.Text = dt.Rows(0)(StringPool.Text(2125995)).ToString().Trim()
                        If dt.Rows(0)(StringPool.Text(2126032)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaTaxPayID4.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2126049)).ToString().Trim(), StringPool.Text(2126082))
                        Else
                            loUsrFATCADet.ctxtFatcaTaxPayID4.Text = dt.Rows(0)(StringPool.Text(2126049)).ToString().Trim()
                        End If
                        loUsrFATCADet.leFatcaIDProof4.EditValue = dt.Rows(0)(StringPool.Text(2126032)).ToString().Trim()
                        loUsrFATCADet.leFatcaIDProof4.Text = dt.Rows(0)(StringPool.Text(2126141)).ToString().Trim()
                        ' Wealth source, corporate service and tax-exempt code each get a key
                        ' column for EditValue and a separate caption column for Text.
                        loUsrFATCADet.leFatcaSourceWealth.EditValue = dt.Rows(0)(StringPool.Text(2126168)).ToString().Trim()
                        loUsrFATCADet.leFatcaSourceWealth.Text = dt.Rows(0)(StringPool.Text(1363953)).ToString().Trim()
                        loUsrFATCADet.leFatcaCorporateService.EditValue = dt.Rows(0)(StringPool.Text(1363253)).ToString().Trim()
                        loUsrFATCADet.leFatcaCorporateService.Text = dt.Rows(0)(StringPool.Text(1363189)).ToString().Trim()
                        loUsrFATCADet.leFatcaTaxexemptcode.EditValue = dt.Rows(0)(StringPool.Text(1364405)).ToString().Trim()
                        loUsrFATCADet.leFatcaTaxexemptcode.Text = dt.Rows(0)(StringPool.Text(1364374)).ToString().Trim()
                        ' The FFI flag editor takes the same column for both EditValue and Text,
                        ' so its caption is the raw stored value.
                        loUsrFATCADet.leFatcaFFIFlag.EditValue = dt.Rows(0)(StringPool.Text(1361165)).ToString().Trim()
                        loUsrFATCADet.leFatcaFFIFlag.Text = dt.Rows(0)(StringPool.Text(1361165)).ToString().Trim()
                        ' The GIIN and nature-of-business fields are plain trimmed text, with no
                        ' decryption or lookup involved.
                        loUsrFATCADet.ctxtFatcaGIINNo.Text = dt.Rows(0)(StringPool.Text(2126199)).ToString().Trim()
                        loUsrFATCADet.ctxtFatcaNatureofBusiness.Text = dt.Rows(0)(StringPool.Text(2126214)).ToString().Trim()
                        ' The exchange-list and UCC category editors again pair a key column with
                        ' a caption column.
                        loUsrFATCADet.leFatcaExchangeList.EditValue = dt.Rows(0)(StringPool.Text(1360841)).ToString().Trim()
                        loUsrFATCADet.leFatcaExchangeList.Text = dt.Rows(0)(StringPool.Text(1360822)).ToString().Trim()
                        loUsrFATCADet.leFatcaUccCategory.EditValue = dt.Rows(0)(StringPool.Text(2126249)).ToString().Trim()
                        loUsrFATCADet.leFatcaUccCategory.Text = dt.Rows(0)(StringPool.Text(2126278)).ToString().Trim()
                        ' From here onward many assignments call ToString without Trim, so
                        ' trailing spaces stored in these columns reach the controls unchanged,
                        ' unlike the trimmed fields above.
                        loUsrFATCADet.ctxtfatcaFHBirthCity.Text = dt.Rows(0)(StringPool.Text(2126307)).ToString()
                        loUsrFATCADet.ctxtfatcaFHcountrycode.Text = dt.Rows(0)(StringPool.Text(2126344)).ToString()
                        ' The SH nationality and country editors follow the key-plus-caption
                        ' pattern, and their country-code and birth-city boxes are untrimmed text.
                        loUsrFATCADet.lefatcaSHNationality.EditValue = dt.Rows(0)(StringPool.Text(2126375)).ToString()
                        loUsrFATCADet.lefatcaSHNationality.Text = dt.Rows(0)(StringPool.Text(1476512)).ToString()
                        loUsrFATCADet.lefatcaSHCountry.EditValue = dt.Rows(0)(StringPool.Text(2126412)).ToString()
                        loUsrFATCADet.lefatcaSHCountry.Text = dt.Rows(0)(StringPool.Text(2126447)).ToString()
                        loUsrFATCADet.ctxtfatcaSHcountrycode.Text = dt.Rows(0)(StringPool.Text(2126476)).ToString()
                        loUsrFATCADet.ctxtfatcaSHBirthCity.Text = dt.Rows(0)(StringPool.Text(2126511)).ToString()
                        ' The TH nationality, country, country-code and birth-city fields mirror
                        ' the SH block above, each from its own columns.
                        loUsrFATCADet.lefatcaTHNationality.EditValue = dt.Rows(0)(StringPool.Text(2126552)).ToString()
                        loUsrFATCADet.lefatcaTHNationality.Text = dt.Rows(0)(StringPool.Text(1482131)).ToString()
                        loUsrFATCADet.lefatcaTHCountry.EditValue = dt.Rows(0)(StringPool.Text(2126589)).ToString()
                        loUsrFATCADet.lefatcaTHCountry.Text = dt.Rows(0)(StringPool.Text(2126624)).ToString()
                        loUsrFATCADet.ctxtfatcaTHcountrycode.Text = dt.Rows(0)(StringPool.Text(2126653)).ToString()
                        loUsrFATCADet.ctxtfatcaTHBirthCity.Text = dt.Rows(0)(StringPool.Text(2126688)).ToString()
                        ' The Guar nationality and country editors and their text boxes follow the
                        ' same untrimmed pattern as the SH and TH blocks.
                        loUsrFATCADet.lefatcaGuarNationality.EditValue = dt.Rows(0)(StringPool.Text(2126729)).ToString()
                        loUsrFATCADet.lefatcaGuarNationality.Text = dt.Rows(0)(StringPool.Text(2126778)).ToString()
                        loUsrFATCADet.lefatcaGuarCountry.EditValue = dt.Rows(0)(StringPool.Text(2126815)).ToString()
                        loUsrFATCADet.lefatcaGuarCountry.Text = dt.Rows(0)(StringPool.Text(2126862)).ToString()
                        loUsrFATCADet.ctxtfatcaGuarcountrycode.Text = dt.Rows(0)(StringPool.Text(2126893)).ToString()
                        loUsrFATCADet.ctxtfatcaGuarBirthCity.Text = dt.Rows(0)(StringPool.Text(2126940)).ToString()
                        ' Each US-status checkbox is forced to Checked only when its column equals
                        ' pooled value 2193, ignoring case. Any other content, including "" from a
                        ' null cell, gives Unchecked, so the indeterminate state is never set
                        ' here.
                        If dt.Rows(0)(StringPool.Text(2126993)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkFatcaUSResident.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkFatcaUSResident.CheckState = CheckState.Unchecked
                        End If
                        ' Same Checked-or-Unchecked rule for the permanent-resident checkbox,
                        ' using its own column.
                        If dt.Rows(0)(StringPool.Text(2127032)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkFatcaUSPermResident.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkFatcaUSPermResident.CheckState = CheckState.Unchecked
                        End If
                        ' Same rule for the citizen checkbox.
                        If dt.Rows(0)(StringPool.Text(2127089)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkFatcaUSCitizen.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkFatcaUSCitizen.CheckState = CheckState.Unchecked
                        End If
                        ' Each tax-pay-reason editor takes one untrimmed column for both EditValue
                        ' and Text, for all four reasons.
                        loUsrFATCADet.leTaxPayReason1.EditValue = dt.Rows(0)(StringPool.Text(2127126)).ToString()
                        loUsrFATCADet.leTaxPayReason1.Text = dt.Rows(0)(StringPool.Text(2127126)).ToString()
                        loUsrFATCADet.leTaxPayReason2.EditValue = dt.Rows(0)(StringPool.Text(2127167)).ToString()
                        loUsrFATCADet.leTaxPayReason2.Text = dt.Rows(0)(StringPool.Text(2127167)).ToString()
                        loUsrFATCADet.leTaxPayReason3.EditValue = dt.Rows(0)(StringPool.Text(2127208)).ToString()
                        loUsrFATCADet.leTaxPayReason3.Text = dt.Rows(0)(StringPool.Text(2127208)).ToString()
                        loUsrFATCADet.leTaxPayReason4.EditValue = dt.Rows(0)(StringPool.Text(2127249)).ToString()
                        loUsrFATCADet.leTaxPayReason4.Text = dt.Rows(0)(StringPool.Text(2127249)).ToString()
                        ' The four remark boxes take untrimmed text from their own columns. A null
                        ' column clears the box.
                        loUsrFATCADet.ctxtFatcaTaxpay1remark.Text = dt.Rows(0)(StringPool.Text(2127290)).ToString()
                        loUsrFATCADet.ctxtFatcaTaxpay2remark.Text = dt.Rows(0)(StringPool.Text(2127343)).ToString()
                        loUsrFATCADet.ctxtFatcaTaxpay3remark.Text = dt.Rows(0)(StringPool.Text(2127396)).ToString()
                        loUsrFATCADet.ctxtFatcaTaxpay4remark.Text = dt.Rows(0)(StringPool.Text(2127449)).ToString()
                        ' IsDate is applied to the raw cell, not its string. A DBNull cell or
                        ' unparsable text fails the check, and the date edit's Text is cleared.
                        ' Otherwise CDate converts a DateTime cell, or text such as "2020-01-31",
                        ' into the DateTime shown.
                        If Not IsDate(dt.Rows(0)(StringPool.Text(2127502))) Then
                            loUsrFATCADet.ddpCRSDeclaration.Text = ""
                        Else
                            loUsrFATCADet.ddpCRSDeclaration.DateTime = CDate(dt.Rows(0)(StringPool.Text(2127502)))
                        End If
                        ' The POA nationality, country, country-code and birth-city fields follow
                        ' the untrimmed pattern used for the SH, TH and Guar blocks.
                        loUsrFATCADet.lefatcaPOANationality.EditValue = dt.Rows(0)(StringPool.Text(2127537)).ToString()
                        loUsrFATCADet.lefatcaPOANationality.Text = dt.Rows(0)(StringPool.Text(2127576)).ToString()
                        loUsrFATCADet.lefatcaPOACountry.EditValue = dt.Rows(0)(StringPool.Text(2127613)).ToString()
                        loUsrFATCADet.lefatcaPOACountry.Text = dt.Rows(0)(StringPool.Text(2127650)).ToString()
                        loUsrFATCADet.ctxtfatcaPOAcountrycode.Text = dt.Rows(0)(StringPool.Text(2127681)).ToString()
                        loUsrFATCADet.ctxtfatcaPOABirthCity.Text = dt.Rows(0)(StringPool.Text(2127718)).ToString()
                        ' The SH block starts here. Its data source uses one column for both value
                        ' and caption, and its address type pairs two columns, like the base
                        ' group.
                        loUsrFATCADet.leFatcaSHDataSource.EditValue = dt.Rows(0)(StringPool.Text(2127761)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHDataSource.Text = dt.Rows(0)(StringPool.Text(2127761)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHAddressType.EditValue = dt.Rows(0)(StringPool.Text(2127788)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHAddressType.Text = dt.Rows(0)(StringPool.Text(2127817)).ToString().Trim()
                        loUsrFATCADet.ctxtFatcaSHPlaceofBirth.Text = dt.Rows(0)(StringPool.Text(2127846)).ToString().Trim()
                        ' The four SH tax-residence editors each pair a key column with a caption
                        ' column.
                        loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = dt.Rows(0)(StringPool.Text(2127877)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxResidence1.Text = dt.Rows(0)(StringPool.Text(2127910)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxResidence2.EditValue = dt.Rows(0)(StringPool.Text(2127951)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxResidence2.Text = dt.Rows(0)(StringPool.Text(2127984)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxResidence3.EditValue = dt.Rows(0)(StringPool.Text(2128025)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxResidence3.Text = dt.Rows(0)(StringPool.Text(2128058)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxResidence4.EditValue = dt.Rows(0)(StringPool.Text(2128099)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxResidence4.Text = dt.Rows(0)(StringPool.Text(2128132)).ToString().Trim()
                        ' Each SH tax ID follows the base rule: decrypt with its slot's own pooled
                        ' argument only when that slot's proof column equals pooled value 1142977.
                        ' In this block all four IDs are filled before the proof editors.
                        If dt.Rows(0)(StringPool.Text(2128173)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2128194)).ToString().Trim(), StringPool.Text(2128231))
                        Else
                            loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = dt.Rows(0)(StringPool.Text(2128194)).ToString().Trim()
                        End If
                        If dt.Rows(0)(StringPool.Text(2128294)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaSHTaxPayID2.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2128315)).ToString().Trim(), StringPool.Text(2128352))
                        Else
                            loUsrFATCADet.ctxtFatcaSHTaxPayID2.Text = dt.Rows(0)(StringPool.Text(2128315)).ToString().Trim()
                        End If
                        If dt.Rows(0)(StringPool.Text(2128415)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaSHTaxPayID3.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2128436)).ToString().Trim(), StringPool.Text(2128473))
                        Else
                            loUsrFATCADet.ctxtFatcaSHTaxPayID3.Text = dt.Rows(0)(StringPool.Text(2128436)).ToString().Trim()
                        End If
                        If dt.Rows(0)(StringPool.Text(2128536)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaSHTaxPayID4.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2128557)).ToString().Trim(), StringPool.Text(2128594))
                        Else
                            loUsrFATCADet.ctxtFatcaSHTaxPayID4.Text = dt.Rows(0)(StringPool.Text(2128557)).ToString().Trim()
                        End If
                        ' The SH proof editors reuse the same four proof columns that drove the
                        ' decrypt checks above, with separate caption columns for Text.
                        loUsrFATCADet.leFatcaSHIDProof1.EditValue = dt.Rows(0)(StringPool.Text(2128173)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHIDProof1.Text = dt.Rows(0)(StringPool.Text(2128657)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHIDProof2.EditValue = dt.Rows(0)(StringPool.Text(2128294)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHIDProof2.Text = dt.Rows(0)(StringPool.Text(2128688)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHIDProof3.EditValue = dt.Rows(0)(StringPool.Text(2128415)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHIDProof3.Text = dt.Rows(0)(StringPool.Text(2128719)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHIDProof4.EditValue = dt.Rows(0)(StringPool.Text(2128536)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHIDProof4.Text = dt.Rows(0)(StringPool.Text(2128750)).ToString().Trim()
                        ' SH wealth source, corporate service, tax-exempt code, FFI flag, GIIN,
                        ' nature of business, exchange list and UCC category mirror the base
                        ' group's fields, each from SH-specific columns.
                        loUsrFATCADet.leFatcaSHSourceWealth.EditValue = dt.Rows(0)(StringPool.Text(2128781)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHSourceWealth.Text = dt.Rows(0)(StringPool.Text(2128816)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHCorporateService.EditValue = dt.Rows(0)(StringPool.Text(2128847)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHCorporateService.Text = dt.Rows(0)(StringPool.Text(2128878)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxexemptcode.EditValue = dt.Rows(0)(StringPool.Text(2128917)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHTaxexemptcode.Text = dt.Rows(0)(StringPool.Text(2128950)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHFFIFlag.EditValue = dt.Rows(0)(StringPool.Text(2128985)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHFFIFlag.Text = dt.Rows(0)(StringPool.Text(2128985)).ToString().Trim()
                        loUsrFATCADet.ctxtFatcaSHGIINNo.Text = dt.Rows(0)(StringPool.Text(2129018)).ToString().Trim()
                        loUsrFATCADet.ctxtFatcaSHNatureofBusiness.Text = dt.Rows(0)(StringPool.Text(2129037)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHExchangeList.EditValue = dt.Rows(0)(StringPool.Text(2129076)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHExchangeList.Text = dt.Rows(0)(StringPool.Text(2129103)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHUccCategory.EditValue = dt.Rows(0)(StringPool.Text(2129126)).ToString().Trim()
                        loUsrFATCADet.leFatcaSHUccCategory.Text = dt.Rows(0)(StringPool.Text(2129159)).ToString().Trim()
                        ' The TH block mirrors the SH block field for field, reading its own
                        ' columns.
                        loUsrFATCADet.leFatcaTHDataSource.EditValue = dt.Rows(0)(StringPool.Text(2129192)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHDataSource.Text = dt.Rows(0)(StringPool.Text(2129192)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHAddressType.EditValue = dt.Rows(0)(StringPool.Text(2129219)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHAddressType.Text = dt.Rows(0)(StringPool.Text(2129248)).ToString().Trim()
                        loUsrFATCADet.ctxtFatcaTHPlaceofBirth.Text = dt.Rows(0)(StringPool.Text(2129277)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = dt.Rows(0)(StringPool.Text(2129308)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence1.Text = dt.Rows(0)(StringPool.Text(2129341)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence2.EditValue = dt.Rows(0)(StringPool.Text(2129382)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence2.Text = dt.Rows(0)(StringPool.Text(2129415)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence3.EditValue = dt.Rows(0)(StringPool.Text(2129456)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence3.Text = dt.Rows(0)(StringPool.Text(2129489)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence4.EditValue = dt.Rows(0)(StringPool.Text(2129530)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxResidence4.Text = dt.Rows(0)(StringPool.Text(2129563)).ToString().Trim()
                        ' TH tax IDs use the same decrypt-on-matching-proof rule, each with its
                        ' own proof column and pooled DecryptValue argument.
                        If dt.Rows(0)(StringPool.Text(2129604)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2129625)).ToString().Trim(), StringPool.Text(2129662))
                        Else
                            loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = dt.Rows(0)(StringPool.Text(2129625)).ToString().Trim()
                        End If
                        If dt.Rows(0)(StringPool.Text(2129725)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaTHTaxPayID2.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2129746)).ToString().Trim(), StringPool.Text(2129783))
                        Else
                            loUsrFATCADet.ctxtFatcaTHTaxPayID2.Text = dt.Rows(0)(StringPool.Text(2129746)).ToString().Trim()
                        End If
                        If dt.Rows(0)(StringPool.Text(2129846)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaTHTaxPayID3.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2129867)).ToString().Trim(), StringPool.Text(2129904))
                        Else
                            loUsrFATCADet.ctxtFatcaTHTaxPayID3.Text = dt.Rows(0)(StringPool.Text(2129867)).ToString().Trim()
                        End If
                        If dt.Rows(0)(StringPool.Text(2129967)).ToString().Trim() = StringPool.Text(1142977) Then
                            loUsrFATCADet.ctxtFatcaTHTaxPayID4.Text = DecryptValue(dt.Rows(0)(StringPool.Text(2129988)).ToString().Trim(), StringPool.Text(2130025))
                        Else
                            loUsrFATCADet.ctxtFatcaTHTaxPayID4.Text = dt.Rows(0)(StringPool.Text(2129988)).ToString().Trim()
                        End If
                        ' The TH proof editors reuse the proof columns already read for the TH
                        ' decrypt checks.
                        loUsrFATCADet.leFatcaTHIDProof1.EditValue = dt.Rows(0)(StringPool.Text(2129604)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHIDProof1.Text = dt.Rows(0)(StringPool.Text(2130088)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHIDProof2.EditValue = dt.Rows(0)(StringPool.Text(2129725)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHIDProof2.Text = dt.Rows(0)(StringPool.Text(2130119)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHIDProof3.EditValue = dt.Rows(0)(StringPool.Text(2129846)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHIDProof3.Text = dt.Rows(0)(StringPool.Text(2130150)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHIDProof4.EditValue = dt.Rows(0)(StringPool.Text(2129967)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHIDProof4.Text = dt.Rows(0)(StringPool.Text(2130181)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHSourceWealth.EditValue = dt.Rows(0)(StringPool.Text(2130212)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHSourceWealth.Text = dt.Rows(0)(StringPool.Text(2130247)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHCorporateService.EditValue = dt.Rows(0)(StringPool.Text(2130278)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHCorporateService.Text = dt.Rows(0)(StringPool.Text(2130309)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxexemptcode.EditValue = dt.Rows(0)(StringPool.Text(2130348)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHTaxexemptcode.Text = dt.Rows(0)(StringPool.Text(2130381)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHFFIFlag.EditValue = dt.Rows(0)(StringPool.Text(2130416)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHFFIFlag.Text = dt.Rows(0)(StringPool.Text(2130416)).ToString().Trim()
                        loUsrFATCADet.ctxtFatcaTHGIINNo.Text = dt.Rows(0)(StringPool.Text(2130449)).ToString().Trim()
                        loUsrFATCADet.ctxtFatcaTHNatureofBusiness.Text = dt.Rows(0)(StringPool.Text(2130468)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHExchangeList.EditValue = dt.Rows(0)(StringPool.Text(2130507)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHExchangeList.Text = dt.Rows(0)(StringPool.Text(2130534)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHUccCategory.EditValue = dt.Rows(0)(StringPool.Text(2130557)).ToString().Trim()
                        loUsrFATCADet.leFatcaTHUccCategory.Text = dt.Rows(0)(StringPool.Text(2130590)).ToString().Trim()
                        ' SH US-status checkboxes follow the base rule: Checked only on pooled
                        ' value 2193, otherwise Unchecked.
                        If dt.Rows(0)(StringPool.Text(2130623)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkSHFatcaUSResident.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkSHFatcaUSResident.CheckState = CheckState.Unchecked
                        End If
                        If dt.Rows(0)(StringPool.Text(2130666)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkSHFatcaUSPermResident.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkSHFatcaUSPermResident.CheckState = CheckState.Unchecked
                        End If
                        If dt.Rows(0)(StringPool.Text(2130727)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkSHFatcaUSCitizen.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkSHFatcaUSCitizen.CheckState = CheckState.Unchecked
                        End If
                        ' The SH tax-pay reasons and remarks take single untrimmed columns, like
                        ' the base group.
                        loUsrFATCADet.leSHTaxPayReason1.EditValue = dt.Rows(0)(StringPool.Text(2130768)).ToString()
                        loUsrFATCADet.leSHTaxPayReason1.Text = dt.Rows(0)(StringPool.Text(2130768)).ToString()
                        loUsrFATCADet.leSHTaxPayReason2.EditValue = dt.Rows(0)(StringPool.Text(2130813)).ToString()
                        loUsrFATCADet.leSHTaxPayReason2.Text = dt.Rows(0)(StringPool.Text(2130813)).ToString()
                        loUsrFATCADet.leSHTaxPayReason3.EditValue = dt.Rows(0)(StringPool.Text(2130858)).ToString()
                        loUsrFATCADet.leSHTaxPayReason3.Text = dt.Rows(0)(StringPool.Text(2130858)).ToString()
                        loUsrFATCADet.leSHTaxPayReason4.EditValue = dt.Rows(0)(StringPool.Text(2130903)).ToString()
                        loUsrFATCADet.leSHTaxPayReason4.Text = dt.Rows(0)(StringPool.Text(2130903)).ToString()
                        loUsrFATCADet.ctxtSHFatcaTaxpay1remark.Text = dt.Rows(0)(StringPool.Text(2130948)).ToString()
                        loUsrFATCADet.ctxtSHFatcaTaxpay2remark.Text = dt.Rows(0)(StringPool.Text(2131005)).ToString()
                        loUsrFATCADet.ctxtSHFatcaTaxpay3remark.Text = dt.Rows(0)(StringPool.Text(2131062)).ToString()
                        loUsrFATCADet.ctxtSHFatcaTaxpay4remark.Text = dt.Rows(0)(StringPool.Text(2131119)).ToString()
                        ' The SH declaration date follows the same IsDate test: an invalid or null
                        ' cell clears the text, and a valid one sets DateTime.
                        If Not IsDate(dt.Rows(0)(StringPool.Text(2131176))) Then
                            loUsrFATCADet.ddpSHCRSDeclaration.Text = ""
                        Else
                            loUsrFATCADet.ddpSHCRSDeclaration.DateTime = CDate(dt.Rows(0)(StringPool.Text(2131176)))
                        End If
                        ' TH US-status checkboxes use the same two-state rule with their own
                        ' columns.
                        If dt.Rows(0)(StringPool.Text(2131215)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkTHFatcaUSResident.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkTHFatcaUSResident.CheckState = CheckState.Unchecked
                        End If
                        If dt.Rows(0)(StringPool.Text(2131258)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkTHFatcaUSPermResident.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkTHFatcaUSPermResident.CheckState = CheckState.Unchecked
                        End If
                        If dt.Rows(0)(StringPool.Text(2131319)).ToString() = StringPool.Text(2193) Then
                            loUsrFATCADet.chkTHFatcaUSCitizen.CheckState = CheckState.Checked
                        Else
                            loUsrFATCADet.chkTHFatcaUSCitizen.CheckState = CheckState.Unchecked
                        End If
                        ' The TH tax-pay reasons and remarks mirror the SH ones.
                        loUsrFATCADet.leTHTaxPayReason1.EditValue = dt.Rows(0)(StringPool.Text(2131360)).ToString()
                        loUsrFATCADet.leTHTaxPayReason1.Text = dt.Rows(0)(StringPool.Text(2131360)).ToString()
                        loUsrFATCADet.leTHTaxPayReason2.EditValue = dt.Rows(0)(StringPool.Text(2131405)).ToString()
                        loUsrFATCADet.leTHTaxPayReason2.Text = dt.Rows(0)(StringPool.Text(2131405)).ToString()
                        loUsrFATCADet.leTHTaxPayReason3.EditValue = dt.Rows(0)(StringPool.Text(2131450)).ToString()
                        loUsrFATCADet.leTHTaxPayReason3.Text = dt.Rows(0)(StringPool.Text(2131450)).ToString()
                        loUsrFATCADet.leTHTaxPayReason4.EditValue = dt.Rows(0)(StringPool.Text(2131495)).ToString()
                        loUsrFATCADet.leTHTaxPayReason4.Text = dt.Rows(0)(StringPool.Text(2131495)).ToString()
                        loUsrFATCADet.ctxtTHFatcaTaxpay1remark.Text = dt.Rows(0)(StringPool.Text(2131540)).ToString()
                        loUsrFATCADet.ctxtTHFatcaTaxpay2remark.Text = dt.Rows(0)(StringPool.Text(2131597)).ToString()
                        loUsrFATCADet.ctxtTHFatcaTaxpay3remark.Text = dt.Rows(0)(StringPool.Text(2131654)).ToString()
                        loUsrFATCADet.ctxtTHFatcaTaxpay4remark.Text = dt.Rows(0)(StringPool.Text(2131711)).ToString()
                        ' The TH declaration date is handled exactly like the base and SH dates.
                        If Not IsDate(dt.Rows(0)(StringPool.Text(2131768))) Then
                            loUsrFATCADet.ddpTHCRSDeclaration.Text = ""
                        Else
                            loUsrFATCADet.ddpTHCRSDeclaration.DateTime = CDate(dt.Rows(0)(StringPool.Text(2131768)))
                        End If
                        ' The non-individual section begins here. Country of registration and the
                        ' non-individual FFI flag each use one column for both value and caption.
                        loUsrFATCADet.leFatcaCountryofReg.EditValue = dt.Rows(0)(StringPool.Text(2131807)).ToString()
                        loUsrFATCADet.leFatcaCountryofReg.Text = dt.Rows(0)(StringPool.Text(2131807)).ToString()
                        loUsrFATCADet.leFatcaNonIndFFiflag.EditValue = dt.Rows(0)(StringPool.Text(2131840)).ToString()
                        loUsrFATCADet.leFatcaNonIndFFiflag.Text = dt.Rows(0)(StringPool.Text(2131840)).ToString()
                        ' The FFI category list is reloaded according to the flag text just
                        ' assigned: the FI variant when it equals pooled value 1366129, the NFI
                        ' variant otherwise, including an empty flag. This must happen before
                        ' leFatcaFFiCategory is set, so the stored category is applied against the
                        ' matching list.
                        If loUsrFATCADet.leFatcaNonIndFFiflag.Text = StringPool.Text(1366129) Then
                            FillFatcaNonffiCategoryFI()
                        Else
                            FillFatcaNonffiCategoryNFI()
                        End If
                        ' Assigned only after the category list was reloaded above; moving this
                        ' earlier would apply the value against the previous list.
                        loUsrFATCADet.leFatcaFFiCategory.EditValue = dt.Rows(0)(StringPool.Text(2131863)).ToString()
                        loUsrFATCADet.leFatcaFFiCategory.Text = dt.Rows(0)(StringPool.Text(2131863)).ToString()
                        ' The entity editor is set before the entity-category list is chosen,
                        ' because the branch below reads its Text.
                        loUsrFATCADet.leFatcaEntity.EditValue = dt.Rows(0)(StringPool.Text(2131894)).ToString()
                        loUsrFATCADet.leFatcaEntity.Text = dt.Rows(0)(StringPool.Text(2131894)).ToString()
                        ' The entity-category list is reloaded as the FFI variant only when the
                        ' entity text equals pooled value 1366134, and as the NFFI variant for
                        ' every other value.
                        If loUsrFATCADet.leFatcaEntity.Text = StringPool.Text(1366134) Then
                            FillFatcaNonEntityCategoryFFI()
                        Else
                            FillFatcaNonEntityCategoryNFFI()
                        End If
                        ' Filled after the reload above so the stored entity category is applied
                        ' against the list that matches the entity.
                        loUsrFATCADet.leFatcaEntityCategory.EditValue = dt.Rows(0)(StringPool.Text(2131915)).ToString()
                        loUsrFATCADet.leFatcaEntityCategory.Text = dt.Rows(0)(StringPool.Text(2131915)).ToString()
                        ' Non-individual GIIN and FATCA status come straight from their columns,
                        ' untrimmed.
                        loUsrFATCADet.ctxtFatcaNonIndGIINNo.Text = dt.Rows(0)(StringPool.Text(2131952)).ToString()
                        loUsrFATCADet.leFatcaStatus.EditValue = dt.Rows(0)(StringPool.Text(2131973)).ToString()
                        loUsrFATCADet.leFatcaStatus.Text = dt.Rows(0)(StringPool.Text(2131973)).ToString()
                        ' Each flag checkbox is True only when its column equals pooled value
                        ' 2193, ignoring case. IIf returns the Boolean as Object, which is
                        ' converted for Checked, so null columns give False.
                        loUsrFATCADet.chkW8BENE.Checked = IIf(dt.Rows(0)(StringPool.Text(2132004)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkPassiveNFFE.Checked = IIf(dt.Rows(0)(StringPool.Text(2132025)).ToString() = StringPool.Text(2193), True, False)
                        ' Local and global ISIC editors pair a key column with a separate caption
                        ' column.
                        loUsrFATCADet.leFatcaFatcalocalISICNo.EditValue = dt.Rows(0)(StringPool.Text(2132074)).ToString()
                        loUsrFATCADet.leFatcaFatcalocalISICNo.Text = dt.Rows(0)(StringPool.Text(1366079)).ToString()
                        loUsrFATCADet.leFatcaFatcaglobalISICNo.EditValue = dt.Rows(0)(StringPool.Text(2132109)).ToString()
                        loUsrFATCADet.leFatcaFatcaglobalISICNo.Text = dt.Rows(0)(StringPool.Text(1365813)).ToString()
                        ' The entity CRS, W9, recalcitrant, default-FATCA and report flags all use
                        ' the same pooled 2193 test, one column each.
                        loUsrFATCADet.chkEntityCRS.Checked = IIf(dt.Rows(0)(StringPool.Text(2132146)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkW9.Checked = IIf(dt.Rows(0)(StringPool.Text(2132173)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkRecalcitrant.Checked = IIf(dt.Rows(0)(StringPool.Text(2132186)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkDefFATCA.Checked = IIf(dt.Rows(0)(StringPool.Text(2132219)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkReporttoIRS.Checked = IIf(dt.Rows(0)(StringPool.Text(2132244)).ToString() = StringPool.Text(2193), True, False)
                        ' The holder type is set first because the sub-type list below depends on
                        ' its Text.
                        loUsrFATCADet.lenonacholdertype.EditValue = dt.Rows(0)(StringPool.Text(2132275)).ToString()
                        loUsrFATCADet.lenonacholdertype.Text = dt.Rows(0)(StringPool.Text(2132275)).ToString()
                        ' Sub-types are loaded by the control's own method: the first-type set
                        ' when the holder type equals pooled value 1371842, the other-types set
                        ' for any other value, including empty.
                        If loUsrFATCADet.lenonacholdertype.Text = StringPool.Text(1371842) Then
                            loUsrFATCADet.LoadHolderSubTypesForFirstType()
                        Else
                            loUsrFATCADet.LoadHolderSubTypesForOtherTypes()
                        End If
                        ' Assigned after the sub-type list was reloaded so the stored sub-type is
                        ' applied against the right list.
                        loUsrFATCADet.lenonacholdersubtype.EditValue = dt.Rows(0)(StringPool.Text(2132308)).ToString()
                        loUsrFATCADet.lenonacholdersubtype.Text = dt.Rows(0)(StringPool.Text(2132308)).ToString()
                        ' The NFE sub-type list is reloaded only when the FFI category text equals
                        ' pooled value 2132347. Otherwise it is left as previously loaded before
                        ' the NFE sub-type is assigned.
                        If loUsrFATCADet.leFatcaFFiCategory.Text = StringPool.Text(2132347) Then
                            loUsrFATCADet.LoadNfeSubTypes()
                        End If
                        ' The NFE sub-type is assigned whether or not the list above was reloaded.
                        loUsrFATCADet.lenfesubtype.EditValue = dt.Rows(0)(StringPool.Text(2132370)).ToString()
                        loUsrFATCADet.lenfesubtype.Text = dt.Rows(0)(StringPool.Text(2132370)).ToString()
                        ' The signature date uses the same IsDate rule as the declaration dates:
                        ' it is cleared for null or unparsable cells.
                        If Not IsDate(dt.Rows(0)(StringPool.Text(2132399))) Then
                            loUsrFATCADet.ddpNonSignaturedt.Text = ""
                        Else
                            loUsrFATCADet.ddpNonSignaturedt.DateTime = CDate(dt.Rows(0)(StringPool.Text(2132399)))
                        End If
                        ' The CRS flags for the base, SH and TH groups use the pooled 2193 test.
                        loUsrFATCADet.chkCRSflag.Checked = IIf(dt.Rows(0)(StringPool.Text(2132434)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkshCRSflag.Checked = IIf(dt.Rows(0)(StringPool.Text(2132451)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkthCRSflag.Checked = IIf(dt.Rows(0)(StringPool.Text(2132472)).ToString() = StringPool.Text(2193), True, False)
                        ' Citizenship text for each group comes from its own untrimmed column.
                        loUsrFATCADet.ctxtfatcafhcitizenship.Text = dt.Rows(0)(StringPool.Text(2132493)).ToString()
                        loUsrFATCADet.ctxtfatcashcitizenship.Text = dt.Rows(0)(StringPool.Text(2132532)).ToString()
                        loUsrFATCADet.ctxtfatcathcitizenship.Text = dt.Rows(0)(StringPool.Text(2132571)).ToString()
                        ' The per-group FATCA flags also use the pooled 2193 test, which is the
                        ' last value copied from the row.
                        loUsrFATCADet.chkfhfatcaflag.Checked = IIf(dt.Rows(0)(StringPool.Text(2132610)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkshfatcaflag.Checked = IIf(dt.Rows(0)(StringPool.Text(2132635)).ToString() = StringPool.Text(2193), True, False)
                        loUsrFATCADet.chkthfatcaflag.Checked = IIf(dt.Rows(0)(StringPool.Text(2132660)).ToString() = StringPool.Text(2193), True, False)
                    End If
                    ' The table is disposed only on the normal path, after the row has been read
                    ' or found empty.
                    dt.Dispose()
                End If
            Catch ex As Exception
                ' Any exception during building, encryption, the query or a column read is shown
                ' through ShowError with no owner. Examples are a column missing from the result,
                ' or a CDate or list-load failure. Controls filled before the failure keep their
                ' new values and later ones keep their old values, so a failure can leave a partly
                ' updated form.
                GlobalVars.ShowError(ex, Nothing)
            End Try
        End If
    End Sub

#End Region

End Class
