' Assembles, without executing it, the SQL text for the rekyc client report and returns it as a
' string. Every piece of SQL comes from StringResources.ReadString fragments, with the caller's
' filter values inserted between them. tnAngleselection picks between a filtered two-pass query
' (1) and a fixed query (2). The connection object is read only for its login type and branch
' filter. When gcKSINSQL matches a resource value, the finished text gets a random suffix, is
' logged, and is replaced by its encrypted form before it is returned.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' The result is SQL text, or an encrypted form of it, that the caller must run itself. Any
    ''' tnAngleselection other than 1 or 2 leaves the SQL empty. The date arguments are used only
    ''' when tnDateselection is 1.
    ''' </summary>
    Public Function getrekycreports(loclsconnect As clsconnection, tnAngleselection As Integer, tcFirm As String, tnDateselection As Integer, tcFromdate As String, tcTodate As String, tcRequesttype As String, tcRequeststatus As String, tcClientcode As String, gcKSINSQL As String) As String
		Dim gcClSql As String = ""
		Dim gcCoSql As String = ""
		Dim gcMSql As String = ""
		Dim dtPeriodicgrid As DataTable = New DataTable
		' Each text argument is first turned from Nothing into "" and then has every single quote
		' doubled, so that inside a quoted SQL literal it stays one value. For example, tcFirm
		' "O'Neil" becomes "O''Neil". Because of this, a Nothing argument and an empty one both
		' count as "no filter" in the checks below.
		tcFromdate = If(tcFromdate, "").Replace("'", "''")
		tcTodate = If(tcTodate, "").Replace("'", "''")
		tcFirm = If(tcFirm, "").Replace("'", "''")
		tcClientcode = If(tcClientcode, "").Replace("'", "''")
		tcRequesttype = If(tcRequesttype, "").Replace("'", "''")
		tcRequeststatus = If(tcRequeststatus, "").Replace("'", "''")
		' Case 1 works only with gcClSql and gcMSql, and case 2 works only with gcClSql. Neither
		' case uses gcCoSql.
		Select Case tnAngleselection
			Case 1
                ' The two passes must run in this order. Pass 0 fills gcMSql, and pass 1 passes
                ' gcMSql to getcommondetailsquery, so a reversed or skipped first pass would embed
                ' an empty inner query.
                For J = 0 To 1
                    ' gcClSql is reset at the start of every pass, so only the text built in pass
                    ' 1 is returned. gcMSql is not reset, and it is appended to only once.
                    gcClSql = ""
                    gcCoSql = ""
                    If J = 0 Then
                        ' The inner query for pass 1. Its date bounds are added in two places, and
                        ' each place is included only when tnDateselection is 1.
                        gcMSql = gcMSql & StringResources.ReadString(503341)
                        gcMSql = gcMSql & StringResources.ReadString(503430)
                        gcMSql = gcMSql & StringResources.ReadString(503616)
                        If tnDateselection = 1 Then gcMSql = gcMSql & StringResources.ReadString(503748) & tcFromdate & StringResources.ReadString(188047)
                        If tnDateselection = 1 Then gcMSql = gcMSql & StringResources.ReadString(503869) & tcTodate & StringResources.ReadString(190196)
                        gcMSql = gcMSql & StringResources.ReadString(503988)
                        gcMSql = gcMSql & StringResources.ReadString(504204)
                        gcMSql = gcMSql & StringResources.ReadString(504340)
                        gcMSql = gcMSql & StringResources.ReadString(504484)
                        ' The second date bound here closes with fragment 188047, while the first
                        ' section above closes with 190196, so the two sections are not
                        ' byte-identical.
                        If tnDateselection = 1 Then gcMSql = gcMSql & StringResources.ReadString(503748) & tcFromdate & StringResources.ReadString(188047)
                        If tnDateselection = 1 Then gcMSql = gcMSql & StringResources.ReadString(503869) & tcTodate & StringResources.ReadString(188047)
                        gcMSql = gcMSql & StringResources.ReadString(504692)
                    Else
                        gcClSql = StringResources.ReadString(504703)
                        gcClSql = gcClSql & StringResources.ReadString(213831) & getcommondetailsquery(False, gcMSql, True) & StringResources.ReadString(384080)
                        gcClSql = gcClSql & StringResources.ReadString(504718)
                        gcClSql = gcClSql & StringResources.ReadString(504954)
                        gcClSql = gcClSql & StringResources.ReadString(505184)
                        gcClSql = gcClSql & StringResources.ReadString(505496)
                        gcClSql = gcClSql & StringResources.ReadString(505694)
                        gcClSql = gcClSql & StringResources.ReadString(182978)
                        gcClSql = gcClSql & StringResources.ReadString(505797)
                        gcClSql = gcClSql & StringResources.ReadString(505955)
                        gcClSql = gcClSql & StringResources.ReadString(506068)
                        gcClSql = gcClSql & StringResources.ReadString(506181)
                        gcClSql = gcClSql & StringResources.ReadString(506296)
                        gcClSql = gcClSql & StringResources.ReadString(506417)
                        gcClSql = gcClSql & StringResources.ReadString(506547)
                        gcClSql = gcClSql & StringResources.ReadString(506658)
                        gcClSql = gcClSql & StringResources.ReadString(506739)
                        gcClSql = gcClSql & StringResources.ReadString(506810)
                        gcClSql = gcClSql & StringResources.ReadString(506970)
                        gcClSql = gcClSql & StringResources.ReadString(507188)
                        gcClSql = gcClSql & StringResources.ReadString(507358)
                        gcClSql = gcClSql & StringResources.ReadString(507415)
                        gcClSql = gcClSql & StringResources.ReadString(507761)
                        gcClSql = gcClSql & StringResources.ReadString(507814)
                        gcClSql = gcClSql & StringResources.ReadString(507863)
                        gcClSql = gcClSql & StringResources.ReadString(507993)
                        ' Each optional filter is appended only when its argument is non-empty
                        ' after the normalisation at the top. An empty argument therefore widens
                        ' the result instead of matching empty values.
                        If tcFirm <> "" Then gcClSql = gcClSql & StringResources.ReadString(508008) & tcFirm & StringResources.ReadString(13870)
                        If tnDateselection = 1 Then gcClSql = gcClSql & StringResources.ReadString(499891) & tcFromdate & StringResources.ReadString(188047)
                        If tnDateselection = 1 Then gcClSql = gcClSql & StringResources.ReadString(499970) & tcTodate & StringResources.ReadString(190196)
                        ' The request type is prefixed with fragment 500100, and every occurrence
                        ' of that fragment is swapped for 508098. This includes any occurrence
                        ' inside tcRequesttype itself. The result is wrapped in 508085…508149, and
                        ' two further whole-string replacements are then applied.
                        If tcRequesttype <> "" Then
                            Dim mRequestZero As String = StringResources.ReadString(500100) & tcRequesttype
                            Dim mReplaceRequesType As String = StringResources.ReadString(508085) & mRequestZero.Replace(StringResources.ReadString(500100), StringResources.ReadString(508098)) & StringResources.ReadString(508149)
                            mReplaceRequesType = mReplaceRequesType.Replace(StringResources.ReadString(508160), StringResources.ReadString(508171)).ToString
                            mReplaceRequesType = mReplaceRequesType.Replace(StringResources.ReadString(508174), StringResources.ReadString(508183))
                            gcClSql = gcClSql & mReplaceRequesType
                        End If
                        ' The status value is trimmed after quote doubling. Occurrences of
                        ' fragment 500100 inside it are then replaced with 500105 before it is
                        ' enclosed in fragments 508196 and 20273.
                        If tcRequeststatus <> "" Then gcClSql = gcClSql & StringResources.ReadString(508196) & tcRequeststatus.ToString.Trim.Replace(StringResources.ReadString(500100), StringResources.ReadString(500105)) & StringResources.ReadString(20273)
                        If tcClientcode <> "" Then gcClSql = gcClSql & StringResources.ReadString(508249) & tcClientcode & StringResources.ReadString(500199)
                        gcClSql = gcClSql & StringResources.ReadString(508342)
                        ' Only branch logins get the extra restriction produced by Branchfilter
                        ' from the connection. Other login types see unrestricted rows.
                        If loclsconnect.gLoginType = clsconnection.LoginType.Branch Then gcClSql = gcClSql & loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                        gcClSql = gcClSql & StringResources.ReadString(508447)
                        ' The second section reuses most fragments of the first one. It differs at
                        ' 508665, 95676, 509007, 509141 and 509283, so the filters below have to
                        ' be repeated for it, and a change to one filter block should be mirrored
                        ' here.
                        gcClSql = gcClSql & StringResources.ReadString(505694)
                        gcClSql = gcClSql & StringResources.ReadString(182978)
                        gcClSql = gcClSql & StringResources.ReadString(505797)
                        gcClSql = gcClSql & StringResources.ReadString(505955)
                        gcClSql = gcClSql & StringResources.ReadString(506068)
                        gcClSql = gcClSql & StringResources.ReadString(506181)
                        gcClSql = gcClSql & StringResources.ReadString(506296)
                        gcClSql = gcClSql & StringResources.ReadString(506417)
                        gcClSql = gcClSql & StringResources.ReadString(506547)
                        gcClSql = gcClSql & StringResources.ReadString(506658)
                        gcClSql = gcClSql & StringResources.ReadString(506739)
                        gcClSql = gcClSql & StringResources.ReadString(506810)
                        gcClSql = gcClSql & StringResources.ReadString(506970)
                        gcClSql = gcClSql & StringResources.ReadString(507188)
                        gcClSql = gcClSql & StringResources.ReadString(507358)
                        gcClSql = gcClSql & StringResources.ReadString(508665)
                        gcClSql = gcClSql & StringResources.ReadString(507761)
                        gcClSql = gcClSql & StringResources.ReadString(95676)
                        gcClSql = gcClSql & StringResources.ReadString(509007)
                        gcClSql = gcClSql & StringResources.ReadString(509141)
                        gcClSql = gcClSql & StringResources.ReadString(507814)
                        gcClSql = gcClSql & StringResources.ReadString(509283)
                        gcClSql = gcClSql & StringResources.ReadString(507993)
                        If tcFirm <> "" Then gcClSql = gcClSql & StringResources.ReadString(508008) & tcFirm & StringResources.ReadString(13870)
                        If tnDateselection = 1 Then gcClSql = gcClSql & StringResources.ReadString(499891) & tcFromdate & StringResources.ReadString(188047)
                        If tnDateselection = 1 Then gcClSql = gcClSql & StringResources.ReadString(499970) & tcTodate & StringResources.ReadString(190196)
                        If tcRequesttype <> "" Then
                            Dim mRequestZero As String = StringResources.ReadString(500100) & tcRequesttype
                            Dim mReplaceRequesType As String = StringResources.ReadString(508085) & mRequestZero.Replace(StringResources.ReadString(500100), StringResources.ReadString(508098)) & StringResources.ReadString(508149)
                            mReplaceRequesType = mReplaceRequesType.Replace(StringResources.ReadString(508160), StringResources.ReadString(508171)).ToString
                            mReplaceRequesType = mReplaceRequesType.Replace(StringResources.ReadString(508174), StringResources.ReadString(508183))
                            gcClSql = gcClSql & mReplaceRequesType
                        End If
                        If tcRequeststatus <> "" Then gcClSql = gcClSql & StringResources.ReadString(508196) & tcRequeststatus.ToString.Trim.Replace(StringResources.ReadString(500100), StringResources.ReadString(500105)) & StringResources.ReadString(20273)
                        If tcClientcode <> "" Then gcClSql = gcClSql & StringResources.ReadString(508249) & tcClientcode & StringResources.ReadString(500199)
                        gcClSql = gcClSql & StringResources.ReadString(508342)
                        If loclsconnect.gLoginType = clsconnection.LoginType.Branch Then gcClSql = gcClSql & loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                        ' These fragments close the outer query after the second section's branch
                        ' filter.
                        gcClSql = gcClSql & StringResources.ReadString(509441)
                        gcClSql = gcClSql & StringResources.ReadString(509462)
                        gcClSql = gcClSql & StringResources.ReadString(509525)
                    End If
                Next
			' Case 2 is fixed text. Firm, date, type, status and client-code arguments have no
			' effect on it.
			Case 2
				gcClSql = gcClSql & StringResources.ReadString(509665)
				gcClSql = gcClSql & StringResources.ReadString(509949)
				gcClSql = gcClSql & StringResources.ReadString(510241)
				gcClSql = gcClSql & StringResources.ReadString(510587)
				gcClSql = gcClSql & StringResources.ReadString(510951)
				gcClSql = gcClSql & StringResources.ReadString(511327)
				gcClSql = gcClSql & StringResources.ReadString(511757)
				gcClSql = gcClSql & StringResources.ReadString(512169)
				gcClSql = gcClSql & StringResources.ReadString(512783)
		End Select
		' The suffix and encryption run for every selection, including the empty result of an
		' unmatched tnAngleselection.
		If gcKSINSQL = StringResources.ReadString(2143) Then
			' Rnd returns a Single in [0, 1), so the suffix is text such as "0.5". Storing it in
			' the class member _randomSuffix overwrites any value set by an earlier call on this
			' instance.
			_randomSuffix = CStr(Rnd())
			gcClSql = gcClSql & StringResources.ReadString(2146) & _randomSuffix
			' The plain SQL is logged before encryption and the encrypted form after it. Both
			' entries are written under the DebugMode category.
			Logger.WriteLog(LogCategory.DebugMode, StringResources.ReadString(2151) & gcClSql)
			' From here on, gcClSql holds the encrypted text rather than SQL. It includes the
			' random suffix appended above.
			gcClSql = CommonCryptoEngine.EncryptSql(gcClSql, StringResources.ReadString(2184))
			Logger.WriteLog(LogCategory.DebugMode, StringResources.ReadString(2217) & gcClSql)
		End If
		' Callers get either plain SQL or encrypted SQL depending only on gcKSINSQL, and nothing
		' in the return value says which.
		Return gcClSql
	End Function
End Class
