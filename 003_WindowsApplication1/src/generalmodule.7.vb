' Turns an exported text file into a formatted Excel report, sets up skin menus, quotes comma
' lists for SQL, and wraps a few data, web and settings checks. The Excel routine drives a running
' Excel through COM. It inserts a company banner above the file's own rows, styles the sheet, and
' saves it before reopening it for the user. Skin handlers share gcSkinName and a saved registry
' setting. Option Compare Text makes every string comparison here case-insensitive, so
' gcEmailbysmtp = "y" also passes the "Y" test.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO

Partial Module generalmodule

	''' <summary>
	''' lnCols is the number of columns and lnrows the number of data rows in the text file found
	''' under gcLocalOutPutFolder. Any failure is shown through Errormanager rather than raised.
	''' </summary>
	Public Sub Format_ExcelUnboundColumn(ByVal lcfilename As String, ByVal lcheader As String, ByVal lnCols As Integer,
										 ByVal lnrows As Integer, ByVal lcformname As String)

		'Variable
		Dim lnerror As Integer
		Dim oExcel As Microsoft.Office.Interop.Excel.Application
		Dim oBooks, oSheets As Microsoft.Office.Interop.Excel.Worksheet
		Dim lcStr As String
		Dim lni As Integer
		'This become the worksheet that the data will be exported to.
		lnerror = 0
		Try
			' Loads the gcCompany* globals used for the banner below.
			Call SetCompanydetails()
			Dim lnRow As Integer = 0
			'Create an instance of the Excel application object.
			'Ole Automation code
			oExcel = New Microsoft.Office.Interop.Excel.Application()
			oBooks = New Microsoft.Office.Interop.Excel.Worksheet
			oSheets = New Microsoft.Office.Interop.Excel.Worksheet
			lcStr = ""

			DevExpress.XtraEditors.XtraMessageBox.Show("File Exported Successfully To : " & lcfilename,
								"ZENSATRO - " & lcformname)

			' Attaches to the running Excel instance, which the New call above started.
			oExcel = GetObject(, "Excel.Application")
			oExcel.Workbooks.OpenText(gcLocalOutPutFolder & "\" & lcfilename,
									  , , , Microsoft.Office.Interop.Excel.XlTextQualifier.xlTextQualifierDoubleQuote)
			' Pushing eight rows down moves the file's first row, its column titles, to row 9 and
			' its data to rows 10 through lnrows + 9. For example, with lnrows = 100 the data ends
			' at row 109, which is why later ranges use lnrows + 9.
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(8, lnCols)).Insert(Microsoft.Office.Interop.Excel.XlInsertShiftDirection.xlShiftDown)
			'-- Insert header here

			oExcel.Cells(1, 1) = gcCompanyName
			oExcel.Cells(1, 1).Font.Size = 12
			oExcel.Cells(1, 1).Font.Bold = True
			oExcel.Cells(1, 1).Font.ColorIndex = 3
			oExcel.Cells(2, 1) = gccompanyAdd1
			oExcel.Cells(3, 1) = gcCompanyAdd2
			oExcel.Cells(4, 1) = gcCompanyAdd3
			lcStr = gcCompanyCity
			' Example: city "Pune", pin "411001" and a blank state give "Pune Pin  : 411001".
			If Trim(gcCompanypin) <> "" Then
				lcStr = lcStr & " Pin  : " & Trim(gcCompanypin)
			End If

			If Trim(gcCompanyState) <> "" Then
				lcStr = lcStr & " State  : " & Trim(gcCompanyState)
			End If

			oExcel.Cells(5, 1) = lcStr
			lcStr = ""
			If Trim(gcCompanyTele) <> "" Then
				lcStr = lcStr & "Tel. Phone : " & Trim(gcCompanyTele)
			End If
			If Trim(gcCompanyFax) <> "" Then
				lcStr = lcStr & " Fax  : " & Trim(gcCompanyFax)
			End If

			If Trim(gcCompanyEmail) <> "" Then
				lcStr = lcStr & " Email  : " & Trim(gcCompanyEmail)
			End If
			oExcel.Cells(6, 1) = Trim(lcStr)

			oExcel.Cells(8, 1) = lcheader
			oExcel.Cells(8, 1).Font.Name = "Arial"
			oExcel.Cells(8, 1).Font.Size = 12
			oExcel.Cells(8, 1).Font.Bold = True
			oExcel.Cells(8, 1).Font.ColorIndex = 3

			' These widths are overridden for rows 9 onward by the AutoFit further down, because
			' it runs later.
			For lni = 1 To lnCols
				oExcel.Cells(10, lni).columnwidth = 90
			Next

			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, lnCols)).Font.Color = 2701968
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, lnCols)).Font.Name = "Arial"
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, lnCols)).Font.Size = 10
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, lnCols)).Font.Bold = True
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, lnCols)).RowHeight = 30

			oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, lnCols)).Font.Name = "Arial"
			oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, lnCols)).Font.Size = 10
			oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, lnCols)).Font.Bold = False
			oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, lnCols)).RowHeight = 12

			oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(9, lnCols)).BorderAround(1, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin,
																				   Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

			oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(9, lnCols)).Font.Bold = True
			oExcel.Range(oExcel.Cells(8, 1), oExcel.Cells(8, lnCols)).Font.ColorIndex = 1
			oExcel.Range(oExcel.Cells(8, 1), oExcel.Cells(8, lnCols)).RowHeight = 21
			oExcel.Range(oExcel.Cells(8, 1), oExcel.Cells(8, lnCols)).Font.Bold = True

			oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(9, lnCols)).RowHeight = 21
			oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(9, lnCols)).Font.ColorIndex = 2
			oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(9, lnCols)).Interior.Color = 13798740
			oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(9, lnCols)).Font.Name = "Arial"

			oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(lnrows + 9, lnCols)).RowHeight = 18
			oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(lnrows + 9, lnCols)).Font.Name = "Arial"

			oExcel.Range(oExcel.Cells(8, 1), oExcel.Cells(9, lnCols)).VerticalAlignment = DevExpress.Utils.VertAlignment.Center
			' Takes one column past lnCols, so AutoFit also reaches the column just beyond the
			' data.
			oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(lnrows + 9, lnCols + 1)).Columns.AutoFit()

			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(8, lnCols)).BorderAround(1, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin,
																				   Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(8, lnCols)).Interior.Pattern = 1
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(8, lnCols)).Font.Name = "Arial"
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(8, lnCols)).Font.Size = 10
			oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(8, lnCols)).Interior.Color = 14211288

			'Freeze
			oSheets = oExcel.ActiveSheet
			oSheets.AutoFilterMode = False
			' Puts filter drop-downs on the title row that row 9 holds after the insert.
			oSheets.Range("A9").AutoFilter(1)
			oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(10, lnCols + 1)).EntireRow.Select()
			' With row 10 selected, freezing panes keeps the banner and the title row in view
			' while the data scrolls.
			oExcel.ActiveWindow.FreezePanes = True
			oExcel.ActiveWindow.FreezePanes = True

			' Saves and closes, then reopens the same path, so the user sees the workbook as it
			' was saved.
			oExcel.ActiveWorkbook.Save()
			oExcel.ActiveWorkbook.Close()

			oExcel.Workbooks.Open(gcLocalOutPutFolder & "\" & lcfilename)
			oExcel.Visible = True
			Call SetWorkingSet()
		Catch ex As Exception
			' Gets a line number from the stack trace when one is present. Index + 6 skips ":line"
			' and the space after it, and Val reads the digits that follow. With no match, lnerror
			' stays 0.
			Dim ErrSource As Boolean = System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line")
			If ErrSource = True Then
				If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
					lnerror = Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6))
				End If
			End If
			Errormanager.DisplayError(lnerror, ex.Message, "General Module", "FormatExcelUnbound", gcUserId, Nothing)
		End Try
	End Sub

	''' <summary>
	''' Fills p_SubMenu with skin entries, hooks clicks on them, then applies the last skin saved.
	''' </summary>
	Public Sub CreatLookAndFeel(ByVal p_SubMenu As DevExpress.XtraBars.BarLinkContainerItem, ByVal p_BarManager As DevExpress.XtraBars.BarManager)
		DevExpress.UserSkins.BonusSkins.Register()
		DevExpress.UserSkins.OfficeSkins.Register()
		DevExpress.XtraBars.Helpers.SkinHelper.InitSkinPopupMenu(p_SubMenu)
		' Handlers are added after InitSkinPopupMenu because that call is what fills ItemLinks.
		' Top-level links are hooked, and for BarSubItem groups each nested link is hooked as
		' well.
		For indexCounter = 0 To p_SubMenu.ItemLinks.Count - 1

			AddHandler p_SubMenu.ItemLinks(indexCounter).Item.ItemClick, AddressOf LookAndFeelMenu_ItemClick
			If p_SubMenu.ItemLinks(indexCounter).[Item].GetType().FullName = "DevExpress.XtraBars.BarSubItem" Then

				For subIndexCounter = 0 To TryCast(p_SubMenu.ItemLinks(indexCounter).Item, DevExpress.XtraBars.BarCustomContainerItem).ItemLinks.Count - 1
					AddHandler TryCast(p_SubMenu.ItemLinks(indexCounter).Item, DevExpress.XtraBars.BarCustomContainerItem).ItemLinks(subIndexCounter).Item.ItemClick, AddressOf LookAndFeelMenu_ItemClick
					p_SubMenu.ItemLinks(indexCounter).[Item].Visibility = DevExpress.XtraBars.BarItemVisibility.Always
				Next

			End If
		Next
		' Reads the value that LookAndFeelMenu_ItemClick writes, under the same ProductName,
		' ChangeSkin and SkinName keys.
		Dim lcSkinName As String = GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "")
		DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(lcSkinName)
	End Sub


	''' <summary>
	''' The clicked link's caption is treated as the skin name. gcSkinName is updated even when the
	''' caption is blank, but only a non-blank name is saved for the next start.
	''' </summary>
	Private Sub LookAndFeelMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
		Dim lcSkinName As String = e.Link.Caption
		gcSkinName = e.Link.Caption
		If lcSkinName.Trim = "" Then
		Else
			SaveSetting(Application.ProductName, "ChangeSkin", "SkinName", lcSkinName)
		End If
	End Sub

	''' <summary>
	''' Makes a SQL-style quoted list from comma-separated text. Items are trimmed, embedded quotes
	''' are doubled, and a blank item becomes ' '. Example: "a, b,,c'd" gives 'a','b',' ','c''d',
	''' with a trailing comma that callers must handle. On error it returns an empty string.
	''' </summary>
	Public Function Splitdata(ByRef lcData) As String

		Dim lcStr() As String
		Dim lni As Integer
		Dim Outval As String

		Try
			Outval = ""
			lcStr = Split(lcData, ",", , CompareMethod.Text)
			For lni = 0 To lcStr.Length - 1
				If Trim(lcStr(lni)) = "" Then
					Outval = Outval + "' ',"
				Else
					Outval = Outval + "'" + Trim(lcStr(lni)).Replace("'", "''") + "',"


				End If

			Next


			Return Outval
		Catch ex As Exception
			Outval = ""
			Dim ErrSource As Boolean = System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line")
			Dim lnerror As Integer
			If ErrSource = True Then
				If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
					lnerror = Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6))
				End If
			End If
			Errormanager.DisplayError(lnerror, ex.Message, "GeneralModule", "Splitdata", gcUserId, Nothing)
			Return Outval
		End Try

	End Function

	''' <summary>
	''' Passes the SQL to ModDataCall.LD_DataTable with the global user credentials and the first
	''' gcDataString entry.
	''' </summary>
	Public Function GetDataTable(lcSql As String) As DataTable
		Return ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), "")
	End Function
	''' <summary>
	''' Branch logins fetch the URL through the service client. Other logins read it directly,
	''' keeping only the first line of the response body.
	''' </summary>
	Public Function getwebresponse(lcurl As String) As String
		Try
			Dim lnResponseVal As String = ""
			If gLoginType = LoginType.Branch Then
				lnResponseVal = ServiceEndpoint.CCMServiceClient.fngetwebresponse(lcurl)

			Else
				Using client As New System.Net.WebClient()
					Using stream As IO.Stream = client.OpenRead(lcurl)
						Using reader As IO.StreamReader = New IO.StreamReader(stream)
							lnResponseVal = reader.ReadLine()
						End Using
					End Using
				End Using
			End If
			getwebresponse = lnResponseVal
		Catch ex As Exception
			CatchOperations(ex, Nothing)
			' Logs the URL with the message so that failing endpoints can be traced.
			CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Critical, ex.Message & " , URL:" & lcurl)
			Return False
		End Try
	End Function

	''' <summary>
	''' Maps DBNull to a default that depends on T: an empty string for String, 0 for Int32 and
	''' DateTime.MinValue for DateTime. For any other T, DBNull is returned unchanged, as is any
	''' non-null value.
	''' </summary>
	Public Function CheckForNull(Of T)(value) As Object
		If IsDBNull(value) Then
			If GetType(T).Equals(GetType(String)) Then
				Return String.Empty
			ElseIf GetType(T).Equals(GetType(Int32)) Then
				Return 0
			ElseIf GetType(T).Equals(GetType(DateTime)) Then
				Return DateTime.MinValue
			End If
		End If
		Return value
	End Function

	''' <summary>
	''' When sending by SMTP is enabled, host, port and sender must all be non-blank. If any is
	''' blank, the user is warned and False is returned. When SMTP is off, the result is True.
	''' </summary>
	Public Function checkSMTPSetting() As Boolean
		Try
			checkSMTPSetting = True
			If gcEmailbysmtp = "Y" Then
				If gcEmailHost.Trim = "" Or gnEmailPort.ToString.Trim = "" Or gcEmailfrom.Trim = "" Then
					DevExpress.XtraEditors.XtraMessageBox.Show("Plese check SMTP Setting In Company Parameter",
															   "ZENSATRO - SMTP Setting")
					Return False
				End If
			Else
				Return True
			End If

		Catch ex As Exception
			CatchOperations(ex, Nothing)
		End Try

	End Function

End Module
