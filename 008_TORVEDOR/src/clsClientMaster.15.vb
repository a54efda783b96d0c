' Builds and returns, without running it, one SQL text chosen by the integer selector, either from
' inline literals or from fragments read out of the string resource table, with the customer
' common number or the birth date spliced in after each single quote in it is doubled. The
' connection object is used only to log entry and to handle any exception, so the caller has to
' execute the returned text itself. When the optional flag is exactly "1", the assembled text gets
' a trailing flag column, is logged at Debug, encrypted with a key read from resources, and logged
' again before it is returned.
Imports Resources

Partial Public Class clsClientMaster
    ''' <summary>
    ''' Returns SQL text for the chosen selector, an empty string for a selector no Case handles, or
    ''' Nothing if anything throws; the parameters not used by the chosen Case are ignored, so
    ''' callers may pass anything for them.
    ''' </summary>
    Public Function getnomineedetail(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccommonno As String, ByVal tcbirthdate As String, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            ' Starting empty matters: Cases 9 and 19 append without resetting, and any selector
            ' with no matching Case (0, negatives, 20 and above) leaves this empty, so an empty
            ' string comes back, or only the flag text when the flag is "1".
            Dim strget As String = String.Empty
            ' Logged before any resource is read, so the entry record exists even when a later
            ' read or concatenation throws; for selector 6 the line reads "Enter In Module
            ' :getnomineedetail And Module Type is :6".
            loclsconnect.WriteLog("Enter In Module :" + System.Reflection.MethodBase.GetCurrentMethod().Name + " And Module Type is :" & tnAngleselection)

            ' There is no Case Else, so unknown selectors silently fall through with strget still
            ' empty rather than raising an error.
            Select Case tnAngleselection
                Case 1
                    strget = ""
                    ' Replace doubles each single quote so the value stays inside one SQL literal,
                    ' for example O'Neil becomes O''Neil; the selected column is the next value of
                    ' the nominee sequence, aliased nominateseq, followed by the opened common
                    ' number literal, and this is the last text this Case adds.
                    strget += "select Nominate_No_SEQ.nextval As nominateseq,'" & Replace(tccommonno, "'", "''")

                Case 2

                    strget = ""
                    ' Eleven resource fragments joined in a fixed order with no parameter
                    ' inserted, so the result is the same whatever common number or birth date is
                    ' passed.
                    strget += StringResources.ReadString(399923)
                    strget += StringResources.ReadString(400229)
                    strget += StringResources.ReadString(400455)
                    strget += StringResources.ReadString(400607)
                    strget += StringResources.ReadString(400789)
                    strget += StringResources.ReadString(401013)
                    strget += StringResources.ReadString(401211)
                    strget += StringResources.ReadString(401381)
                    strget += StringResources.ReadString(401553)
                    strget += StringResources.ReadString(401725)
                    strget += StringResources.ReadString(401850)


                Case 3

                    strget = ""
                    ' An existence check: the row comes back only when fcm holds exactly this
                    ' common number, with the value escaped the same way as in Case 1.
                    strget = "select cCommonNo from fcm where cCommonNo ='" & Replace(tccommonno, "'", "''") & "'"
                Case 4

                    ' Four fixed fragments and no inserted value, so the text does not depend on
                    ' any argument.
                    strget = StringResources.ReadString(402061)
                    strget += StringResources.ReadString(402207)
                    strget += StringResources.ReadString(402355)
                    strget += StringResources.ReadString(402503)

                Case 5

                    strget = ""
                    ' The only Case keyed on the birth date rather than the common number;
                    ' grouping by nominee name and common number yields one row per nominee per
                    ' customer, carrying the smallest RELATION_PERC in that group, so rows of 40
                    ' and 60 for the same nominee and customer give 40. The date is compared as
                    ' quoted text, so it must arrive in a form the database accepts for dob.
                    strget += "select min(RELATION_PERC) as nominatepercentage," &
                              "      Nominee_name as nname from fcm  where dob='" & Replace(tcbirthdate, "'", "''") & "' group by nominee_name,ccommonno"
                Case 6

                    strget = ""
                    ' Cases 6, 7, 8 and 11 to 17 share one skeleton of twenty-one fragments, with
                    ' the escaped common number placed after fragment 307442 and a closing
                    ' fragment after it; they differ only in the third and fourth pieces, the
                    ' seventh piece, the fourteenth piece and the closing piece, so a change to a
                    ' shared fragment alters every one of them.
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(287775)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(403248)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(403986)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    ' The escaped common number must sit between fragment 307442 and this Case's
                    ' closing fragment, so reordering these two lines changes where the value
                    ' lands in the query.
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(404774)

                Case 7

                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    ' Differs from Case 6 in the third and fourth pieces (404849, 405163), the
                    ' seventh (405431), the fourteenth (405797) and the closing piece.
                    strget += StringResources.ReadString(404849)
                    strget += StringResources.ReadString(405163)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(405797)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    ' The closing fragment is the only piece after the common number, so it alone
                    ' distinguishes what Case 7 appends after the value.
                    strget += StringResources.ReadString(406237)
                Case 8

                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    ' Case 8 sets the pattern reused by Cases 11 to 17: 406310 and 288009 as third
                    ' and fourth pieces, 405431 as seventh, with 406624 as the fourteenth piece
                    ' here.
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(406624)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    ' Closing fragment unique to Case 8; the body before the common number is
                    ' otherwise Case 6's, apart from the pieces noted above.
                    strget += StringResources.ReadString(407060)

                Case 9


                    ' Nothing precedes this in strget, because it starts empty, so the returned
                    ' text is only this fragment: it opens with a quote and a space and then
                    ' compares dcommdate against a fixed date literal.
                    strget += " ' And dcommdate>'" & "19-jul-2023" & "'"
                Case 10

                    ' Returns the bank account columns only for rows whose GBankpenny is '1', so a
                    ' customer without that marker yields no rows even when the common number
                    ' exists.
                    strget = "Select GACCNO ,GACCTYPE,GBANK ,GMICR ,GBRANCH ,GIFSC from fcm where ccommonno ='" & Replace(tccommonno, "'", "''") & "'  And GBankpenny ='1' "

                Case 11
                    ' Same as Case 8 except for fragment 407410 as the fourteenth piece; Cases 11,
                    ' 13 and 17 share that piece and differ only in their closing fragment.
                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(407410)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    ' Closing fragment 407862 is what separates Case 11 from Cases 13 and 17.
                    strget += StringResources.ReadString(407862)

                Case 12
                    ' Uses 407937 as the fourteenth piece, as do Cases 14, 15 and 16, so those
                    ' four produce identical text up to the common number and differ only in the
                    ' closing fragment.
                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(407937)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(408389)
                Case 13
                    ' Built like Case 11, with the same fourteenth piece, and distinguished only
                    ' by closing fragment 408464.
                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(407410)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(408464)
                Case 14
                    ' Same body as Case 12; only closing fragment 408539 differs.
                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(407937)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(408539)
                Case 15
                    ' Same body as Case 12; only closing fragment 408614 differs.
                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(407937)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(408614)
                Case 16
                    ' Same body as Case 12; only closing fragment 408689 differs.
                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(407937)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(408689)

                Case 17
                    ' Same body as Case 11; only closing fragment 408764 differs.
                    strget = ""
                    strget += StringResources.ReadString(402618)
                    strget += StringResources.ReadString(402926)
                    strget += StringResources.ReadString(406310)
                    strget += StringResources.ReadString(288009)
                    strget += StringResources.ReadString(288279)
                    strget += StringResources.ReadString(288565)
                    strget += StringResources.ReadString(405431)
                    strget += StringResources.ReadString(289289)
                    strget += StringResources.ReadString(289631)
                    strget += StringResources.ReadString(289891)
                    strget += StringResources.ReadString(290137)
                    strget += StringResources.ReadString(290411)
                    strget += StringResources.ReadString(403692)
                    strget += StringResources.ReadString(407410)
                    strget += StringResources.ReadString(311982)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(404493)
                    strget += StringResources.ReadString(299095)
                    strget += StringResources.ReadString(404564)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(408764)

                Case 18

                    strget = ""
                    ' A shorter, separate skeleton of sixteen fragments that still reuses 404424,
                    ' 302352 and 307442 from the shared pattern, with the common number again
                    ' placed right after 307442.
                    strget += StringResources.ReadString(408841)
                    strget += StringResources.ReadString(408878)
                    strget += StringResources.ReadString(409112)
                    strget += StringResources.ReadString(409274)
                    strget += StringResources.ReadString(409518)
                    strget += StringResources.ReadString(409796)
                    strget += StringResources.ReadString(410134)
                    strget += StringResources.ReadString(410514)
                    strget += StringResources.ReadString(410748)
                    strget += StringResources.ReadString(411022)
                    strget += StringResources.ReadString(411210)
                    strget += StringResources.ReadString(404424)
                    strget += StringResources.ReadString(411263)
                    strget += StringResources.ReadString(302352)
                    strget += StringResources.ReadString(307442) & Replace(tccommonno, "'", "''")
                    strget += StringResources.ReadString(411362)

                Case 19

                    ' Appends without a reset, relying on strget starting empty; thirty-one
                    ' fragments follow, and here the common number goes after fragment 414664, not
                    ' after 307442 as in the other parameterised Cases.
                    strget += StringResources.ReadString(411469)
                    strget += StringResources.ReadString(411574)
                    strget += StringResources.ReadString(411736)
                    strget += StringResources.ReadString(411934)
                    strget += StringResources.ReadString(412045)
                    strget += StringResources.ReadString(412156)
                    strget += StringResources.ReadString(412265)
                    strget += StringResources.ReadString(412366)
                    strget += StringResources.ReadString(412471)
                    strget += StringResources.ReadString(412570)
                    strget += StringResources.ReadString(412677)
                    strget += StringResources.ReadString(412776)
                    strget += StringResources.ReadString(412877)
                    strget += StringResources.ReadString(412978)
                    strget += StringResources.ReadString(413081)
                    strget += StringResources.ReadString(413184)
                    strget += StringResources.ReadString(413283)
                    strget += StringResources.ReadString(413382)
                    strget += StringResources.ReadString(413487)
                    strget += StringResources.ReadString(413590)
                    strget += StringResources.ReadString(413709)
                    strget += StringResources.ReadString(413818)
                    strget += StringResources.ReadString(413923)
                    strget += StringResources.ReadString(414028)
                    strget += StringResources.ReadString(414077)
                    strget += StringResources.ReadString(414142)
                    strget += StringResources.ReadString(414302)
                    strget += StringResources.ReadString(414369)
                    strget += StringResources.ReadString(414539)
                    strget += StringResources.ReadString(414664) & Replace(tccommonno, "'", "''")
                    ' Closing fragment after the inserted value, like every other resource-built
                    ' Case that takes the common number.
                    strget += StringResources.ReadString(414759)

            End Select


            ' The parameter defaults to Nothing, and VB's string equality treats Nothing as an
            ' empty string, so only an explicit "1" enters this branch; every other value returns
            ' the plain text.
            If gcksinsql = "1" Then


                ' Rnd yields a Single of at least 0 and below 1; randomnum is not declared in this
                ' method, so the value is kept in state outside it.
                randomnum = Rnd()

                ' Appended directly after whatever the selected Case built, with no separator
                ' supplied here, so the Case text must already end where this column text can
                ' follow.
                strget = strget + "0 as flag" + randomnum

                ' Logs the full plain query at Debug level before encryption, prefixed by resource
                ' text 2151, so the readable form is recorded only in this branch.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringResources.ReadString(2151) + strget)

                ' The value returned from this branch is the encrypted form produced with the key
                ' text from resource 414872, not the plain SQL, so a caller passing "1" gets
                ' ciphertext back.
                strget = CCMService.Common.CommonCryptoEngine.EncryptSql(strget, StringResources.ReadString(414872))

                ' Logs the encrypted form, which lets the two Debug entries be matched as before
                ' and after for one call.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Print Query After" + strget)

            End If


            ' In the plain path this is the raw SQL; for unmatched selectors it is the empty
            ' string set at the start.
            Return strget

        Catch ex As Exception
            ' After the exception is handed to catchoperation nothing is returned, so the function
            ' ends with Nothing, which callers can tell apart from the empty string that unknown
            ' selectors produce.
            loclsconnect.catchoperation(ex)
        End Try


    End Function

End Class
