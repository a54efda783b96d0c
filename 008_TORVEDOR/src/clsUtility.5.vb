' Builds SQL query text for billing reinit batches, release-note reports, login reporting,
' login-on-connect checks and error-email lookups. Each function picks a query by
' tnAngleselection, and sometimes by a second key. It joins caller values to fixed fragments read
' from StringResources and returns the text without running it. Every function ends with the same
' step: when gcKSINSQL equals a resource marker, it appends a random number, logs the plain query,
' encrypts it with CommonCryptoEngine.EncryptSql, logs the encrypted form and returns that form
' instead. Each such call overwrites RandomNum.
Imports System.Data.OleDb
Imports System.Convert
Imports CCMService.Common
Imports Resources
Partial Public Class clsUtility
	''=========================================================================================
	''Method :  Billing Reinit Batch for Fill Combo
	''Purpose: Billing Reinit Batch for Fill Combo
	''=========================================================================================

	Public Function getReinitbatchFillCombo(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcdpid As String, ByVal tcekycdate As String, ByVal tcacctype As String, Optional ByVal gcKSINSQL As String = "0") As String
		' Stays empty when neither tnAngleselection nor tcacctype matches a branch, and the empty
		' text still goes through the encryption step below.
		Dim lcSql As String = String.Empty
		Select Case tnAngleselection
			Case 1
				' Three account types share the first query; every other type, including an empty
				' one, falls to the second.
				If tcacctype = StringResources.ReadString(2847324) Or tcacctype = StringResources.ReadString(2842335) Or tcacctype = StringResources.ReadString(2844915) Then
					lcSql = StringResources.ReadString(2847353)
				Else
					lcSql = StringResources.ReadString(2847597)
				End If
			' Case 2 picks one query per account type. Some of them insert tcdpid or tcekycdate
			' through EscapeSqlText, and the rest are fixed text. An account type that matches no
			' branch leaves lcSql empty.
			Case 2
				If tcacctype = StringResources.ReadString(2847324) Then
					lcSql = StringResources.ReadString(2847819) + EscapeSqlText(tcdpid) + StringResources.ReadString(2848349)
				ElseIf tcacctype = StringResources.ReadString(2848893) Then
					lcSql = StringResources.ReadString(2848922) + EscapeSqlText(tcdpid) + StringResources.ReadString(2849434)
				ElseIf tcacctype = StringResources.ReadString(2849582) Then
					lcSql = StringResources.ReadString(2849613) + EscapeSqlText(tcdpid) + StringResources.ReadString(2850281)
				ElseIf tcacctype = StringResources.ReadString(2837591) Then
					lcSql = StringResources.ReadString(2850483)
				ElseIf tcacctype = StringResources.ReadString(2837962) Then
					lcSql = StringResources.ReadString(2850859)
				ElseIf tcacctype = StringResources.ReadString(2838090) Then
					lcSql = StringResources.ReadString(2851257)
				ElseIf tcacctype = StringResources.ReadString(2838712) Then
					lcSql = StringResources.ReadString(2851639)
				ElseIf tcacctype = StringResources.ReadString(2838838) Then
					lcSql = StringResources.ReadString(2852029)
				ElseIf tcacctype = StringResources.ReadString(2839189) Then
					lcSql = StringResources.ReadString(2852415)
				ElseIf tcacctype = StringResources.ReadString(2839234) Then
					lcSql = StringResources.ReadString(2852777)
				ElseIf tcacctype = StringResources.ReadString(2839961) Then
					lcSql = StringResources.ReadString(2853139)
				ElseIf tcacctype = StringResources.ReadString(2840379) Then
					lcSql = StringResources.ReadString(2853529)
				ElseIf tcacctype = StringResources.ReadString(1682984) Then
					' The same eKYC date is escaped and inserted twice, at two separate points of
					' the query.
					lcSql = StringResources.ReadString(2853937) + EscapeSqlText(tcekycdate) + StringResources.ReadString(2854419) + EscapeSqlText(tcekycdate) + StringResources.ReadString(2854857)
				ElseIf tcacctype = StringResources.ReadString(2842096) Then
					lcSql = StringResources.ReadString(2854924) + EscapeSqlText(tcekycdate) + StringResources.ReadString(2855366)
				ElseIf tcacctype = StringResources.ReadString(2842335) Then
					lcSql = StringResources.ReadString(2855483)
				ElseIf tcacctype = StringResources.ReadString(2842803) Then
					lcSql = StringResources.ReadString(2855921)
				ElseIf tcacctype = StringResources.ReadString(2843271) Then
					lcSql = StringResources.ReadString(2856359)
				ElseIf tcacctype = StringResources.ReadString(2843300) Then
					lcSql = StringResources.ReadString(2856773)
				ElseIf tcacctype = StringResources.ReadString(2843946) Then
					lcSql = StringResources.ReadString(2857187)
				ElseIf tcacctype = StringResources.ReadString(2844074) Then
					lcSql = StringResources.ReadString(2857625)
				ElseIf tcacctype = StringResources.ReadString(2844190) Then
					lcSql = StringResources.ReadString(2858039) + EscapeSqlText(tcekycdate) + StringResources.ReadString(2858477)
				ElseIf tcacctype = StringResources.ReadString(2844915) Then
					lcSql = StringResources.ReadString(2858542) + EscapeSqlText(tcdpid) + StringResources.ReadString(2859122)
				ElseIf tcacctype = StringResources.ReadString(2846243) Then
					' This account type builds its query from nine fixed fragments, then a filter
					' clause chosen by the prefix of tcdpid, then a closing fragment.
					lcSql = StringResources.ReadString(2859284)
					lcSql = lcSql + StringResources.ReadString(2859387)
					lcSql = lcSql + StringResources.ReadString(2859456)
					lcSql = lcSql + StringResources.ReadString(2859553)
					lcSql = lcSql + StringResources.ReadString(323090)
					lcSql = lcSql + StringResources.ReadString(2859709)
					lcSql = lcSql + StringResources.ReadString(2859865)
					lcSql = lcSql + StringResources.ReadString(2859942)
					lcSql = lcSql + StringResources.ReadString(2860100)
					' tcdpid must hold at least two characters. A shorter value makes Substring
					' throw before any SQL is returned, and Nothing fails the same way. The
					' two-character prefix decides which form of clause surrounds the escaped
					' tcdpid.
					If tcdpid.Substring(0, 2) = StringResources.ReadString(2860177) Then
						lcSql = lcSql + StringResources.ReadString(2860182) + EscapeSqlText(tcdpid) + StringResources.ReadString(384601)
					Else
						lcSql = lcSql + StringResources.ReadString(2860251) + EscapeSqlText(tcdpid) + StringResources.ReadString(2860342)
					End If
					lcSql = lcSql + StringResources.ReadString(2860353)
				ElseIf tcacctype = StringResources.ReadString(2846941) Then
					lcSql = StringResources.ReadString(2860424)
				End If
			' Case 3 joins the two case-1 queries with a resource fragment between them, so its
			' result holds both, whatever tcacctype is.
			Case 3
				lcSql = StringResources.ReadString(2847353)
				lcSql = lcSql + StringResources.ReadString(234412)
				lcSql = lcSql + StringResources.ReadString(2847597)
		End Select
		' Only an exact match with the marker resource takes the encryption path; any other value
		' returns the plain query.
		If gcKSINSQL = StringResources.ReadString(2143) Then
			' Rnd gives a Single in the range 0 up to but not including 1. Its text goes after a
			' resource separator, so the encrypted text differs between calls even for the same
			' query.
			RandomNum = CStr(Rnd())
			lcSql = lcSql + StringResources.ReadString(2146) + RandomNum
			' Both logs are at debug level: the plain query before encryption and the encrypted
			' form after.
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) + lcSql)
			' From here on the caller gets the encrypted text rather than SQL. The second argument
			' is a fixed resource string, the same one in every function.
			lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) + lcSql)
		End If
		Return lcSql
	End Function

	''=========================================================================================
	''Method :  RELEASENOTE Report
	''Purpose: RELEASENOTE Report
	''=========================================================================================
	Public Function getReleasenote(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccompanyinfo As String, ByVal tnversionnoto As String, ByVal tnversionnofrom As String, Optional ByVal gcKSINSQL As String = "0") As String
		' Only selection 1 is defined. Any other value yields an empty query, which is still
		' encrypted when gcKSINSQL asks for it.
		Dim lcSql As String = String.Empty
		Select Case tnAngleselection
			Case 1
				lcSql = StringResources.ReadString(2860870)
				lcSql = lcSql + StringResources.ReadString(2861092)
				' Case 1 always applies the company filter, with the value escaped.
				lcSql = lcSql + StringResources.ReadString(2861205) + EscapeSqlText(tccompanyinfo) + StringResources.ReadString(384601)
				' With both bounds given, for example from "3" and to "7", it adds two clauses,
				' one on each side of the range. With only the lower bound, it adds one clause.
				' With only the upper bound, or with neither, it adds no version filter at all.
				If tnversionnofrom <> "" And tnversionnoto <> "" Then
					lcSql = lcSql + StringResources.ReadString(2861262) + EscapeSqlText(tnversionnofrom) + StringResources.ReadString(751)
					lcSql = lcSql + StringResources.ReadString(2861307) + EscapeSqlText(tnversionnoto) + StringResources.ReadString(751)
				Else
					If tnversionnofrom <> "" And tnversionnoto = "" Then
						lcSql = lcSql + StringResources.ReadString(2861350) + EscapeSqlText(tnversionnofrom) + StringResources.ReadString(751)
					End If
				End If
				' The closing fragment goes after whichever version clauses were added.
				lcSql = lcSql + StringResources.ReadString(2861393)
		End Select
		If gcKSINSQL = StringResources.ReadString(2143) Then
			RandomNum = CStr(Rnd())
			lcSql = lcSql + StringResources.ReadString(2146) + RandomNum
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) + lcSql)
			lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) + lcSql)
		End If
		Return lcSql
	End Function

	''=========================================================================================
	''Method :  Login Report Query Execute
	''Purpose: Login Report Query Execute
	''=========================================================================================
	Public Function getRelOGIN(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcusr As String, Optional ByVal gcKSINSQL As String = "0") As String
		' There are twelve selections. Cases 1, 2, 9, 11 and 12 are fixed queries, and the rest
		' insert tcusr. Values outside 1 to 12 return an empty string, or its encrypted form.
		Dim lcSql As String = String.Empty
		Select Case tnAngleselection
			Case 1
				lcSql = StringResources.ReadString(2861450)
			Case 2
				lcSql = StringResources.ReadString(2862820)
			Case 3
				lcSql = StringResources.ReadString(2870228) + tcusr + StringResources.ReadString(2870510)
			Case 4
				lcSql = StringResources.ReadString(2870656) + EscapeSqlText(tcusr) + StringResources.ReadString(751)
			Case 5
				lcSql = StringResources.ReadString(2870802) + EscapeSqlText(tcusr) + StringResources.ReadString(751)
			Case 6
				' The user name is trimmed on the right only and upper-cased, so " ab " becomes "
				' AB" and keeps its leading space. Cases 7 and 8 trim both ends and give "AB".
				lcSql = StringResources.ReadString(2870972) + UCase(RTrim(tcusr)) + StringResources.ReadString(2871085)
			Case 7
				lcSql = StringResources.ReadString(2871150) + UCase(Trim(tcusr)) + StringResources.ReadString(2871277)
			Case 8
				lcSql = StringResources.ReadString(2871338) + UCase(Trim(tcusr)) + StringResources.ReadString(2871528)
			Case 9
				' Fixed query; tcusr is not used.
				lcSql = StringResources.ReadString(2871557)
			Case 10
				lcSql = StringResources.ReadString(2871811) + tcusr + StringResources.ReadString(2871916)
			Case 11
				lcSql = StringResources.ReadString(2871983)
			Case 12
				lcSql = StringResources.ReadString(2872117)
		End Select
		If gcKSINSQL = StringResources.ReadString(2143) Then
			RandomNum = CStr(Rnd())
			lcSql = lcSql + StringResources.ReadString(2146) + RandomNum
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) + lcSql)
			lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) + lcSql)
		End If
		Return lcSql
	End Function

	''=========================================================================================
	''Method :  Login on connect
	''Purpose: Login on connect
	''=========================================================================================

	Public Function getloginonconnect(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcusr As String, ByVal tchostname As String, ByVal tcpassword As String, Optional ByVal gcKSINSQL As String = "0") As String
		' Cases 2, 4, 5, 6 and 7 insert the escaped user name, and case 7 adds the escaped host
		' name as a second filter. Cases 8 and 9 upper-case tcusr before escaping it.
		Dim lcSql As String = String.Empty
		Select Case tnAngleselection
			Case 1
				lcSql = StringResources.ReadString(2872697)
			Case 2
				lcSql = StringResources.ReadString(2872915) + EscapeSqlText(tcusr) + StringResources.ReadString(751)
			Case 3
				lcSql = StringResources.ReadString(2873030)
			Case 4
				lcSql = StringResources.ReadString(2873262) + EscapeSqlText(tcusr) + StringResources.ReadString(751)
			Case 5
				lcSql = StringResources.ReadString(2873456) + EscapeSqlText(tcusr) + StringResources.ReadString(751)
			Case 6
				lcSql = StringResources.ReadString(2873559)
				' Case 6 is a fixed opening fragment followed by a filter on the escaped user
				' name.
				lcSql = lcSql + StringResources.ReadString(2873689) + EscapeSqlText(tcusr) + StringResources.ReadString(20273)
			Case 7
				lcSql = StringResources.ReadString(2873875) + EscapeSqlText(tcusr) + StringResources.ReadString(751)
				lcSql = lcSql + StringResources.ReadString(2873972) + EscapeSqlText(tchostname) + StringResources.ReadString(751)
			Case 8
				lcSql = StringResources.ReadString(2874031) + EscapeSqlText(UCase(tcusr)) + StringResources.ReadString(751)
			Case 9
				lcSql = StringResources.ReadString(2874175) + EscapeSqlText(UCase(tcusr)) + StringResources.ReadString(751)
			Case 10
				' Case 10 is the only selection that uses tcpassword; the user name and password
				' sit between three fixed fragments.
				lcSql = StringResources.ReadString(2874321) + tcusr + StringResources.ReadString(2874346) + tcpassword + StringResources.ReadString(2874379)
		End Select
		If gcKSINSQL = StringResources.ReadString(2143) Then
			RandomNum = CStr(Rnd())
			lcSql = lcSql + StringResources.ReadString(2146) + RandomNum
			' The plain query is not logged for case 10 because that text contains tcpassword. The
			' encrypted form is still logged after encryption.
			If tnAngleselection <> 10 Then
				Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) + lcSql)
			End If
			lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) + lcSql)
		End If
		Return lcSql
	End Function

	''' <summary>
	''' Builds query text only, like the other functions in this class; nothing here sends mail. Of
	''' its seven selections, only case 5 uses tcusr.
	''' </summary>
	Public Function SendErrorEmail(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcusr As String, Optional ByVal gcKSINSQL As String = "0") As String
		Dim lcSql As String = String.Empty
		Select Case tnAngleselection
			Case 1
				lcSql = StringResources.ReadString(2874382)
			Case 2
				lcSql = StringResources.ReadString(2874459)
			Case 3
				lcSql = StringResources.ReadString(2874572)
			Case 4
				lcSql = StringResources.ReadString(2874782)
			Case 5
				lcSql = StringResources.ReadString(2875026) + tcusr + StringResources.ReadString(20273)
			Case 6
				' Case 6 is built from four fixed fragments and takes no input.
				lcSql = StringResources.ReadString(2875192)
				lcSql = lcSql + StringResources.ReadString(2875462)
				lcSql = lcSql + StringResources.ReadString(2875543)
				lcSql = lcSql + StringResources.ReadString(2875745)
			Case 7
				lcSql = StringResources.ReadString(2875784)
		End Select
		' The same encryption step as the other functions. An unmatched selection encrypts an
		' empty query with only the random suffix attached.
		If gcKSINSQL = StringResources.ReadString(2143) Then
			RandomNum = CStr(Rnd())
			lcSql = lcSql + StringResources.ReadString(2146) + RandomNum
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) + lcSql)
			lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
			Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) + lcSql)
		End If
		Return lcSql
	End Function

End Class
