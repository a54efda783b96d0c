' Builds export SQL text for a numbered selection by joining fragments read from StringResources
' and splicing caller-supplied from and to date text into fixed places. getExport handles
' selections 1 to 8, and getExportdpthirdparty handles only selection 1, adding a branch on an
' option string. Both follow the same path: double the single quotes in the date text, log the
' call, assemble the text, then append a random suffix and pass the result through
' CommonCryptoEngine.EncryptSql when a flag string matches a resource value. Many fragment ids
' recur across cases and across both methods, so editing one resource entry changes every query
' that reads it. Both methods write the shared randomnum member, so after a call it holds only the
' last suffix produced.
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Xml.Serialization
Imports CCMService.Common
Imports Resources

Partial Public Class clsImportExport
#Region "getExport"
    ''' <summary>
    ''' Returns the assembled text, or Nothing if any step throws. In that case the Catch branch
    ''' passes the exception to loclsconnect.catchoperation and never assigns a return value.
    ''' gcksinsql is used only for the comparison that decides whether the suffix and encryption
    ''' steps run.
    ''' </summary>
    Public Function getExport(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfromdate As String, ByVal tctodate As String, ByVal gcksinsql As String) As String
        Dim lcSql As String
        ' Each single quote in the date text is doubled, so a quote cannot close the SQL string
        ' literal the date is placed in. For example, a'b becomes a''b. The parameters are ByVal,
        ' so only the local copies change. Nothing is left as Nothing, and the & operator later
        ' joins it as no text.
        If tcfromdate IsNot Nothing Then tcfromdate = tcfromdate.Replace("'", "''")
        If tctodate IsNot Nothing Then tctodate = tctodate.Replace("'", "''")
        Try
            lcSql = String.Empty
            ' The log line carries the current method name, found by reflection, and the selection
            ' number, so the log shows which branch built the text.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            ' There is no Case Else. A selection outside 1 to 8, such as 0 or 9, leaves lcSql as
            ' String.Empty. That empty text is still returned, and it is still suffixed and
            ' encrypted if the flag matches.
            Select Case tnAngleselection
                Case 1
                    lcSql = ""
                    lcSql = StringResources.ReadString(1628069)
                    lcSql = lcSql & StringResources.ReadString(1628715)
                    lcSql = lcSql & StringResources.ReadString(1628977)
                    lcSql = lcSql & StringResources.ReadString(1629331)
                    lcSql = lcSql & StringResources.ReadString(1629531)
                    lcSql = lcSql & StringResources.ReadString(1629809)
                    lcSql = lcSql & StringResources.ReadString(1629963)
                    lcSql = lcSql & StringResources.ReadString(1630115)
                    lcSql = lcSql & StringResources.ReadString(1630279)
                    lcSql = lcSql & StringResources.ReadString(1630413)
                    lcSql = lcSql & StringResources.ReadString(1630522)
                    lcSql = lcSql & StringResources.ReadString(1630591)
                    lcSql = lcSql & StringResources.ReadString(1630666)
                    ' In case 1, each date bound sits between its own opening fragment and the
                    ' closing fragment 1120926. Cases 3 to 7 close their dates with 213618
                    ' instead, so a closing id cannot be copied from one case to another without
                    ' checking it.
                    lcSql = lcSql & StringResources.ReadString(1630781) & tcfromdate & StringResources.ReadString(1120926)
                    lcSql = lcSql & StringResources.ReadString(1630969) & tctodate & StringResources.ReadString(1120926)

                Case 2
                    lcSql = ""
                    lcSql = lcSql & StringResources.ReadString(1631157)
                    lcSql = lcSql & StringResources.ReadString(1631563)
                    lcSql = lcSql & StringResources.ReadString(1631859)
                    lcSql = lcSql & StringResources.ReadString(1632013)
                    lcSql = lcSql & StringResources.ReadString(1632169)
                    lcSql = lcSql & StringResources.ReadString(1632248)
                    ' Fragment 1632169 appears seven times in this case, between other fragments.
                    ' Changing that one resource entry changes every one of those positions at
                    ' once.
                    lcSql = lcSql & StringResources.ReadString(1632169)
                    lcSql = lcSql & StringResources.ReadString(1632333)
                    lcSql = lcSql & StringResources.ReadString(1632169)
                    lcSql = lcSql & StringResources.ReadString(1632406)
                    lcSql = lcSql & StringResources.ReadString(1632169)
                    lcSql = lcSql & StringResources.ReadString(1632493)
                    lcSql = lcSql & StringResources.ReadString(1632169)
                    lcSql = lcSql & StringResources.ReadString(1632576)
                    lcSql = lcSql & StringResources.ReadString(1632657)
                    lcSql = lcSql & StringResources.ReadString(1632169)
                    lcSql = lcSql & StringResources.ReadString(1632817)
                    lcSql = lcSql & StringResources.ReadString(1632169)
                    lcSql = lcSql & StringResources.ReadString(1632900)
                    lcSql = lcSql & StringResources.ReadString(1632983)
                    lcSql = lcSql & StringResources.ReadString(1633135)
                    lcSql = lcSql & StringResources.ReadString(644699)
                    lcSql = lcSql & StringResources.ReadString(1633265)
                    ' The date conditions are not at the end here: fragments 1633795, 574290 and
                    ' 1633922 follow them. New conditions therefore cannot simply be appended to
                    ' the finished text.
                    lcSql = lcSql & StringResources.ReadString(1633395) & tcfromdate & StringResources.ReadString(1120926)
                    lcSql = lcSql & StringResources.ReadString(1633595) & tctodate & StringResources.ReadString(1120926)
                    lcSql = lcSql & StringResources.ReadString(1633795)
                    lcSql = lcSql & StringResources.ReadString(574290)
                    lcSql = lcSql & StringResources.ReadString(1633922)

                Case 3
                    lcSql = ""
                    lcSql = lcSql & StringResources.ReadString(1633987)
                    lcSql = lcSql & StringResources.ReadString(1634535)
                    lcSql = lcSql & StringResources.ReadString(1188138)
                    lcSql = lcSql & StringResources.ReadString(1634711)
                    lcSql = lcSql & StringResources.ReadString(1634869)
                    lcSql = lcSql & StringResources.ReadString(1635015)
                    lcSql = lcSql & StringResources.ReadString(1635281)
                    lcSql = lcSql & StringResources.ReadString(1635372)
                    lcSql = lcSql & StringResources.ReadString(1635417)
                    ' Case 4 reuses the date prefixes 1635482 and 616652 from case 3, so editing
                    ' either entry changes both selections.
                    lcSql = lcSql & StringResources.ReadString(1635482) & tcfromdate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(616652) & tctodate & StringResources.ReadString(213618)
                Case 4
                    lcSql = StringResources.ReadString(1635664)
                    lcSql = lcSql & StringResources.ReadString(1635964)
                    lcSql = lcSql & StringResources.ReadString(1636073)
                    lcSql = lcSql & StringResources.ReadString(183828)
                    ' The date prefixes and closers match case 3 exactly. Only the fragments
                    ' before them differ between the two selections.
                    lcSql = lcSql & StringResources.ReadString(1635482) & tcfromdate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(616652) & tctodate & StringResources.ReadString(213618)
                Case 5
                    lcSql = ""
                    lcSql = lcSql & StringResources.ReadString(1636231)
                    lcSql = lcSql & StringResources.ReadString(1636429)
                    lcSql = lcSql & StringResources.ReadString(1636559)
                    lcSql = lcSql & StringResources.ReadString(1636723)
                    lcSql = lcSql & StringResources.ReadString(1636897)
                    lcSql = lcSql & StringResources.ReadString(1637045)
                    lcSql = lcSql & StringResources.ReadString(1637197)
                    lcSql = lcSql & StringResources.ReadString(1637365)
                    ' Case 5 splices each date twice, once in each of two parts that share
                    ' fragments 1637197, 1637438 and 1637590. Both pairs of bounds must stay in
                    ' step, or the two parts would cover different ranges.
                    lcSql = lcSql & StringResources.ReadString(1637438) & tcfromdate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(1637590) & tctodate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(1637738)
                    lcSql = lcSql & StringResources.ReadString(1637861)
                    lcSql = lcSql & StringResources.ReadString(1637924)
                    lcSql = lcSql & StringResources.ReadString(1637197)
                    lcSql = lcSql & StringResources.ReadString(1638144)
                    lcSql = lcSql & StringResources.ReadString(1637438) & tcfromdate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(1637590) & tctodate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(1638205)
                    lcSql = lcSql & StringResources.ReadString(1638401)

                Case 6
                    lcSql = ""
                    lcSql = lcSql & StringResources.ReadString(1638703)
                    lcSql = lcSql & StringResources.ReadString(1639133)
                    lcSql = lcSql & StringResources.ReadString(1639220)
                    lcSql = lcSql & StringResources.ReadString(1639313)
                    lcSql = lcSql & StringResources.ReadString(1639342)
                    lcSql = lcSql & StringResources.ReadString(1639544)
                    lcSql = lcSql & StringResources.ReadString(1639682)
                    lcSql = lcSql & StringResources.ReadString(1639805)
                    lcSql = lcSql & StringResources.ReadString(1639882)
                    lcSql = lcSql & StringResources.ReadString(1639925)
                    lcSql = lcSql & StringResources.ReadString(1639962)
                    lcSql = lcSql & StringResources.ReadString(1640110)
                    lcSql = lcSql & StringResources.ReadString(1640266)
                    lcSql = lcSql & StringResources.ReadString(1640432)
                    lcSql = lcSql & StringResources.ReadString(1640566)
                    lcSql = lcSql & StringResources.ReadString(1640726)
                    lcSql = lcSql & StringResources.ReadString(1640853)
                    lcSql = lcSql & StringResources.ReadString(1640960)
                    lcSql = lcSql & StringResources.ReadString(1641083)
                    lcSql = lcSql & StringResources.ReadString(1641204)
                    lcSql = lcSql & StringResources.ReadString(1641287)
                    lcSql = lcSql & StringResources.ReadString(1641352)
                    lcSql = lcSql & StringResources.ReadString(1641536)
                    lcSql = lcSql & StringResources.ReadString(1641672)
                    lcSql = lcSql & StringResources.ReadString(1641876)
                    lcSql = lcSql & StringResources.ReadString(1641945)
                    lcSql = lcSql & StringResources.ReadString(1642020)
                    lcSql = lcSql & StringResources.ReadString(1642206)
                    lcSql = lcSql & StringResources.ReadString(1642390)
                    ' The twenty-nine fragments before the dates carry no caller input. Only the
                    ' last two lines of this case depend on the parameters.
                    lcSql = lcSql & StringResources.ReadString(1642580) & tcfromdate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(1642748) & tctodate & StringResources.ReadString(213618)

                Case 7
                    lcSql = StringResources.ReadString(1642916)
                    lcSql = lcSql & StringResources.ReadString(1643238)
                    lcSql = lcSql & StringResources.ReadString(1643486)
                    lcSql = lcSql & StringResources.ReadString(1643593)
                    lcSql = lcSql & StringResources.ReadString(1643696)
                    lcSql = lcSql & StringResources.ReadString(1643799)
                    lcSql = lcSql & StringResources.ReadString(1643902)
                    lcSql = lcSql & StringResources.ReadString(1644005)
                    lcSql = lcSql & StringResources.ReadString(1644076)
                    lcSql = lcSql & StringResources.ReadString(1644147)
                    lcSql = lcSql & StringResources.ReadString(1644218)
                    lcSql = lcSql & StringResources.ReadString(1644277) & tcfromdate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(1644437) & tctodate & StringResources.ReadString(213618)
                Case 8
                    lcSql = StringResources.ReadString(1644597)
                    lcSql = lcSql & StringResources.ReadString(1644883)
                    ' Case 8 places both dates on one line, joined by 392402 and closed by 392461,
                    ' unlike every other case, which gives each bound its own line.
                    lcSql = lcSql & StringResources.ReadString(1644992) & tcfromdate & StringResources.ReadString(392402) & tctodate & StringResources.ReadString(392461)
                    lcSql = lcSql & StringResources.ReadString(1645087)
                    lcSql = lcSql & StringResources.ReadString(1645206)
            End Select

            ' The suffix and encryption run only when gcksinsql equals resource 2143. With any
            ' other value, including Nothing, the plain assembled text is returned.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' Rnd returns a Single from 0 up to but not including 1. CStr turns it into text,
                ' and that text is appended after fragment 2146, so repeated calls for the same
                ' selection usually produce different text.
                randomnum = CStr(Rnd())
                lcSql = lcSql & StringResources.ReadString(2146) & randomnum

                ' The text is logged before encryption and again after it. The suffix is added
                ' first, so it ends up inside the encrypted text, and the first log entry shows
                ' the full plain statement.
                Logger.WriteLog(LogCategory.Normal, StringResources.ReadString(2151) & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Normal, StringResources.ReadString(2217) & lcSql)
            End If


            Return lcSql
        Catch objException As Exception
            ' After catchoperation returns, control falls out of the function, and VB returns the
            ' default value Nothing for String. Callers must allow for a Nothing result.
            loclsconnect.catchoperation(objException)
        End Try

    End Function
