' Builds query text for a set of screens by choosing fixed text fragments from the resource table
' according to an integer selector, and splices caller values into some of them. Each spliced
' value has its single quotes doubled first. When an optional flag matches a resource value, a
' random suffix is appended, the text is logged, encrypted and logged again. Any exception is
' handed to the supplied connection object instead of propagating, and the method then returns
' Nothing.
Imports System.Data.OleDb
Imports System.IO.StringWriter
Imports Resources

Partial Public Class clsModification
    '5.0.0.0 - 2009 aug 21
    Inherits System.Object



    ''' <summary>
    ''' Returns a String typed as Object. Each parameter matters only to certain selectors: tcNdpid
    ''' to 3 and 13, tcMASTERPOAID to 3, tcClientcode to 7 and to 10 with a dummy record,
    ''' mnNewCommonClientnumber to 8 through 12, mbdummyrecord to 10, and the login and branch
    ''' values to 7. loclsconnect is used only for error handling.
    ''' </summary>
    Public Function getPOAmodification(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcNdpid As String, _
                ByVal tcMASTERPOAID As String, ByVal tcClientcode As String, ByVal tclogintype As String, ByVal tcvalue As String, ByVal tcbranchfilter As String, _
                ByVal mnNewCommonClientnumber As String, ByVal mbdummyrecord As Boolean, _
                Optional ByVal gcksinsql As String = Nothing) As Object

        ' Starting empty lets the cases that use += build from a blank string. Cases 2, 4 and 5
        ' assign outright with =, so they would discard any earlier content anyway.
        Dim loselect As String = String.Empty

        Try
            ' A selector outside 1 to 13 matches no case and leaves loselect empty. The encryption
            ' step below still runs on that empty text when its flag matches.
            Select Case tnAngleselection
                ' Uses no caller values. Several fragments here (78075, 401381, 401553, 2646957,
                ' 2647030) also appear in cases 6 and 7, so editing a shared resource changes
                ' every selector that uses it.
                Case Is = 1
                    'this case should only get the fields from the POA TABLE requested to get the fields of the 
                    'target POA

                    '5.0.0.0
                    loselect += StringResources.ReadString(2645889)

                    '5.0.0.0
                    loselect += StringResources.ReadString(78075)

                    '5.0.0.0
                    loselect += StringResources.ReadString(78299)

                    '5.0.0.0
                    loselect += StringResources.ReadString(78487)

                    '5.0.0.0
                    loselect += StringResources.ReadString(2646093)

                    '5.0.0.0
                    loselect += StringResources.ReadString(2646227)

                    '5.0.0.0
                    loselect += StringResources.ReadString(2646407)

                    '5.0.0.0
                    loselect += StringResources.ReadString(2646627)

                    '5.0.0.0
                    loselect += StringResources.ReadString(401381)

                    '5.0.0.0
                    loselect += StringResources.ReadString(401553)

                    '5.0.0.0
                    loselect += StringResources.ReadString(2646957)

                    '5.0.0.0
                    loselect += StringResources.ReadString(2647030)

                ' A single fixed fragment with no parameters.
                Case Is = 2
                    loselect = StringResources.ReadString(2647103)

                Case Is = 3
                    ' The ids are inserted after quote doubling, so A'1 becomes A''1 and the
                    ' quoted literal stays closed. The same two ids are inserted again two lines
                    ' below, around shared fragment 2647463, so both halves filter on identical
                    ' values.
                    loselect = loselect + StringResources.ReadString(2647313) + Replace(tcNdpid, "'", "''") + StringResources.ReadString(2647424) + Replace(tcMASTERPOAID, "'", "''") + StringResources.ReadString(751)
                    loselect += StringResources.ReadString(2647463)
                    loselect = loselect + StringResources.ReadString(2647783) + Replace(tcNdpid, "'", "''") + StringResources.ReadString(2647424) + Replace(tcMASTERPOAID, "'", "''") + StringResources.ReadString(751)

                ' Fixed text only, like case 2.
                Case Is = 4
                    loselect = StringResources.ReadString(2647987)

                ' Four fixed fragments and no caller values.
                Case Is = 5
                    loselect = StringResources.ReadString(2648137)
                    loselect += StringResources.ReadString(2648252)
                    loselect += StringResources.ReadString(2648446)
                    loselect += StringResources.ReadString(2648624)

                ' Fixed fragments only. It shares its opening pattern and its last two fragments
                ' with case 1.
                Case Is = 6
                    loselect += StringResources.ReadString(2648643)
                    loselect += StringResources.ReadString(78075)
                    loselect += StringResources.ReadString(2648847)
                    loselect += StringResources.ReadString(2649101)
                    loselect += StringResources.ReadString(2649469)
                    loselect += StringResources.ReadString(2649863)
                    loselect += StringResources.ReadString(2650091)
                    loselect += StringResources.ReadString(2650259)
                    loselect += StringResources.ReadString(2650427)
                    loselect += StringResources.ReadString(2650597)
                    loselect += StringResources.ReadString(2366367)
                    loselect += StringResources.ReadString(2646957)
                    loselect += StringResources.ReadString(2647030)

                ' Builds two nearly identical blocks, each inserting tcClientcode and each
                ' optionally followed by the branch filter. The blocks differ in only a few
                ' fragments (2650745 versus 2651874, for example).
                Case Is = 7
                    loselect += StringResources.ReadString(2307429)
                    loselect += StringResources.ReadString(2307615)
                    loselect += StringResources.ReadString(2650745)
                    loselect += StringResources.ReadString(2308217)
                    loselect += StringResources.ReadString(2308294)
                    loselect += StringResources.ReadString(2308430)
                    loselect += StringResources.ReadString(2651071)
                    loselect += StringResources.ReadString(2308757)
                    loselect += StringResources.ReadString(2308792)
                    loselect += StringResources.ReadString(2308911)
                    loselect += StringResources.ReadString(2309026)
                    loselect += StringResources.ReadString(401381)
                    loselect += StringResources.ReadString(401553)
                    loselect += StringResources.ReadString(2651277)
                    loselect += StringResources.ReadString(2309427)
                    loselect += StringResources.ReadString(2309563)
                    loselect = loselect + StringResources.ReadString(2309196) + Replace(tcClientcode, "'", "''") + StringResources.ReadString(13870)
                    loselect += StringResources.ReadString(2651435)
                    loselect += StringResources.ReadString(2651583)
                    loselect += StringResources.ReadString(574290)

                    '2016 oct 5 : added filter for login type header
                    If tclogintype = tcvalue Then
                        loselect += tcbranchfilter
                    End If

                    loselect += StringResources.ReadString(2651666)
                    loselect += StringResources.ReadString(2310007)
                    loselect += StringResources.ReadString(2651874)
                    loselect += StringResources.ReadString(2308217)
                    loselect += StringResources.ReadString(2308294)
                    loselect += StringResources.ReadString(2308430)
                    loselect += StringResources.ReadString(2652198)
                    loselect += StringResources.ReadString(2308757)
                    loselect += StringResources.ReadString(2308792)
                    loselect += StringResources.ReadString(2308911)
                    loselect += StringResources.ReadString(2309026)
                    loselect += StringResources.ReadString(401381)
                    loselect += StringResources.ReadString(401553)
                    loselect += StringResources.ReadString(2651277)
                    loselect += StringResources.ReadString(2309427)
                    loselect += StringResources.ReadString(2309563)
                    loselect = loselect + StringResources.ReadString(2309196) + Replace(tcClientcode, "'", "''") + StringResources.ReadString(13870)
                    loselect += StringResources.ReadString(2310431)
                    loselect += StringResources.ReadString(574290)

                    '2016 oct 5 : added filter for login type header
                    If tclogintype = tcvalue Then
                        loselect += tcbranchfilter
                    End If

                ' Resets to empty and inserts the new common client number once, after quote
                ' doubling.
                Case Is = 8
                    loselect = ""
                    loselect += StringResources.ReadString(2652362)
                    loselect += StringResources.ReadString(2652516)
                    loselect += StringResources.ReadString(2652746)
                    loselect += StringResources.ReadString(2653074)
                    loselect += StringResources.ReadString(2653256)
                    loselect += StringResources.ReadString(2653494)
                    loselect += StringResources.ReadString(2653666)
                    loselect = loselect + StringResources.ReadString(2653834) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(53021)
                    loselect += StringResources.ReadString(2653925)

                ' Inserts the client number three times. The second and third insertions use the
                ' same prefix and suffix (2655174 and 332975), so a change to that pair affects
                ' both.
                Case Is = 9
                    loselect += StringResources.ReadString(2654055)
                    loselect += StringResources.ReadString(2654233)
                    loselect = loselect + StringResources.ReadString(2654316) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(53021)
                    loselect += StringResources.ReadString(2654399)
                    loselect += StringResources.ReadString(2654565)
                    loselect += StringResources.ReadString(2654652)
                    loselect += StringResources.ReadString(2654665)
                    loselect += StringResources.ReadString(2655081)
                    loselect = loselect + StringResources.ReadString(2655174) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(332975)
                    loselect += StringResources.ReadString(2655265)
                    loselect += StringResources.ReadString(2655445)
                    loselect += StringResources.ReadString(2655621)
                    loselect += StringResources.ReadString(2654652)
                    loselect += StringResources.ReadString(2655708)
                    loselect += StringResources.ReadString(2655081)
                    loselect = loselect + StringResources.ReadString(2655174) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(332975)
                    loselect += StringResources.ReadString(2656124)
                    loselect += StringResources.ReadString(2655445)
                    loselect += StringResources.ReadString(2656304)

                Case Is = 10
                    ' Both branches start from a single space and end with the same client-number
                    ' clause. Only the dummy branch inserts tcClientcode, and only the non-dummy
                    ' branch ends with fragment 2657584.
                    If mbdummyrecord = False Then
                        loselect = " "
                        loselect += StringResources.ReadString(2656391)
                        loselect += StringResources.ReadString(2656541)
                        loselect += StringResources.ReadString(2656604)
                        loselect += StringResources.ReadString(2656838)
                        loselect += StringResources.ReadString(2656998)
                        loselect += StringResources.ReadString(2657428)
                        loselect = loselect + StringResources.ReadString(2657485) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(53021)
                        loselect += StringResources.ReadString(2657584)
                    Else
                        loselect = " "
                        loselect += StringResources.ReadString(2657677)
                        loselect = loselect + StringResources.ReadString(47088) + Replace(tcClientcode, "'", "''") + StringResources.ReadString(2657831)
                        loselect += StringResources.ReadString(2656604)
                        loselect += StringResources.ReadString(2657860)
                        loselect += StringResources.ReadString(2658152)
                        loselect += StringResources.ReadString(2657428)
                        loselect = loselect + StringResources.ReadString(2657485) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(53021)
                    End If

                ' Five fragments with one quote-doubled client number.
                Case Is = 11
                    loselect += StringResources.ReadString(2658552)
                    loselect += StringResources.ReadString(2658764)
                    loselect += StringResources.ReadString(2658871)
                    loselect = loselect + StringResources.ReadString(2658918) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(13870)
                    loselect += StringResources.ReadString(2659015)

                ' Same shape as case 11 but starts from a single space and uses different
                ' fragments.
                Case Is = 12
                    loselect = " "
                    loselect += StringResources.ReadString(2659201)
                    loselect += StringResources.ReadString(2659413)
                    loselect += StringResources.ReadString(2659518)
                    loselect = loselect + StringResources.ReadString(2659567) + Replace(mnNewCommonClientnumber, "'", "''") + StringResources.ReadString(13870)
                    loselect += StringResources.ReadString(2659666)

                ' This mirrors case 3 using only tcNdpid: it shares middle fragment 2647463 and
                ' prefix 2647783 but uses suffix 53021 instead of the master-id clause.
                Case Is = 13
                    loselect = loselect + StringResources.ReadString(2659848) + Replace(tcNdpid, "'", "''") + StringResources.ReadString(53021)
                    loselect += StringResources.ReadString(2647463)
                    loselect = loselect + StringResources.ReadString(2647783) + Replace(tcNdpid, "'", "''") + StringResources.ReadString(53021)

            End Select

            ' When gcksinsql is omitted it is Nothing and is compared as a string against resource
            ' 2143. The encryption path runs only when they match.
            If gcksinsql = StringResources.ReadString(2143) Then
                'RANDOMIZE 2008.dec.15
                randomnum = CStr(Rnd())

                ' The random value is appended after separator fragment 2146. This makes two
                ' otherwise identical texts differ before encryption.
                loselect = loselect + StringResources.ReadString(2146) + randomnum

                ' Logs the plain text, including the random suffix, under the CryptoConfirm
                ' category before it is encrypted.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.CryptoConfirm, StringResources.ReadString(2151) + loselect)

                ' The encrypted result, produced with key resource 2184, replaces the plain text.
                ' The caller therefore gets encrypted text when the flag matched and plain text
                ' otherwise.
                loselect = CCMService.Common.CommonCryptoEngine.EncryptSql(loselect, StringResources.ReadString(2184))


                ' Logs the encrypted form under the same category, so each encrypted query
                ' produces two log entries.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.CryptoConfirm, StringResources.ReadString(2217) + loselect)
            End If
            ' This assignment is the last statement in the Try block. If any earlier step throws,
            ' it is never reached and the function returns Nothing.
            getPOAmodification = loselect


        Catch ex As Exception
            ' The exception is passed to the connection object and not rethrown. Callers must
            ' therefore handle a Nothing result.
            loclsconnect.catchoperation(ex)

        End Try

    End Function


End Class
