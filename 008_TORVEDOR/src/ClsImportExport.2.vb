' Maps a selection number to a text value assembled from the resource table, and returns that text
' to the caller. The one function first logs its entry through the connection object it is given.
' A Select Case then picks one fixed sequence of StringResources.ReadString lookups and joins them
' in order into lcQuery. Nothing is kept between calls: every call starts from String.Empty, so
' the result depends only on the selection and on the resource contents. Any exception raised
' while logging or reading resources is handed to the connection object's catchoperation method,
' and what happens next depends on that method.
Imports System.Data.OleDb

Imports Oracle.ManagedDataAccess.Client
Imports Resources


Partial Public Class clsImportExport

    Public Function setImportgriddata(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer) As String
        ' Holds the text under construction; being a local, its partial content is never visible
        ' to other calls.
        Dim lcQuery As String
        Try

            ' Because VB treats Nothing as empty in &, the appending branches would still work
            ' without this line, but a selection that matches no branch would then return Nothing
            ' instead of an empty string.
            lcQuery = String.Empty
            ' Logs before any branching, in this order: one resource string, the method name
            ' obtained by reflection, a second resource string, then the raw selection. A call
            ' with 7 therefore produces an entry ending in 7, and so does a call with 35, even
            ' though 35 has no branch.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            ' Each branch joins its pieces with & in the order listed, and & inserts no separator,
            ' so any spacing or punctuation between pieces must already be inside the resource
            ' text; reordering lines changes the result. Values such as 0, 35, 52 or negatives
            ' match no branch and leave lcQuery empty.
            Select Case (tnAngleselection)
                ' Most branches follow this pattern: the first lookup replaces lcQuery with =, and
                ' each later lookup appends with &=.
                Case 1
                    lcQuery = StringResources.ReadString(1531941)
                    lcQuery &= StringResources.ReadString(1532024)
                    lcQuery &= StringResources.ReadString(1532107)
                    lcQuery &= StringResources.ReadString(1532198)
                    lcQuery &= StringResources.ReadString(1532279)
                    lcQuery &= StringResources.ReadString(1532364)
                    lcQuery &= StringResources.ReadString(1532455)
                Case 2
                    lcQuery = StringResources.ReadString(1532512)
                    lcQuery &= StringResources.ReadString(1532595)
                    lcQuery &= StringResources.ReadString(1532684)
                    lcQuery &= StringResources.ReadString(1532775)
                    lcQuery &= StringResources.ReadString(1532852)
                    lcQuery &= StringResources.ReadString(1532943)
                    lcQuery &= StringResources.ReadString(1533046)
                    lcQuery &= StringResources.ReadString(1533244)

                Case 3
                    lcQuery = StringResources.ReadString(1533313)
                    lcQuery &= StringResources.ReadString(1533408)
                    lcQuery &= StringResources.ReadString(1533489)
                    lcQuery &= StringResources.ReadString(1533556)
                    lcQuery &= StringResources.ReadString(1533637)
                    lcQuery &= StringResources.ReadString(1533797)
                Case 4
                    lcQuery = StringResources.ReadString(1533860)
                    lcQuery &= StringResources.ReadString(1533961)
                    lcQuery &= StringResources.ReadString(1534036)
                    lcQuery &= StringResources.ReadString(1534119)
                    lcQuery &= StringResources.ReadString(1534228)
                    lcQuery &= StringResources.ReadString(1534317)
                Case 5
                    lcQuery = StringResources.ReadString(1534362)
                    lcQuery &= StringResources.ReadString(1534487)
                    lcQuery &= StringResources.ReadString(1534588)
                    lcQuery &= StringResources.ReadString(1534675)
                    lcQuery &= StringResources.ReadString(1534758)
                    lcQuery &= StringResources.ReadString(1534845)
                    lcQuery &= StringResources.ReadString(1534924)
                    lcQuery &= StringResources.ReadString(1535011)
                    lcQuery &= StringResources.ReadString(1535116)
                    lcQuery &= StringResources.ReadString(1535231)
                    lcQuery &= StringResources.ReadString(1535312)


                Case 6
                    lcQuery = StringResources.ReadString(1535361)
                    lcQuery &= StringResources.ReadString(1535452)
                    lcQuery &= StringResources.ReadString(1535535)
                    lcQuery &= StringResources.ReadString(1535626)
                    lcQuery &= StringResources.ReadString(1535725)
                    lcQuery &= StringResources.ReadString(1535834)
                    lcQuery &= StringResources.ReadString(1535941)
                    lcQuery &= StringResources.ReadString(1536050)
                    lcQuery &= StringResources.ReadString(1536141)

                Case 7
                    lcQuery = StringResources.ReadString(1536220)
                    lcQuery &= StringResources.ReadString(1536309)
                    lcQuery &= StringResources.ReadString(1536392)
                    lcQuery &= StringResources.ReadString(1536483)
                    lcQuery &= StringResources.ReadString(1536582)
                    lcQuery &= StringResources.ReadString(1536691)
                    lcQuery &= StringResources.ReadString(1536798)
                    lcQuery &= StringResources.ReadString(1536907)
                    lcQuery &= StringResources.ReadString(1536998)

                Case 8
                    lcQuery = StringResources.ReadString(1537069)
                    lcQuery &= StringResources.ReadString(1537190)
                    lcQuery &= StringResources.ReadString(1537291)
                    lcQuery &= StringResources.ReadString(1537378)
                    lcQuery &= StringResources.ReadString(1537487)
                    lcQuery &= StringResources.ReadString(1537580)
                    lcQuery &= StringResources.ReadString(1537673)
                    lcQuery &= StringResources.ReadString(1537756)
                    lcQuery &= StringResources.ReadString(1537843)

                Case 9
                    ' This branch opens with &= instead of =, so its result is simply the eight
                    ' pieces joined after the empty start value. Its second piece, 1537892, is
                    ' also the first piece of case 24, so editing that resource entry changes both
                    ' results.
                    lcQuery &= StringResources.ReadString(53021)
                    lcQuery &= StringResources.ReadString(1537892)
                    lcQuery &= StringResources.ReadString(1537995)
                    lcQuery &= StringResources.ReadString(1538072)
                    lcQuery &= StringResources.ReadString(1538157)
                    lcQuery &= StringResources.ReadString(1538264)
                    lcQuery &= StringResources.ReadString(1538355)
                    lcQuery &= StringResources.ReadString(1538601)

                Case 10
                    lcQuery = StringResources.ReadString(1538648)
                    lcQuery &= StringResources.ReadString(1538739)
                    lcQuery &= StringResources.ReadString(1538820)
                    lcQuery &= StringResources.ReadString(1538893)
                    lcQuery &= StringResources.ReadString(1538998)
                    lcQuery &= StringResources.ReadString(1539111)
                    lcQuery &= StringResources.ReadString(1539200)
                    lcQuery &= StringResources.ReadString(1539305)
                    lcQuery &= StringResources.ReadString(1539410)
                    lcQuery &= StringResources.ReadString(1539531)
                    ' Resource 1539646 closes cases 10, 11, 12, 14 and 15 alike, so one change to
                    ' that entry alters all five results.
                    lcQuery &= StringResources.ReadString(1539646)

                Case 11
                    lcQuery = StringResources.ReadString(1539685)
                    lcQuery &= StringResources.ReadString(1539768)
                    lcQuery &= StringResources.ReadString(1539853)
                    lcQuery &= StringResources.ReadString(1539646)

                Case 12

                    ' Cases 12 and 15 differ only in their third piece, 1540112 here and 1540695
                    ' there. Case 13 reuses 1540112 and 1540215 as well, and 1539999 also appears
                    ' in cases 14 and 15, so these shared entries tie the branches together.
                    lcQuery = StringResources.ReadString(1539896)
                    lcQuery &= StringResources.ReadString(1539999)
                    lcQuery &= StringResources.ReadString(1540112)
                    lcQuery &= StringResources.ReadString(1540215)
                    lcQuery &= StringResources.ReadString(1539646)

                Case 13
                    lcQuery = StringResources.ReadString(1540292)
                    lcQuery &= StringResources.ReadString(1540369)
                    lcQuery &= StringResources.ReadString(1540462)
                    lcQuery &= StringResources.ReadString(1540112)
                    lcQuery &= StringResources.ReadString(1540215)
                    lcQuery &= StringResources.ReadString(1540549)
                Case 14
                    ' Case 14 matches case 15 piece for piece except the first, 1540590 here
                    ' instead of 1539896.
                    lcQuery = StringResources.ReadString(1540590)
                    lcQuery &= StringResources.ReadString(1539999)
                    lcQuery &= StringResources.ReadString(1540695)
                    lcQuery &= StringResources.ReadString(1540215)
                    lcQuery &= StringResources.ReadString(1539646)
                Case 15
                    lcQuery = StringResources.ReadString(1539896)
                    lcQuery &= StringResources.ReadString(1539999)
                    lcQuery &= StringResources.ReadString(1540695)
                    lcQuery &= StringResources.ReadString(1540215)
                    lcQuery &= StringResources.ReadString(1539646)

                Case 16
                    lcQuery = StringResources.ReadString(1540818)
                    lcQuery &= StringResources.ReadString(1540875)
                    lcQuery &= StringResources.ReadString(1540938)
                    lcQuery &= StringResources.ReadString(1540999)
                    lcQuery &= StringResources.ReadString(1541048)
                    lcQuery &= StringResources.ReadString(1541117)
                    lcQuery &= StringResources.ReadString(1541158)
                Case 17

                    ' Resource 1541353 also appears in cases 22 and 25, and 1541465 closes cases
                    ' 17, 18, 21, 26 and 27, so a change to either entry spreads to every one of
                    ' those branches.
                    lcQuery = StringResources.ReadString(1541205)
                    lcQuery &= StringResources.ReadString(1541282)
                    lcQuery &= StringResources.ReadString(1541353)
                    lcQuery &= StringResources.ReadString(1541400)
                    lcQuery &= StringResources.ReadString(1541465)
                Case 18

                    ' Cases 18 and 26 both start with 1541514 and end with 1541465; case 26 puts
                    ' two pieces between them where this case has one.
                    lcQuery = StringResources.ReadString(1541514)
                    lcQuery &= StringResources.ReadString(1541573)
                    lcQuery &= StringResources.ReadString(1541465)

                Case 19
                    lcQuery = StringResources.ReadString(1541640)
                    lcQuery &= StringResources.ReadString(1541689)
                    lcQuery &= StringResources.ReadString(1541754)
                    lcQuery &= StringResources.ReadString(1541817)
                    lcQuery &= StringResources.ReadString(1541864)
                Case 20
                    lcQuery = StringResources.ReadString(1541905)
                    lcQuery &= StringResources.ReadString(1541988)
                    lcQuery &= StringResources.ReadString(1542041)
                    lcQuery &= StringResources.ReadString(1542106)
                    lcQuery &= StringResources.ReadString(1542155)
                Case 21
                    lcQuery = StringResources.ReadString(1542206)
                    lcQuery &= StringResources.ReadString(1542263)
                    lcQuery &= StringResources.ReadString(1541465)

                Case 22
                    lcQuery = StringResources.ReadString(1542322)
                    lcQuery &= StringResources.ReadString(1542397)
                    lcQuery &= StringResources.ReadString(1541353)
                    lcQuery &= StringResources.ReadString(1542468)
                    lcQuery &= StringResources.ReadString(1542539)

                Case 23
                    lcQuery = StringResources.ReadString(1542586)
                    lcQuery &= StringResources.ReadString(1542645)
                    lcQuery &= StringResources.ReadString(1542686)
                    lcQuery &= StringResources.ReadString(1542727)
                    lcQuery &= StringResources.ReadString(1542776)
                    lcQuery &= StringResources.ReadString(1542861)
                    lcQuery &= StringResources.ReadString(1542954)
                    lcQuery &= StringResources.ReadString(1543019)
                    lcQuery &= StringResources.ReadString(1543108)
                    lcQuery &= StringResources.ReadString(1543165)
                    lcQuery &= StringResources.ReadString(1543216)

                Case 24
                    ' This case starts with 1537892, which case 9 uses as its second piece, and
                    ' ends with 1534317, the same closing piece as case 4.
                    lcQuery = StringResources.ReadString(1537892)
                    lcQuery &= StringResources.ReadString(1543261)
                    lcQuery &= StringResources.ReadString(1543336)
                    lcQuery &= StringResources.ReadString(1543419)
                    lcQuery &= StringResources.ReadString(1543524)
                    lcQuery &= StringResources.ReadString(1543613)
                    lcQuery &= StringResources.ReadString(1534317)
                Case 25
                    lcQuery = StringResources.ReadString(1543857)
                    lcQuery &= StringResources.ReadString(1543928)
                    lcQuery &= StringResources.ReadString(1541353)
                    lcQuery &= StringResources.ReadString(1543969)
                    lcQuery &= StringResources.ReadString(1544042)
                Case 26
                    lcQuery = StringResources.ReadString(1541514)
                    lcQuery &= StringResources.ReadString(1544079)
                    lcQuery &= StringResources.ReadString(1544192)
                    lcQuery &= StringResources.ReadString(1541465)
                Case 27
                    lcQuery = StringResources.ReadString(1544253)
                    lcQuery &= StringResources.ReadString(1544314)
                    lcQuery &= StringResources.ReadString(1541465)
                Case 28
                    lcQuery = StringResources.ReadString(1544379)
                    lcQuery &= StringResources.ReadString(1544452)
                    lcQuery &= StringResources.ReadString(1544511)
                    lcQuery &= StringResources.ReadString(1544568)
                    lcQuery &= StringResources.ReadString(1544631)

                Case 29
                    ' Cases 28 and 29 both end with 1544631, so the two results share their
                    ' closing text.
                    lcQuery = StringResources.ReadString(1544680)
                    lcQuery &= StringResources.ReadString(1544745)
                    lcQuery &= StringResources.ReadString(1544804)
                    lcQuery &= StringResources.ReadString(1544865)
                    lcQuery &= StringResources.ReadString(1544924)
                    lcQuery &= StringResources.ReadString(1544631)

                Case 30
                    ' Like cases 9 and 44, this branch opens with &= and so builds directly onto
                    ' the empty start value; the result is the six pieces joined in order.
                    lcQuery &= StringResources.ReadString(1544973)
                    lcQuery &= StringResources.ReadString(1545191)
                    lcQuery &= StringResources.ReadString(1545411)
                    lcQuery &= StringResources.ReadString(1545663)
                    lcQuery &= StringResources.ReadString(1546003)
                    lcQuery &= StringResources.ReadString(1546377)

                Case 31
                    lcQuery = StringResources.ReadString(1546424)
                    lcQuery &= StringResources.ReadString(1546479)
                    lcQuery &= StringResources.ReadString(1546524)
                    lcQuery &= StringResources.ReadString(1546567)
                    lcQuery &= StringResources.ReadString(1546616)
                    lcQuery &= StringResources.ReadString(1546667)



                Case 32
                    lcQuery = StringResources.ReadString(1546714)
                    lcQuery &= StringResources.ReadString(1546864)
                    lcQuery &= StringResources.ReadString(1547046)
                    lcQuery &= StringResources.ReadString(1547204)


                Case 33
                    ' The last three pieces, 1543108, 1547408 and 1547453, recur in cases 34, 37,
                    ' 41 and 42. Resource 1543108 also appears in case 23.
                    lcQuery = StringResources.ReadString(1547255)
                    lcQuery &= StringResources.ReadString(1547314)
                    lcQuery &= StringResources.ReadString(1547347)
                    lcQuery &= StringResources.ReadString(1543108)
                    lcQuery &= StringResources.ReadString(1547408)
                    lcQuery &= StringResources.ReadString(1547453)

                Case 34
                    ' Cases 34, 41 and 42 assemble the identical four-piece sequence, so they
                    ' always return the same text; case 37 differs from them only in its first
                    ' piece.
                    lcQuery = StringResources.ReadString(1547502)
                    lcQuery &= StringResources.ReadString(1543108)
                    lcQuery &= StringResources.ReadString(1547408)
                    lcQuery &= StringResources.ReadString(1547453)
                ' The numbering jumps from 34 to 36, so a selection of 35 falls through every
                ' branch and the method returns the empty string.
                Case 36
                    lcQuery = StringResources.ReadString(1547581)
                    lcQuery &= StringResources.ReadString(1547636)
                    lcQuery &= StringResources.ReadString(1547675)
                    lcQuery &= StringResources.ReadString(1547728)
                    lcQuery &= StringResources.ReadString(1547773)
                    lcQuery &= StringResources.ReadString(1547822)
                Case 37
                    lcQuery = StringResources.ReadString(1547869)
                    lcQuery &= StringResources.ReadString(1543108)
                    lcQuery &= StringResources.ReadString(1547408)
                    lcQuery &= StringResources.ReadString(1547453)
                Case 38
                    ' Single-lookup branches such as 38, 46, 47 and 51 return one resource entry
                    ' unchanged.
                    lcQuery = StringResources.ReadString(1547942)

                Case 39
                    lcQuery = StringResources.ReadString(1548220)
                    lcQuery &= StringResources.ReadString(1548273)
                    lcQuery &= StringResources.ReadString(1548330)
                    lcQuery &= StringResources.ReadString(1548387)
                    lcQuery &= StringResources.ReadString(1548438)
                    lcQuery &= StringResources.ReadString(1548483)


                Case 40
                    lcQuery = StringResources.ReadString(1548528)
                    lcQuery &= StringResources.ReadString(1548587)
                    lcQuery &= StringResources.ReadString(1548642)
                    lcQuery &= StringResources.ReadString(1548691)
                    lcQuery &= StringResources.ReadString(1548750)
                    lcQuery &= StringResources.ReadString(1548811)
                    lcQuery &= StringResources.ReadString(1548890)
                    lcQuery &= StringResources.ReadString(1548965)
                    lcQuery &= StringResources.ReadString(1549024)
                    lcQuery &= StringResources.ReadString(1549063)


                Case 41
                    lcQuery = StringResources.ReadString(1547502)
                    lcQuery &= StringResources.ReadString(1543108)
                    lcQuery &= StringResources.ReadString(1547408)
                    lcQuery &= StringResources.ReadString(1547453)
                Case 42
                    lcQuery = StringResources.ReadString(1547502)
                    lcQuery &= StringResources.ReadString(1543108)
                    lcQuery &= StringResources.ReadString(1547408)
                    lcQuery &= StringResources.ReadString(1547453)

                Case 43
                    lcQuery = StringResources.ReadString(1549120)
                    lcQuery &= StringResources.ReadString(1549300)
                    lcQuery &= StringResources.ReadString(1549425)
                    lcQuery &= StringResources.ReadString(1549629)
                    lcQuery &= StringResources.ReadString(1549686)
                    lcQuery &= StringResources.ReadString(1549832)
                    lcQuery &= StringResources.ReadString(1549877)
                Case 44
                    ' A single append onto the empty start value, so this returns resource 1550011
                    ' on its own, the same as an assignment would.
                    lcQuery &= StringResources.ReadString(1550011)
                Case 45
                    lcQuery = ""
                    lcQuery &= StringResources.ReadString(1550275)
                    lcQuery &= StringResources.ReadString(1550525)
                    lcQuery &= StringResources.ReadString(1550771)
                    lcQuery &= StringResources.ReadString(1550993)
                    lcQuery &= StringResources.ReadString(1551221)
                    lcQuery &= StringResources.ReadString(1551487)
                    lcQuery &= StringResources.ReadString(1551709)
                    lcQuery &= StringResources.ReadString(1551933)
                    lcQuery &= StringResources.ReadString(1552133)
                    lcQuery &= StringResources.ReadString(1552367)
                    lcQuery &= StringResources.ReadString(1552645)
                    lcQuery &= StringResources.ReadString(1552861)
                    lcQuery &= StringResources.ReadString(1553109)
                    lcQuery &= StringResources.ReadString(1553345)
                    lcQuery &= StringResources.ReadString(1553579)
                    lcQuery &= StringResources.ReadString(1553783)
                    lcQuery &= StringResources.ReadString(1553953)
                    lcQuery &= StringResources.ReadString(1554151)
                    lcQuery &= StringResources.ReadString(1554323)
                    lcQuery &= StringResources.ReadString(1554537)
                    lcQuery &= StringResources.ReadString(1554763)
                    lcQuery &= StringResources.ReadString(1554967)
                    lcQuery &= StringResources.ReadString(1555197)
                    lcQuery &= StringResources.ReadString(1555453)
                    lcQuery &= StringResources.ReadString(1555737)
                    lcQuery &= StringResources.ReadString(1556039)
                    lcQuery &= StringResources.ReadString(1556335)
                    lcQuery &= StringResources.ReadString(1556651)
                Case 46
                    lcQuery = StringResources.ReadString(1556805)

                Case 47
                    lcQuery = StringResources.ReadString(1557037)

                Case 48
                    ' Cases 48 and 49 each join exactly two pieces, the first replacing and the
                    ' second appending.
                    lcQuery = StringResources.ReadString(1557409)
                    lcQuery &= StringResources.ReadString(1557573)


                Case 49
                    lcQuery = StringResources.ReadString(1557684)
                    lcQuery &= StringResources.ReadString(1557952)
                Case 50
                    lcQuery = StringResources.ReadString(1558240)
                    lcQuery &= StringResources.ReadString(1558311)
                    lcQuery &= StringResources.ReadString(1558350)
                    lcQuery &= StringResources.ReadString(1558397)
                    lcQuery &= StringResources.ReadString(1558456)
                    lcQuery &= StringResources.ReadString(1558507)
                    lcQuery &= StringResources.ReadString(1558546)

                Case 51
                    lcQuery = StringResources.ReadString(1558603)

            End Select
            ' Reached after the Select for every selection, matched or not. The value returned is
            ' exactly what the chosen branch built, or String.Empty when no branch matched.
            Return lcQuery
        Catch ex As Exception
            ' Errors from logging or from resource lookups land here and go to the connection
            ' object's handler. If catchoperation returns normally, execution reaches End Function
            ' without a Return, and VB then gives back the String default, Nothing, not
            ' String.Empty. A caller may therefore receive text, an empty string, or Nothing.
            loclsconnect.catchoperation(ex)
        End Try

    End Function

End Class
