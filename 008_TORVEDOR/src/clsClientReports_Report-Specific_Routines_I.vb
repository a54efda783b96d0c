' Builds the SQL text for one client report and returns it as a string without running it. With
' selection 1 it joins a date-range piece, an optional client filter and two caller-supplied
' conditions into a two-part query. With selection 2 and a matching output option it returns a
' separate fixed query instead. User-typed values go into quoted literals after their single
' quotes are doubled. When the optional flag matches, the finished text gets a random numeric
' suffix, is logged, encrypted and logged again, and the random value is kept in the class field
' _randomSuffix.
Imports CCMService.Common
Imports Resources

Partial Class clsClientReports

	''' <summary>
	''' The result stays the empty string from the next line when tnAngleselection is neither 1 nor
	''' 2, or is 2 with a non-matching output option, unless the flagged encryption branch at the
	''' end then appends to it.
	''' </summary>
	Public Function getComRptUti9(ByVal loclsconnect As clsconnection,ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
		Dim lcSQLString As String = ""
		Dim lcFilter2 As String = ""
		Dim lnFirstTime As Boolean = False
		Dim pcSqlstring() As String
		Dim pcColonSplit As String = ""
		Select Case tnAngleselection
			Case 1
				' The two passes only order the work: pass 0 builds the date-range piece in
				' pcColonSplit, and pass 1 builds the client filter in lcFilter2, so both are
				' ready before the query is assembled below.
				For nLoopCount As Integer = 0 To 1
					If nLoopCount = 0 Then
						pcColonSplit = "" : pcColonSplit = pcColonSplit & StringResources.ReadString(732023)
						' Doubling each single quote keeps a date value containing an apostrophe
						' inside its SQL literal, for example O'1 becomes O''1.
						pcColonSplit = pcColonSplit & StringResources.ReadString(745269) & p_cFromDate.Replace("'", "''") & StringResources.ReadString(745559) & p_cTodate.Replace("'", "''") & StringResources.ReadString(743226)

					Else
						'Used to specify the CLIENT Range

						If p_nEntireClient = 0 Then
							' The client filter applies only when the whole client base is not
							' chosen, and then only for one of three selection modes, compared
							' against resource strings.
							If p_cClientSelection = StringResources.ReadString(582036) Then
								' A range is added only when both bounds are non-blank; with only
								' one bound given, no client restriction is added at all.
								If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
									lcFilter2 = lcFilter2 & StringResources.ReadString(582053) & p_cClientFrom.Replace("'", "''") & StringResources.ReadString(395119)
									lcFilter2 = lcFilter2 & StringResources.ReadString(582128) & p_cClientTo.Replace("'", "''") & StringResources.ReadString(582191)
								End If
							ElseIf p_cClientSelection = StringResources.ReadString(582200) Then
								If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
									lcFilter2 = lcFilter2 & StringResources.ReadString(582209) & p_cClientFrom.Replace("'", "''") & StringResources.ReadString(395119)
									lcFilter2 = lcFilter2 & StringResources.ReadString(582282) & p_cClientTo.Replace("'", "''") & StringResources.ReadString(582191)
								End If
							ElseIf p_cClientSelection = StringResources.ReadString(582345) Then
								If p_cUdsstr.Trim <> "" Then
									' The connector placed before the user-defined condition
									' depends on p_cUdscond: blank gives one text, a value equal
									' to the resource string gives a second, and anything else
									' gives a third.
									lcFilter2 = lcFilter2 & If(p_cUdscond.Trim = "", StringResources.ReadString(507993), If(p_cUdscond.Trim = StringResources.ReadString(582352), StringResources.ReadString(582359), StringResources.ReadString(582420)))
									' The user-defined text is appended trimmed, without the quote
									' doubling used for the range bounds.
									lcFilter2 = lcFilter2 & StringResources.ReadString(582491) & p_cUdsstr.Trim
								End If
							End If
						End If
					End If
				Next
			   ' p_cReportcond must hold at least one "|"; for example "A|B" yields "A" and "B"
			   ' for the two halves, while a value without "|" makes the next-but-one line fail on
			   ' a missing element.
			   pcSqlstring = p_cReportcond.Split("|")
				' The same client filter is appended to both halves, so each part of the query is
				' limited to the same clients.
				pcSqlstring(0) = pcSqlstring(0) + lcFilter2
				pcSqlstring(1) = pcSqlstring(1) +lcFilter2
				lcSQLString="" : lcSQLString=StringResources.ReadString(213818)
				' pcColonSplit, built in pass 0 above, is passed into the shared details query
				' here, so that loop must run before this line.
				lcSQLString = lcSQLString & StringResources.ReadString(213831) & getcommondetailsquery(False,pcColonSplit,True) & StringResources.ReadString(41541)

				' This block and the one after the next date filter share most resource pieces but
				' differ in a few, so a change to a shared piece usually has to be made in both
				' blocks.
				lcSQLString = lcSQLString & StringResources.ReadString(745773)
				lcSQLString = lcSQLString & StringResources.ReadString(745949)
				lcSQLString = lcSQLString & StringResources.ReadString(738465)
				lcSQLString = lcSQLString & StringResources.ReadString(738554)
				lcSQLString = lcSQLString & StringResources.ReadString(743642)
				lcSQLString = lcSQLString & StringResources.ReadString(746119)
				lcSQLString = lcSQLString & StringResources.ReadString(746152)
				lcSQLString = lcSQLString & StringResources.ReadString(746237)
				lcSQLString = lcSQLString & StringResources.ReadString(746346)
				lcSQLString = lcSQLString & StringResources.ReadString(746381)
				lcSQLString = lcSQLString & StringResources.ReadString(746416)
				lcSQLString = lcSQLString & StringResources.ReadString(746497)
				lcSQLString = lcSQLString & StringResources.ReadString(746590)
				lcSQLString = lcSQLString & StringResources.ReadString(746679)
				lcSQLString = lcSQLString & StringResources.ReadString(746756)
				lcSQLString = lcSQLString & StringResources.ReadString(746865)
				lcSQLString = lcSQLString & StringResources.ReadString(746974)
				lcSQLString = lcSQLString & StringResources.ReadString(747047)
				lcSQLString = lcSQLString & StringResources.ReadString(738694)
				lcSQLString = lcSQLString & StringResources.ReadString(738789)
				lcSQLString = lcSQLString & StringResources.ReadString(644359)
				lcSQLString = lcSQLString & StringResources.ReadString(598797)
				lcSQLString = lcSQLString & StringResources.ReadString(644298)
				lcSQLString = lcSQLString & StringResources.ReadString(598507)
				lcSQLString = lcSQLString & StringResources.ReadString(738939)
				lcSQLString = lcSQLString & StringResources.ReadString(739066)
				lcSQLString = lcSQLString & StringResources.ReadString(592928)
				lcSQLString = lcSQLString & StringResources.ReadString(739123)
				lcSQLString = lcSQLString & StringResources.ReadString(739248)
				lcSQLString = lcSQLString & StringResources.ReadString(739311)
				lcSQLString = lcSQLString & StringResources.ReadString(599342)
				lcSQLString = lcSQLString & StringResources.ReadString(599417)
				lcSQLString = lcSQLString & StringResources.ReadString(599575)
				lcSQLString = lcSQLString & StringResources.ReadString(599650)
				lcSQLString = lcSQLString & StringResources.ReadString(740227)
				lcSQLString = lcSQLString & StringResources.ReadString(744272)
				lcSQLString = lcSQLString & StringResources.ReadString(245555)


				' The first part is limited to the date range and then to the first half of the
				' report condition plus the client filter.
				lcSQLString = lcSQLString & StringResources.ReadString(747154) & p_cFromDate.Replace("'", "''") & StringResources.ReadString(745559) & p_cTodate.Replace("'", "''") & StringResources.ReadString(743226) & pcSqlstring(0)
				lcSQLString = lcSQLString & StringResources.ReadString(747438)
				lcSQLString = lcSQLString & StringResources.ReadString(745949)
				lcSQLString = lcSQLString & StringResources.ReadString(738465)
				lcSQLString = lcSQLString & StringResources.ReadString(738554)
				lcSQLString = lcSQLString & StringResources.ReadString(743642)
				lcSQLString = lcSQLString & StringResources.ReadString(746119)
				lcSQLString = lcSQLString & StringResources.ReadString(746152)
				lcSQLString = lcSQLString & StringResources.ReadString(746237)
				lcSQLString = lcSQLString & StringResources.ReadString(746346)
				lcSQLString = lcSQLString & StringResources.ReadString(746381)
				lcSQLString = lcSQLString & StringResources.ReadString(746416)
				lcSQLString = lcSQLString & StringResources.ReadString(746497)
				lcSQLString = lcSQLString & StringResources.ReadString(746590)
				lcSQLString = lcSQLString & StringResources.ReadString(747622)
				lcSQLString = lcSQLString & StringResources.ReadString(746756)
				lcSQLString = lcSQLString & StringResources.ReadString(746865)
				lcSQLString = lcSQLString & StringResources.ReadString(746974)
				lcSQLString = lcSQLString & StringResources.ReadString(747699)
				lcSQLString = lcSQLString & StringResources.ReadString(738694)
				lcSQLString = lcSQLString & StringResources.ReadString(738789)
				lcSQLString = lcSQLString & StringResources.ReadString(599342)
				lcSQLString = lcSQLString & StringResources.ReadString(599417)
				lcSQLString = lcSQLString & StringResources.ReadString(599575)
				lcSQLString = lcSQLString & StringResources.ReadString(599650)
				lcSQLString = lcSQLString & StringResources.ReadString(739248)
				lcSQLString = lcSQLString & StringResources.ReadString(739311)
				lcSQLString = lcSQLString & StringResources.ReadString(740227)
				lcSQLString = lcSQLString & StringResources.ReadString(744272)
				lcSQLString = lcSQLString & StringResources.ReadString(246060)


				' The second part uses the same date range but the second half of the report
				' condition, again followed by the client filter.
				lcSQLString = lcSQLString & StringResources.ReadString(747154) & p_cFromDate.Replace("'", "''") & StringResources.ReadString(745559) & p_cTodate.Replace("'", "''") & StringResources.ReadString(743226) & pcSqlstring(1)
				lcSQLString = lcSQLString & StringResources.ReadString(514112)
				lcSQLString = lcSQLString & StringResources.ReadString(718174)
		End Select
		' This test is separate from the Select above; for selection 2 the text is built from
		' scratch here, replacing the empty initial value.
		If tnAngleselection = 2 Then          'Used to get the Output choice ... Whether locally or Servers
			If p_cOutputoption = StringResources.ReadString(574094) Then
				lcSQLString = StringResources.ReadString(747806)
				lcSQLString = lcSQLString & StringResources.ReadString(747940)
				lcSQLString = lcSQLString & StringResources.ReadString(742287)
				lcSQLString = lcSQLString & StringResources.ReadString(742332)
				lcSQLString = lcSQLString & StringResources.ReadString(742211)
				lcSQLString = lcSQLString & StringResources.ReadString(746119)
				lcSQLString = lcSQLString & StringResources.ReadString(748013)
				lcSQLString = lcSQLString & StringResources.ReadString(748054)
				lcSQLString = lcSQLString & StringResources.ReadString(746346)
				lcSQLString = lcSQLString & StringResources.ReadString(746381)
				lcSQLString = lcSQLString & StringResources.ReadString(748107)
				lcSQLString = lcSQLString & StringResources.ReadString(748146)
				lcSQLString = lcSQLString & StringResources.ReadString(748191)
				lcSQLString = lcSQLString & StringResources.ReadString(748234)
				lcSQLString = lcSQLString & StringResources.ReadString(748271)
				lcSQLString = lcSQLString & StringResources.ReadString(748324)
				lcSQLString = lcSQLString & StringResources.ReadString(748377)
				lcSQLString = lcSQLString & StringResources.ReadString(748412)
			End If
		End If
		' Comparing gcKSINSQL against a resource string means that when it is left as Nothing, the
		' branch runs only if that comparison holds.
		If gcKSINSQL = StringResources.ReadString(2143) Then
			' Four random bytes from the cryptographic generator fill exactly one UInt32 for the
			' conversion below.
			Dim lbRandom(3) As Byte
			Using loRng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
				loRng.GetBytes(lbRandom)
			End Using
			' Shifting right by 8 keeps the top 24 bits, and dividing by 16777216, which is 2 to
			' the 24th power, gives a fraction from 0 up to just below 1; for example bytes giving
			' 0x80000000 shift to 8388608, and 8388608 / 16777216 = 0.5, stored as "0.5".
			_randomSuffix = CStr(CSng((BitConverter.ToUInt32(lbRandom, 0) >> 8) / 16777216.0R))
			' The suffix is added before encryption, so it becomes part of the encrypted text, and
			' it also stays in the field after this call returns.
			lcSQLString=lcSQLString & StringResources.ReadString(2146) & _randomSuffix
			' The Debug log entry made here holds the text before encryption, and the entry two
			' lines below holds the encrypted form.
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcSQLString)
			' The encrypted result replaces the query text, so callers receive ciphertext whenever
			' the flag matches, including when the text was empty.
			lcSQLString = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLString,StringResources.ReadString(2184))
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcSQLString)
		End If
		   ' The value goes back to the caller through assignment to the function name, which VB
		   ' returns when the function ends.
		   getComRptUti9 = lcSQLString
	End Function

End Class
