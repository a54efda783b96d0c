' Builds query text, sort clauses, column lists and captions for the frmDisplayConScripBrok form,
' and drives the shared browse and search dialogs over it. Each query piece comes in two
' alternative strings, and GetProperValue picks one using flags and a mode value on
' c7f04194d4a9fa2e68032f4981205acf0, with GetProperValue_FillAndDisplay making the final choice.
' OnBrowse_Helper and OnFind_Helper pass the chosen SQL and column lists to a dialog, split the
' row it returns, and call the form's FindIndex to move to that record. FillDNFillDisplay_Helper
' builds a fill query the same way and hands it, with the firm-number checked combo, to the form's
' FillDNFillDisplay.
Option Compare Text
Imports WindowsApplication1
Imports DevExpress.XtraEditors

Namespace Global.A
	Friend Class DisplayConScripBrokHelper
		Inherits WindowsApplication1.FirmExistence

		''' <summary>
		''' Typed reference to the owning form. The caption, FindIndex, FillDNFillDisplay and
		''' chkCboEditFirmNo are all reached through it.
		''' </summary>
		Private ClScripBrok As WindowsApplication1.frmDisplayConScripBrok

		''' <summary>
		''' The same form is also stored in the inherited moFormObj so that FirmExistence code works
		''' against it. Pass a real form, because later methods read its Text and call into it.
		''' </summary>
		Public Sub New(ByVal poClScripBrok As WindowsApplication1.frmDisplayConScripBrok)
			ClScripBrok = poClScripBrok
			moFormObj = poClScripBrok
		End Sub
		''' <summary>
		''' If the first flag is set, the second flag decides: when it is set the mode check runs,
		''' and when it is clear the first value is returned without looking at the mode. If the
		''' first flag is clear, the mode check always decides. For example, first flag True and
		''' second flag False returns lValueForBlankAndN even when the mode equals entry 2193.
		''' </summary>
		Public Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
			If c7f04194d4a9fa2e68032f4981205acf0.ca8bde8a6d4e748e394cdd7cee1a6ce68 Then
				If c7f04194d4a9fa2e68032f4981205acf0.cc85cd20edf13df8c191c368a08acc6c6 Then
					Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
				Else
					Return lValueForBlankAndN
				End If
			Else
				Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
			End If
		End Function
		''' <summary>
		''' An empty mode, or one equal to entry 2134, gives the first argument, and a mode equal to
		''' entry 2193 gives the second. Any other mode leaves lFunRetValue unset, so Nothing is
		''' returned. Option Compare Text makes these comparisons ignore case.
		''' </summary>
		Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
			Dim lFunRetValue
			If c7f04194d4a9fa2e68032f4981205acf0.caeb0f804c6ebf3f8cb909400e8908a75 = "" Or c7f04194d4a9fa2e68032f4981205acf0.caeb0f804c6ebf3f8cb909400e8908a75 = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134) Then
				lFunRetValue = lValueForBlankAndN
			ElseIf c7f04194d4a9fa2e68032f4981205acf0.caeb0f804c6ebf3f8cb909400e8908a75 = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
				lFunRetValue = lValueForY
			End If
			Return lFunRetValue
		End Function
		''' <summary>
		''' The result is appended straight after the display query in OnBrowse_Helper and is also
		''' set as OrderBy in OnFind_Helper, so both alternatives must work in both places.
		''' </summary>
		Public Function GetOrderBy_Helper() As String
			Return GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2196), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2235))
		End Function
		''' <summary>
		''' Chooses between the fixed query from GetDisplayQuery and entry 18333.
		''' </summary>
		Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Int32 = 2) As String
			Return GetProperValue(GetDisplayQuery(), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(18333))
		End Function
		''' <summary>
		''' Without a broker code, entry 19501 is returned and the flags are never read. Otherwise
		''' the firm number and broker code are spliced between fixed fragments in both alternatives
		''' before the choice is made. A Nothing pcFirmNo joins as empty text under String +.
		''' </summary>
		Public Function FillConScripBrok_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
			If pcBrokCode Is Nothing Then
				Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(19501)
			Else
				Return GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(20289) + pcFirmNo + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3618) + pcBrokCode + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(20859), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(21437) + pcFirmNo + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4114) + pcBrokCode + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(23005))
			End If
		End Function

		Public Sub OnBrowse_Helper()
			' The query and the sort clause are joined with nothing between them, so any spacing
			' must come from the strings themselves.
			Dim lcRegistCd = GetDisplayQuery_Helper(2)
			lcRegistCd = lcRegistCd & GetOrderBy_Helper()
			Dim lFrmCommonBrowse = New WindowsApplication1.FrmCommonBrowse
			With lFrmCommonBrowse
				.pcBrowFormCap = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4194) & ClScripBrok.Text
				.pcColWidth = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4213)
				.pcBrowQuery = lcRegistCd
				' Four column picks are joined with entry 4386 between them. The same entry later
				' splits the returned row, so input and return share one separator.
				.pcBrowseInputString = GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4238), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4259)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386) & GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4282), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4299)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386) & GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4318), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4335)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386) & GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4354), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4369))
				.mbmultivalue = True
				' ShowDialog blocks until the browse closes. A Nothing return string ends the
				' method before FindIndex is reached.
				.ShowDialog(ClScripBrok)

				If (.pcBrowRetString Is Nothing) Then
					Exit Sub
				End If

			End With


			Dim items() As String = Split(lFrmCommonBrowse.pcBrowRetString, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386))

			' At least two parts are required. Part 1 is wrapped between entries 4389 and 4414 to
			' form the field search text, and part 0 is the value FindIndex looks for. For
			' example, a return holding two fields splits to {first, second}, and first becomes
			' the key.
			If items.Count > 1 Then
				Dim lcCntlFieldSearchStr As String
				lcCntlFieldSearchStr = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4389) & items(1) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4414)

				ClScripBrok.FindIndex(lcCntlFieldSearchStr, items(0), True, False)
			End If

		End Sub

		Public Sub OnFind_Helper()
			' The search SQL and OrderBy are chosen separately. SearchFiledsList interleaves fixed
			' labels with the four browse column picks, separated by entry 5304. The fourth pick's
			' second alternative here is entry 5386.
			Dim lcSearchSQl = GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(24323), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(24737))
			Dim lFrmCommonSearch = New WindowsApplication1.frmCommonSearch
			lFrmCommonSearch.pcSearchFormCap = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5223) & ClScripBrok.Text
			Dim dlg As DialogResult

			With lFrmCommonSearch
				.pcColWidth = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5242)
				.Height = 348
				.SearchSQL = lcSearchSQl
				.OrderBy = GetOrderBy_Helper()
				.SearchFiledsList = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5273) & GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4238), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4259)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5307) & GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4282), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4299)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5334) & GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4318), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4335)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5361) & GetProperValue(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4354), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5386)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
				dlg = .ShowDialog(ClScripBrok)
			End With

			' Whether FindIndex runs depends only on pcSearchRetString, not on dlg. The string is
			' split on entry 5304, the same separator used in the field list. A return without
			' that separator gives a single element, so the lookup is skipped.
			Dim items() As String = Split(lFrmCommonSearch.pcSearchRetString, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304))

			If items.Count > 1 Then
				Dim lcCntlFieldSearchStr As String
				' Entry 5406 is used as a composite format, with items(1) as its only argument.
				lcCntlFieldSearchStr = String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5406), items(1))

				ClScripBrok.FindIndex(lcCntlFieldSearchStr, items(0), True, False)
			End If
		End Sub

		''' <summary>
		''' GetProperValue_FillAndDisplay is called directly here, so the flag pair that
		''' GetProperValue checks is bypassed and only the mode value decides. If the mode matches
		''' neither case, both picks are Nothing and their concatenation is an empty string.
		''' </summary>
		Public Sub FillDNFillDisplay_Helper()


			Dim lcCallFunc = GetProperValue_FillAndDisplay(GetFillDisplayQuery(), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(25201))

			lcCallFunc = lcCallFunc & GetProperValue_FillAndDisplay(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(25316), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(25391))

			' The one-element array holds entry 5725, and the form's firm-number checked combo is
			' passed alongside the built query.
			ClScripBrok.FillDNFillDisplay(lcCallFunc, {ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5725)}, ClScripBrok.chkCboEditFirmNo, Nothing)
		End Sub

		''' <summary>
		''' Fixed query used as the first alternative in GetDisplayQuery_Helper.
		''' </summary>
		Private Function GetDisplayQuery() As String
			Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(25470)
		End Function

        ''' <summary>
        ''' Fixed query used as the first alternative in FillDNFillDisplay_Helper.
        ''' </summary>
        Private Function GetFillDisplayQuery() As String
            Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(26138)
        End Function

    End Class
End Namespace
