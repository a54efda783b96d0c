' Assembles the text of an SQL query for a report from numbered fragments held in StringResources,
' splices the caller's from and to dates into it at fixed points, and hands the text back rather
' than running it. getTeleAuditorRpt compares p_cCondition with a resource string to pick one of
' two fragment sequences. When gcKSINSQL compares equal to 1, the finished text gets a random
' suffix, is logged, is passed through CommonCryptoEngine.EncryptSql and is logged again before
' being returned. The order of the appended fragments is the query itself, so any reordering
' changes the SQL produced.
Imports CCMService
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Resources

Partial Public Class clsClientReports

#Region "Declaration"

#End Region

#Region "GetTeleAuditorRpt"


    ''' <summary>
    ''' Builds and returns the report query text. Nothing here opens a connection or executes
    ''' anything, so whatever receives the returned string decides how it is run. The returned text
    ''' is shaped by p_cCondition, which selects the fragment sequence; by p_cFromDate and
    ''' p_cTodate, which are inserted several times; and by gcKSINSQL, which decides whether the
    ''' text is suffixed, logged and encrypted. The two dates are escaped locally, so the caller's
    ''' variables are not altered by that step.
    ''' </summary>
    Public Function getTeleAuditorRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String,
                                  ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String,
                                  ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String,
                                  ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String,
                                  ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String,
                                  ByVal p_cCondition As String, ByVal p_cLocalOutput As String,
                                  ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String,
                                  ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim sSQLstring As String
        Dim sClientStr As String


        sSQLstring = ""
        sClientStr = ""
        Dim L_trancond As Boolean = False

        ' Each single quote in the date text is doubled, which is the SQL form of a quote inside a
        ' quoted literal, so a date sent as 01'02 reaches the query as 01''02. The to date gets
        ' the same treatment on the next line. Both must be escaped before any splice below,
        ' because they are concatenated as raw text rather than passed as bind parameters. No
        ' check is made that the text is a real date; the caller's string, with quotes doubled,
        ' ends up in the SQL.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")

        ' The condition is matched by plain string equality against resource 1295260. The match
        ' must be exact, and any value that differs takes the Else sequence instead.
        If p_cCondition = StringResources.ReadString(1295260) Then
            sSQLstring = ""
            ' From here each line appends one fragment in a fixed order, and nothing is inserted
            ' between appends. Any spacing or punctuation between pieces must therefore come from
            ' the resource text itself. Removing, duplicating or reordering a line changes the SQL
            ' directly and can leave it unparseable.
            sSQLstring = sSQLstring & StringResources.ReadString(1295315)
            sSQLstring = sSQLstring & StringResources.ReadString(1295358)
            sSQLstring = sSQLstring & StringResources.ReadString(1295415)
            sSQLstring = sSQLstring & StringResources.ReadString(1295609)
            sSQLstring = sSQLstring & StringResources.ReadString(1295650)
            sSQLstring = sSQLstring & StringResources.ReadString(1295715)
            sSQLstring = sSQLstring & StringResources.ReadString(1295796)
            sSQLstring = sSQLstring & StringResources.ReadString(1295835)
            sSQLstring = sSQLstring & StringResources.ReadString(1295862)
            sSQLstring = sSQLstring & StringResources.ReadString(1295957)
            sSQLstring = sSQLstring & StringResources.ReadString(1296016)
            sSQLstring = sSQLstring & StringResources.ReadString(1296127)
            sSQLstring = sSQLstring & StringResources.ReadString(1296182)
            sSQLstring = sSQLstring & StringResources.ReadString(1296299)
            sSQLstring = sSQLstring & StringResources.ReadString(1296364)
            sSQLstring = sSQLstring & StringResources.ReadString(1296477)
            sSQLstring = sSQLstring & StringResources.ReadString(1296522)
            ' This is the first insertion of the from date, placed between resource 1296569 and
            ' resource 602436. The same opener, 1296569, frames the to date four lines further on
            ' but with a different closer, 1296746. The two splices are therefore not
            ' interchangeable copies.
            sSQLstring = sSQLstring & StringResources.ReadString(1296569) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1296600)
            ' Resource 1296477 was already appended just before the from-date part and is added
            ' again here before the to-date part. The text leading into both dates is built from
            ' the same piece.
            sSQLstring = sSQLstring & StringResources.ReadString(1296477)
            sSQLstring = sSQLstring & StringResources.ReadString(1296699)
            sSQLstring = sSQLstring & StringResources.ReadString(1296569) & p_cTodate & StringResources.ReadString(1296746)
            sSQLstring = sSQLstring & StringResources.ReadString(1296789)
            sSQLstring = sSQLstring & StringResources.ReadString(1296836)
            sSQLstring = sSQLstring & StringResources.ReadString(1296879)
            sSQLstring = sSQLstring & StringResources.ReadString(1296920)
            sSQLstring = sSQLstring & StringResources.ReadString(1296977)
            sSQLstring = sSQLstring & StringResources.ReadString(1297064)
            sSQLstring = sSQLstring & StringResources.ReadString(1297127)
            sSQLstring = sSQLstring & StringResources.ReadString(1297198)
            sSQLstring = sSQLstring & StringResources.ReadString(1297263)
            sSQLstring = sSQLstring & StringResources.ReadString(1297376)
            sSQLstring = sSQLstring & StringResources.ReadString(1297439)
            sSQLstring = sSQLstring & StringResources.ReadString(1297550)
            sSQLstring = sSQLstring & StringResources.ReadString(1297653)
            sSQLstring = sSQLstring & StringResources.ReadString(1297754)
            sSQLstring = sSQLstring & StringResources.ReadString(1297857)
            sSQLstring = sSQLstring & StringResources.ReadString(1297972)
            sSQLstring = sSQLstring & StringResources.ReadString(1298061)
            sSQLstring = sSQLstring & StringResources.ReadString(1298168)
            sSQLstring = sSQLstring & StringResources.ReadString(1298356)
            sSQLstring = sSQLstring & StringResources.ReadString(1298467)
            sSQLstring = sSQLstring & StringResources.ReadString(1298580)
            sSQLstring = sSQLstring & StringResources.ReadString(1298707)
            sSQLstring = sSQLstring & StringResources.ReadString(1298822)
            sSQLstring = sSQLstring & StringResources.ReadString(1298941)
            sSQLstring = sSQLstring & StringResources.ReadString(1299133)
            sSQLstring = sSQLstring & StringResources.ReadString(1299265)
            sSQLstring = sSQLstring & StringResources.ReadString(1299469)
            sSQLstring = sSQLstring & StringResources.ReadString(1299596)
            sSQLstring = sSQLstring & StringResources.ReadString(1299794)
            sSQLstring = sSQLstring & StringResources.ReadString(1299934)
            sSQLstring = sSQLstring & StringResources.ReadString(1300039)
            sSQLstring = sSQLstring & StringResources.ReadString(1300160)
            sSQLstring = sSQLstring & StringResources.ReadString(1300265)
            sSQLstring = sSQLstring & StringResources.ReadString(1300368)
            sSQLstring = sSQLstring & StringResources.ReadString(1300489)
            sSQLstring = sSQLstring & StringResources.ReadString(1300623)
            sSQLstring = sSQLstring & StringResources.ReadString(1300730)
            sSQLstring = sSQLstring & StringResources.ReadString(1300878)
            sSQLstring = sSQLstring & StringResources.ReadString(1301010)
            sSQLstring = sSQLstring & StringResources.ReadString(1301140)
            sSQLstring = sSQLstring & StringResources.ReadString(1301270)
            sSQLstring = sSQLstring & StringResources.ReadString(1301400)
            sSQLstring = sSQLstring & StringResources.ReadString(1301530)
            sSQLstring = sSQLstring & StringResources.ReadString(1301660)
            sSQLstring = sSQLstring & StringResources.ReadString(1301787)
            sSQLstring = sSQLstring & StringResources.ReadString(1301878)
            sSQLstring = sSQLstring & StringResources.ReadString(1301975)
            sSQLstring = sSQLstring & StringResources.ReadString(1302074)
            sSQLstring = sSQLstring & StringResources.ReadString(1302193)
            sSQLstring = sSQLstring & StringResources.ReadString(1302393)
            sSQLstring = sSQLstring & StringResources.ReadString(1302565)
            sSQLstring = sSQLstring & StringResources.ReadString(1302751)
            sSQLstring = sSQLstring & StringResources.ReadString(1302854)
            sSQLstring = sSQLstring & StringResources.ReadString(1303000)
            sSQLstring = sSQLstring & StringResources.ReadString(1303134)
            sSQLstring = sSQLstring & StringResources.ReadString(1303239)
            sSQLstring = sSQLstring & StringResources.ReadString(1303362)
            sSQLstring = sSQLstring & StringResources.ReadString(1303508)
            sSQLstring = sSQLstring & StringResources.ReadString(1303613)
            sSQLstring = sSQLstring & StringResources.ReadString(1303734)
            sSQLstring = sSQLstring & StringResources.ReadString(1303870)
            sSQLstring = sSQLstring & StringResources.ReadString(1304004)
            sSQLstring = sSQLstring & StringResources.ReadString(1304208)
            sSQLstring = sSQLstring & StringResources.ReadString(1304331)
            ' The next couple of dozen appends reuse several ids in near-repeated runs, among them
            ' 1304525, 1304552, 1304973, 1305062, 1305155 and 1305260. A change to one of those
            ' resource strings alters every run that includes it, not just one spot.
            sSQLstring = sSQLstring & StringResources.ReadString(1304525)
            sSQLstring = sSQLstring & StringResources.ReadString(1304552)
            sSQLstring = sSQLstring & StringResources.ReadString(1304649)
            sSQLstring = sSQLstring & StringResources.ReadString(1304736)
            sSQLstring = sSQLstring & StringResources.ReadString(1304835)
            sSQLstring = sSQLstring & StringResources.ReadString(1304930)
            sSQLstring = sSQLstring & StringResources.ReadString(1304973)
            sSQLstring = sSQLstring & StringResources.ReadString(1305062)
            sSQLstring = sSQLstring & StringResources.ReadString(1305155)
            sSQLstring = sSQLstring & StringResources.ReadString(1305260)
            sSQLstring = sSQLstring & StringResources.ReadString(1305347)
            sSQLstring = sSQLstring & StringResources.ReadString(1305374)
            sSQLstring = sSQLstring & StringResources.ReadString(1304973)
            sSQLstring = sSQLstring & StringResources.ReadString(1305062)
            sSQLstring = sSQLstring & StringResources.ReadString(1305155)
            sSQLstring = sSQLstring & StringResources.ReadString(1305260)
            sSQLstring = sSQLstring & StringResources.ReadString(1305389)
            sSQLstring = sSQLstring & StringResources.ReadString(1305406)
            sSQLstring = sSQLstring & StringResources.ReadString(1304525)
            sSQLstring = sSQLstring & StringResources.ReadString(1304552)
            sSQLstring = sSQLstring & StringResources.ReadString(1305467)
            sSQLstring = sSQLstring & StringResources.ReadString(1305566)
            sSQLstring = sSQLstring & StringResources.ReadString(1304835)
            sSQLstring = sSQLstring & StringResources.ReadString(1304930)
            sSQLstring = sSQLstring & StringResources.ReadString(1304973)
            ' The later runs swap 1305062 and 1305155 for 1305677 and 1305782, while keeping
            ' 1304973 before and 1305260 after. These blocks share a frame but differ in their
            ' middle pieces.
            sSQLstring = sSQLstring & StringResources.ReadString(1305677)
            sSQLstring = sSQLstring & StringResources.ReadString(1305782)
            sSQLstring = sSQLstring & StringResources.ReadString(1305260)
            sSQLstring = sSQLstring & StringResources.ReadString(1305347)
            sSQLstring = sSQLstring & StringResources.ReadString(1305374)
            sSQLstring = sSQLstring & StringResources.ReadString(1304973)
            sSQLstring = sSQLstring & StringResources.ReadString(1305677)
            sSQLstring = sSQLstring & StringResources.ReadString(1305782)
            sSQLstring = sSQLstring & StringResources.ReadString(1305260)
            sSQLstring = sSQLstring & StringResources.ReadString(1305389)
            sSQLstring = sSQLstring & StringResources.ReadString(1305899)
            sSQLstring = sSQLstring & StringResources.ReadString(1305972)
            sSQLstring = sSQLstring & StringResources.ReadString(1306079)
            sSQLstring = sSQLstring & StringResources.ReadString(1306202)
            sSQLstring = sSQLstring & StringResources.ReadString(1306279)
            sSQLstring = sSQLstring & StringResources.ReadString(1306398)
            sSQLstring = sSQLstring & StringResources.ReadString(1306475)
            sSQLstring = sSQLstring & StringResources.ReadString(1306590)
            sSQLstring = sSQLstring & StringResources.ReadString(1306709)
            sSQLstring = sSQLstring & StringResources.ReadString(1306847)
            sSQLstring = sSQLstring & StringResources.ReadString(1306920)
            sSQLstring = sSQLstring & StringResources.ReadString(1307015)
            sSQLstring = sSQLstring & StringResources.ReadString(1307108)
            sSQLstring = sSQLstring & StringResources.ReadString(1307244)
            sSQLstring = sSQLstring & StringResources.ReadString(1307347)
            sSQLstring = sSQLstring & StringResources.ReadString(1307450)
            sSQLstring = sSQLstring & StringResources.ReadString(1307549)
            sSQLstring = sSQLstring & StringResources.ReadString(1307648)
            sSQLstring = sSQLstring & StringResources.ReadString(1307786)
            ' In the second from/to pair, 1307827 opens both dates. The from date closes with
            ' 602436, the same closer as the first from date. The to date closes with 602670,
            ' which becomes the usual to-date closer for most of the rest of this branch.
            sSQLstring = sSQLstring & StringResources.ReadString(1307827) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1307864)
            sSQLstring = sSQLstring & StringResources.ReadString(1308000)
            sSQLstring = sSQLstring & StringResources.ReadString(1307827) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1308041)
            sSQLstring = sSQLstring & StringResources.ReadString(1308116)
            sSQLstring = sSQLstring & StringResources.ReadString(1308139)
            sSQLstring = sSQLstring & StringResources.ReadString(1308281)
            sSQLstring = sSQLstring & StringResources.ReadString(1308308)
            sSQLstring = sSQLstring & StringResources.ReadString(1308385)
            sSQLstring = sSQLstring & StringResources.ReadString(1308500)
            ' Resource 1308652 first appears here and is appended again in three later blocks,
            ' each time after a different preceding fragment.
            sSQLstring = sSQLstring & StringResources.ReadString(1308652)
            sSQLstring = sSQLstring & StringResources.ReadString(1308737)
            sSQLstring = sSQLstring & StringResources.ReadString(1308810)
            sSQLstring = sSQLstring & StringResources.ReadString(1308883)
            sSQLstring = sSQLstring & StringResources.ReadString(1309093)
            sSQLstring = sSQLstring & StringResources.ReadString(1309188)
            sSQLstring = sSQLstring & StringResources.ReadString(1309289)
            sSQLstring = sSQLstring & StringResources.ReadString(1309384)
            sSQLstring = sSQLstring & StringResources.ReadString(1309465)
            sSQLstring = sSQLstring & StringResources.ReadString(1309603)
            ' Here the from and to dates have separate openers, 1309743 and 1309931, unlike the
            ' pairs before and after that share one opener.
            sSQLstring = sSQLstring & StringResources.ReadString(1309743) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1309806)
            sSQLstring = sSQLstring & StringResources.ReadString(1309931) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1309994)
            sSQLstring = sSQLstring & StringResources.ReadString(1310067)
            sSQLstring = sSQLstring & StringResources.ReadString(1310180)
            sSQLstring = sSQLstring & StringResources.ReadString(1310233)
            sSQLstring = sSQLstring & StringResources.ReadString(1308652)
            sSQLstring = sSQLstring & StringResources.ReadString(1310346)
            sSQLstring = sSQLstring & StringResources.ReadString(1310421)
            ' The pair 1310496, 1310704 recurs five times in this branch, once ahead of each of
            ' the five repeated date blocks that follow.
            sSQLstring = sSQLstring & StringResources.ReadString(1310496)
            sSQLstring = sSQLstring & StringResources.ReadString(1310704)
            sSQLstring = sSQLstring & StringResources.ReadString(1310797)
            sSQLstring = sSQLstring & StringResources.ReadString(1310896)
            sSQLstring = sSQLstring & StringResources.ReadString(1310989)
            ' This starts a block that recurs five times in this branch. Each copy runs 1311072,
            ' 1307648, then 1311208 with the from date and 602436, then 1311269, then 1311392 with
            ' the to date and 602670, then a closer, 1308116 and 1311488. The id pairs that follow
            ' each copy differ. Editing one of the shared resource strings alters all five copies
            ' at once.
            sSQLstring = sSQLstring & StringResources.ReadString(1311072)
            sSQLstring = sSQLstring & StringResources.ReadString(1307648)
            sSQLstring = sSQLstring & StringResources.ReadString(1311208) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1311269)
            sSQLstring = sSQLstring & StringResources.ReadString(1311392) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1311453)
            sSQLstring = sSQLstring & StringResources.ReadString(1308116)
            sSQLstring = sSQLstring & StringResources.ReadString(1311488)
            sSQLstring = sSQLstring & StringResources.ReadString(1311543)
            sSQLstring = sSQLstring & StringResources.ReadString(1311610)
            sSQLstring = sSQLstring & StringResources.ReadString(1308281)
            sSQLstring = sSQLstring & StringResources.ReadString(1311673)
            sSQLstring = sSQLstring & StringResources.ReadString(1311748)
            sSQLstring = sSQLstring & StringResources.ReadString(1311867)
            sSQLstring = sSQLstring & StringResources.ReadString(1308652)
            sSQLstring = sSQLstring & StringResources.ReadString(1312035)
            sSQLstring = sSQLstring & StringResources.ReadString(1312112)
            sSQLstring = sSQLstring & StringResources.ReadString(1310496)
            sSQLstring = sSQLstring & StringResources.ReadString(1310704)
            sSQLstring = sSQLstring & StringResources.ReadString(1312191)
            sSQLstring = sSQLstring & StringResources.ReadString(1312284)
            sSQLstring = sSQLstring & StringResources.ReadString(1312371)
            sSQLstring = sSQLstring & StringResources.ReadString(1311072)
            sSQLstring = sSQLstring & StringResources.ReadString(1307648)
            sSQLstring = sSQLstring & StringResources.ReadString(1311208) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1311269)
            sSQLstring = sSQLstring & StringResources.ReadString(1311392) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1311453)
            sSQLstring = sSQLstring & StringResources.ReadString(1308116)
            sSQLstring = sSQLstring & StringResources.ReadString(1311488)
            sSQLstring = sSQLstring & StringResources.ReadString(1312444)
            sSQLstring = sSQLstring & StringResources.ReadString(1312513)
            sSQLstring = sSQLstring & StringResources.ReadString(1308281)
            sSQLstring = sSQLstring & StringResources.ReadString(1312580)
            sSQLstring = sSQLstring & StringResources.ReadString(1312655)
            sSQLstring = sSQLstring & StringResources.ReadString(1312774)
            sSQLstring = sSQLstring & StringResources.ReadString(1312946)
            sSQLstring = sSQLstring & StringResources.ReadString(1313029)
            sSQLstring = sSQLstring & StringResources.ReadString(1313110)
            sSQLstring = sSQLstring & StringResources.ReadString(1310496)
            sSQLstring = sSQLstring & StringResources.ReadString(1310704)
            sSQLstring = sSQLstring & StringResources.ReadString(1312191)
            sSQLstring = sSQLstring & StringResources.ReadString(1312284)
            sSQLstring = sSQLstring & StringResources.ReadString(1313193)
            sSQLstring = sSQLstring & StringResources.ReadString(1311072)
            sSQLstring = sSQLstring & StringResources.ReadString(1307648)
            sSQLstring = sSQLstring & StringResources.ReadString(1311208) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1311269)
            sSQLstring = sSQLstring & StringResources.ReadString(1311392) & p_cTodate & StringResources.ReadString(602670)
            ' In this copy of the repeated block, the piece after the to date is 1313270 instead
            ' of the 1311453 used by the other four. This block is not an exact duplicate of its
            ' neighbours.
            sSQLstring = sSQLstring & StringResources.ReadString(1313270)
            sSQLstring = sSQLstring & StringResources.ReadString(1308116)
            sSQLstring = sSQLstring & StringResources.ReadString(1311488)
            sSQLstring = sSQLstring & StringResources.ReadString(1313307)
            sSQLstring = sSQLstring & StringResources.ReadString(1313380)
            sSQLstring = sSQLstring & StringResources.ReadString(1308281)
            sSQLstring = sSQLstring & StringResources.ReadString(1313451)
            sSQLstring = sSQLstring & StringResources.ReadString(1313532)
            sSQLstring = sSQLstring & StringResources.ReadString(1313657)
            sSQLstring = sSQLstring & StringResources.ReadString(1312946)
            sSQLstring = sSQLstring & StringResources.ReadString(1313817)
            sSQLstring = sSQLstring & StringResources.ReadString(1313892)
            sSQLstring = sSQLstring & StringResources.ReadString(1310496)
            sSQLstring = sSQLstring & StringResources.ReadString(1310704)
            sSQLstring = sSQLstring & StringResources.ReadString(1310797)
            sSQLstring = sSQLstring & StringResources.ReadString(1310896)
            sSQLstring = sSQLstring & StringResources.ReadString(1313969)
            sSQLstring = sSQLstring & StringResources.ReadString(1311072)
            sSQLstring = sSQLstring & StringResources.ReadString(1307648)
            sSQLstring = sSQLstring & StringResources.ReadString(1311208) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1311269)
            sSQLstring = sSQLstring & StringResources.ReadString(1311392) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1311453)
            sSQLstring = sSQLstring & StringResources.ReadString(1308116)
            sSQLstring = sSQLstring & StringResources.ReadString(1311488)
            sSQLstring = sSQLstring & StringResources.ReadString(1314082)
            sSQLstring = sSQLstring & StringResources.ReadString(1314149)
            sSQLstring = sSQLstring & StringResources.ReadString(1308281)
            sSQLstring = sSQLstring & StringResources.ReadString(1314214)
            sSQLstring = sSQLstring & StringResources.ReadString(1314287)
            sSQLstring = sSQLstring & StringResources.ReadString(1310180)
            sSQLstring = sSQLstring & StringResources.ReadString(1314404)
            sSQLstring = sSQLstring & StringResources.ReadString(1308652)
            sSQLstring = sSQLstring & StringResources.ReadString(1314525)
            sSQLstring = sSQLstring & StringResources.ReadString(1314598)
            sSQLstring = sSQLstring & StringResources.ReadString(1310496)
            sSQLstring = sSQLstring & StringResources.ReadString(1310704)
            sSQLstring = sSQLstring & StringResources.ReadString(1312191)
            sSQLstring = sSQLstring & StringResources.ReadString(1312284)
            sSQLstring = sSQLstring & StringResources.ReadString(1314673)
            sSQLstring = sSQLstring & StringResources.ReadString(1311072)
            sSQLstring = sSQLstring & StringResources.ReadString(1307648)
            sSQLstring = sSQLstring & StringResources.ReadString(1311208) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1311269)
            sSQLstring = sSQLstring & StringResources.ReadString(1311392) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1311453)
            sSQLstring = sSQLstring & StringResources.ReadString(1308116)
            sSQLstring = sSQLstring & StringResources.ReadString(1311488)
            sSQLstring = sSQLstring & StringResources.ReadString(1314780)
            sSQLstring = sSQLstring & StringResources.ReadString(1314845)
            sSQLstring = sSQLstring & StringResources.ReadString(1308281)
            sSQLstring = sSQLstring & StringResources.ReadString(1314908)
            sSQLstring = sSQLstring & StringResources.ReadString(1314979)
            sSQLstring = sSQLstring & StringResources.ReadString(1315096)
            ' This is the last date pair of this branch, opened by 1315236 and 1315429. The Else
            ' branch uses the same two openers, so editing those resource strings changes both
            ' queries. Here the to date closes with 1315488 rather than 602670, and 1315545 ends
            ' the sequence.
            sSQLstring = sSQLstring & StringResources.ReadString(1315236) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1315295)
            sSQLstring = sSQLstring & StringResources.ReadString(1315429) & p_cTodate & StringResources.ReadString(1315488)
            sSQLstring = sSQLstring & StringResources.ReadString(1315545)
        Else
            ' This is the shorter sequence, used for any condition other than the one matched
            ' above. The dates are spliced four times, each time as a from/to pair, and no other
            ' caller input is added.
            sSQLstring = ""
            sSQLstring = sSQLstring & StringResources.ReadString(1315618)
            sSQLstring = sSQLstring & StringResources.ReadString(1315705)
            sSQLstring = sSQLstring & StringResources.ReadString(1315788)
            sSQLstring = sSQLstring & StringResources.ReadString(1315875)
            sSQLstring = sSQLstring & StringResources.ReadString(1315962)
            sSQLstring = sSQLstring & StringResources.ReadString(1316053)
            sSQLstring = sSQLstring & StringResources.ReadString(1316124)
            sSQLstring = sSQLstring & StringResources.ReadString(1316239)
            sSQLstring = sSQLstring & StringResources.ReadString(1316320)
            sSQLstring = sSQLstring & StringResources.ReadString(1316361)
            sSQLstring = sSQLstring & StringResources.ReadString(1316452)
            ' This pair reuses the openers 1315236 and 1315429 and the closers 602436 and 602670
            ' from the first branch. The surrounding fixed fragments all differ from that branch.
            sSQLstring = sSQLstring & StringResources.ReadString(1315236) & p_cFromDate & StringResources.ReadString(602436)
            sSQLstring = sSQLstring & StringResources.ReadString(1316588)
            sSQLstring = sSQLstring & StringResources.ReadString(1315429) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1316713)
            sSQLstring = sSQLstring & StringResources.ReadString(1316794)
            sSQLstring = sSQLstring & StringResources.ReadString(1316901)
            sSQLstring = sSQLstring & StringResources.ReadString(1317047)
            sSQLstring = sSQLstring & StringResources.ReadString(1316320)
            sSQLstring = sSQLstring & StringResources.ReadString(1317132)
            sSQLstring = sSQLstring & StringResources.ReadString(1317227)
            ' From this pair on, the from date closes with 1120926 instead of 602436, while the to
            ' date keeps 602670.
            sSQLstring = sSQLstring & StringResources.ReadString(1315236) & p_cFromDate & StringResources.ReadString(1120926)
            sSQLstring = sSQLstring & StringResources.ReadString(1317354)
            sSQLstring = sSQLstring & StringResources.ReadString(1315429) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1317488)
            sSQLstring = sSQLstring & StringResources.ReadString(1317577)
            sSQLstring = sSQLstring & StringResources.ReadString(1317688)
            sSQLstring = sSQLstring & StringResources.ReadString(1317874)
            sSQLstring = sSQLstring & StringResources.ReadString(1317941)
            sSQLstring = sSQLstring & StringResources.ReadString(1318113)
            sSQLstring = sSQLstring & StringResources.ReadString(1318222)
            sSQLstring = sSQLstring & StringResources.ReadString(1315236) & p_cFromDate & StringResources.ReadString(1120926)
            sSQLstring = sSQLstring & StringResources.ReadString(1318362)
            sSQLstring = sSQLstring & StringResources.ReadString(1315429) & p_cTodate & StringResources.ReadString(602670)
            sSQLstring = sSQLstring & StringResources.ReadString(1318502)
            sSQLstring = sSQLstring & StringResources.ReadString(1318555)
            sSQLstring = sSQLstring & StringResources.ReadString(1318654)
            sSQLstring = sSQLstring & StringResources.ReadString(1318677)
            sSQLstring = sSQLstring & StringResources.ReadString(1318746)
            sSQLstring = sSQLstring & StringResources.ReadString(1318857)
            sSQLstring = sSQLstring & StringResources.ReadString(1319033)
            sSQLstring = sSQLstring & StringResources.ReadString(1319092)
            sSQLstring = sSQLstring & StringResources.ReadString(1319268)
            sSQLstring = sSQLstring & StringResources.ReadString(1319369)
            ' The last pair changes everything around the dates: the openers 1319507 and 1319702
            ' appear only here, and the to date closes with 1319759.
            sSQLstring = sSQLstring & StringResources.ReadString(1319507) & p_cFromDate & StringResources.ReadString(1120926)
            sSQLstring = sSQLstring & StringResources.ReadString(1319564)
            sSQLstring = sSQLstring & StringResources.ReadString(1319702) & p_cTodate & StringResources.ReadString(1319759)
            sSQLstring = sSQLstring & StringResources.ReadString(1319880)
            sSQLstring = sSQLstring & StringResources.ReadString(1320003)
            sSQLstring = sSQLstring & StringResources.ReadString(1320114)
            sSQLstring = sSQLstring & StringResources.ReadString(1320139)
            sSQLstring = sSQLstring & StringResources.ReadString(1320214)
            ' This is the final fragment of the Else sequence. After End If, either branch has
            ' left complete query text in sSQLstring, and both share the post-processing below.
            sSQLstring = sSQLstring & StringResources.ReadString(1320341)
        End If

        ' gcKSINSQL is a String compared with the Integer 1, which Visual Basic resolves by
        ' converting the string to a number, so the text 1 selects this path. Any other number
        ' returns the plain text unchanged. Text that cannot be read as a number raises
        ' InvalidCastException from this comparison rather than skipping the block.
        If gcKSINSQL = 1 Then
            ' Rnd returns a Single that is at least 0 and below 1. It is stored in the
            ' _randomSuffix member rather than in a local, so the value used for this query stays
            ' in that member after the method returns. The next call that takes this path
            ' overwrites it.
            _randomSuffix = Rnd()
            ' The suffix is appended after resource 2146, so it becomes part of the text that is
            ' logged and encrypted. The Single is turned into text by Visual Basic's default
            ' conversion, which formats it with the current culture.
            sSQLstring = sSQLstring & StringResources.ReadString(2146) & _randomSuffix
            ' The full text, suffix included, is logged under ReportExecution before encryption,
            ' and the encrypted form is logged after it. This order means the log holds both forms
            ' for the same call, the plain one first.
            Logger.WriteLog(LogCategory.ReportExecution, StringResources.ReadString(2151) & sSQLstring)
            ' EncryptSql receives the suffixed text and a second argument read from resource 2184.
            ' Its return value replaces sSQLstring, so on this path the caller receives only the
            ' encrypted form and never the plain query.
            sSQLstring = CommonCryptoEngine.EncryptSql(sSQLstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.ReportExecution, StringResources.ReadString(2217) & sSQLstring)
        End If

        ' The caller gets plain query text when gcKSINSQL is not 1, and suffixed, encrypted text
        ' when it is. The caller must handle whichever form its own argument requested.
        Return sSQLstring

    End Function

#End Region




End Class