#End Region
    ''' <summary>
    ''' Builds the text for a single selection, with tckycoption choosing between two fragments in
    ''' the middle. Its quoting, logging, suffix and error handling match getExport, including the
    ''' Nothing result on an exception.
    ''' </summary>
    Public Function getExportdpthirdparty(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tckycoption As String, ByVal tcfromdate As String, ByVal tctodate As String, ByVal gcksinsql As String) As String
        Dim lcSql As String
        ' The quotes are doubled the same way as in getExport, before the Try. A Nothing date
        ' passes through unchanged.
        If tcfromdate IsNot Nothing Then tcfromdate = tcfromdate.Replace("'", "''")
        If tctodate IsNot Nothing Then tctodate = tctodate.Replace("'", "''")
        Try
            lcSql = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            ' Only Case 1 exists. Any other selection returns String.Empty, which is suffixed and
            ' encrypted if the flag matches.
            Select Case tnAngleselection
                Case 1
                    lcSql = ""
                    ' Fragments 1633987, 1188138, 1634711, 1634869, 1635015 and 1635372 are also
                    ' read by getExport case 3. Editing any of them changes both exports.
                    lcSql = lcSql & StringResources.ReadString(1633987)
                    lcSql = lcSql & StringResources.ReadString(1645366)
                    lcSql = lcSql & StringResources.ReadString(1188138)
                    lcSql = lcSql & StringResources.ReadString(1634711)
                    lcSql = lcSql & StringResources.ReadString(1634869)
                    lcSql = lcSql & StringResources.ReadString(1645584)
                    lcSql = lcSql & StringResources.ReadString(1645738)
                    lcSql = lcSql & StringResources.ReadString(1635015)
                    ' The option string is compared exactly against resource 1645805. A match
                    ' inserts 1645814, and any other value, including Nothing, inserts 1645893, so
                    ' there is no third outcome.
                    If tckycoption = StringResources.ReadString(1645805) Then
                        lcSql = lcSql & StringResources.ReadString(1645814)
                    Else
                        lcSql = lcSql & StringResources.ReadString(1645893)
                    End If
                    lcSql = lcSql & StringResources.ReadString(1635372)
                    lcSql = lcSql & StringResources.ReadString(1645972)
                    ' The date prefixes 1646037 and 583115 differ from those in getExport case 3,
                    ' but the closer 213618 is the same one.
                    lcSql = lcSql & StringResources.ReadString(1646037) & tcfromdate & StringResources.ReadString(213618)
                    lcSql = lcSql & StringResources.ReadString(583115) & tctodate & StringResources.ReadString(213618)
            End Select

            ' This is the same flag test and suffix-then-encrypt order as in getExport. The plain
            ' text is logged before encryption and the encrypted text after it.
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = CStr(Rnd())
                lcSql = lcSql & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Normal, StringResources.ReadString(2151) & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Normal, StringResources.ReadString(2217) & lcSql)
            End If

            Return lcSql
        Catch objException As Exception
            ' As in getExport, no value is assigned here, so the function returns Nothing after
            ' catchoperation.
            loclsconnect.catchoperation(objException)
        End Try

    End Function
End Class
