' Shows commodity detail rows in a grid and fills client-code and category lookup editors, all
' from tables fetched through GetDataTableFromDB using the service URL, client ID, first database
' server, _UseDB and _TestDB. Every query builder follows one pattern: build the text, and when
' _TestDB is "1", append a random number after a comma, log it, encrypt it with
' CommonCryptoEngine.EncryptSql and send the encrypted text. Menu clicks are turned into public
' events that the owning code handles. Option Compare Text makes the string matches on names and
' tags case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmCommodityDetMod
	Inherits DevExpress.XtraEditors.XtraForm

	''' <summary>
	''' EnableEdit calls LD_EnableChange on this field, so it must be assigned first; otherwise the
	''' call fails and ShowError reports it.
	''' </summary>
	Dim LD As LDcommonFunctions
	Dim sFilterText As String
	Dim squery As String
	Dim _LDClientCode As String
	Dim _UseDB As String
	''' <summary>
	''' Shared scratch table: both LoadCommodityDetails and SetRepoGridLookupEdit overwrite it, so
	''' it holds only the last result.
	''' </summary>
	Dim tbl As DataTable
	''' <summary>
	''' Inserted into the commodity query text twice, as a string.
	''' </summary>
	Dim icnt As Integer
	''' <summary>
	''' Configured by SetRepoGridLookupEdit; the With block dereferences it, so it must be created
	''' before that call.
	''' </summary>
	Friend RepoGridLookupEditClientCode As RepositoryItemGridLookUpEdit

	Public Event Save As SaveEventHandler

	Public Event Cancel As CancelEventHandler

	Public Event XMLImportData As XMLImportDataEventHandler

	Public Event RefreshData As RefreshDataEventHandler

	Public Event CopyToNew As CopyToNewEventHandler

	Public Event GenRevSource As GenRevSourceEventHandler

#Region "Page Events"
	''' <summary>
	''' The grid is rebound only when rows come back; a Nothing or empty result leaves the previous
	''' data source showing. There is no Try here, so a fetch error reaches the caller.
	''' </summary>
	Private Sub LoadCommodityDetails()
		squery = ""
		squery = squery & " "
		squery = squery & " " & CStr(icnt) & " "
		squery = squery & " "
		squery = squery & " "
		squery = squery & " "
		squery = squery & " " & CStr(icnt) & " "
		squery = squery & " "
		If _TestDB = "1" Then
			stime = CStr(Rnd())
			squery = squery & "," & stime
			' Both the plain and the encrypted text are logged under TraceError.
			Logger.WriteLog(LogCategory.TraceError, "" & squery)
			squery = CommonCryptoEngine.EncryptSql(squery, "ENCRYPTION_KEY_PLACEHOLDER")
			Logger.WriteLog(LogCategory.TraceError, "" & squery)
		End If
		' Only _DBServers(0) is used; an empty array throws here.
		tbl = GetDataTableFromDB(squery, _ServiceURL, _LDClientID, _DBServers(0), _UseDB, _TestDB)
		If tbl IsNot Nothing Then
			If tbl.Rows.Count > 0 Then
				grconldcommoditydet.DataSource = tbl.DefaultView
				grvwldcommoditydet.BestFitColumns()
			End If
		End If
	End Sub

	''' <summary>
	''' Only "lelCLClientCode" is acted on; any other name does nothing. The ByRef argument is never
	''' changed.
	''' </summary>
	Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String)

		Try
			Select Case Repositoryname
				Case "lelCLClientCode"
					tbl = Nothing
					squery = ""
					squery = squery & " "
					If _TestDB = 1 Then
						stime = CStr(Rnd())
						squery = squery & "," & stime
						Logger.WriteLog(LogCategory.TraceError, "" & squery)
						squery = CommonCryptoEngine.EncryptSql(squery, "ENCRYPTION_KEY_PLACEHOLDER")
					End If
					tbl = GetDataTableFromDB(squery, _ServiceURL, _
																_LDClientID, _DBServers(0), _UseDB, _TestDB)

					If tbl IsNot Nothing Then
						If tbl.Rows.Count > 0 Then
							With RepoGridLookupEditClientCode
								' The popup shows zClientName while the edit value stored is
								' zClientCode.
								.DisplayMember = "zClientName"
								.ValueMember = "zClientCode"
								.DataSource = tbl
								.ShowPopupShadow = False
								.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
								.TextEditStyle = TextEditStyles.HideTextEditor
								.NullText = ""
							End With
						End If
						' Disposal runs whenever a table came back, including when it had no rows
						' and nothing was bound.
						tbl.Dispose()

					End If

			End Select

		Catch ex As Exception
			ShowError(ex, Me)
		End Try
	End Sub


	''' <summary>
	''' Handles every item click on brMainMenu and raises one event per recognised item name;
	''' unrecognised names are ignored. Note that the item named "DB" raises Cancel.
	''' </summary>
	Private Sub bsiNew_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
		Try
			Select Case e.Item.Name
				Case "brbtnuccTransCostClass"
					RaiseEvent Save()
				Case "DB"
					RaiseEvent Cancel()
				Case "brbtnRefCostClass"
					RaiseEvent RefreshData()
				Case "bbtnADDcopy"
					RaiseEvent CopyToNew()
				Case "brbtnXMImportData"
					RaiseEvent XMLImportData()
				Case "brbtnuccGenRevSourceInv"
					RaiseEvent GenRevSource()
			End Select

		Catch ex As Exception
			ShowError(ex, Me)
		End Try
	End Sub

	Private Sub LKUPeditClientCategory_HandleCreated(sender As Object, e As EventArgs) Handles lelduccclientcategory.HandleCreated

		Try
			Dim LKUPeditClientCategory As LookUpEdit = lelduccclientcategory
			' The DataSource check makes loading happen once, so a recreated handle does not add
			' the column a second time. If the fetch returns Nothing, reading DefaultView throws
			' and the error is shown with no owner form.
			If LKUPeditClientCategory.Properties.DataSource Is Nothing Then
				squery = ""
				squery = squery & " "
				If _TestDB = "1" Then
					stime = CStr(Rnd())
					squery = squery & "," & stime
					Logger.WriteLog(LogCategory.TraceError, "" & squery)
					squery = CommonCryptoEngine.EncryptSql(squery, "ENCRYPTION_KEY_PLACEHOLDER")
					Logger.WriteLog(LogCategory.TraceError, "" & squery)
				End If
				LKUPeditClientCategory.Properties.DataSource = GetDataTableFromDB(squery, _ServiceURL, _
															_LDClientID, _DBServers(0), _UseDB, _TestDB).DefaultView
				Dim ColGridLookupEditClientCode As Integer = LKUPeditClientCategory.Properties.Columns.Add(New LookUpColumnInfo("zCategoryCode", 10, "CLIENT CODE"))
				LKUPeditClientCategory.Properties.DisplayMember = "zCategoryCode"
				LKUPeditClientCategory.Properties.ValueMember = "zCategoryCode"
				LKUPeditClientCategory.Properties.ShowPopupShadow = False
				LKUPeditClientCategory.Properties.SearchMode = SearchMode.AutoComplete
			End If
			LKUPeditClientCategory = Nothing
		Catch ex As Exception
			ShowError(ex, Nothing)
		End Try
	End Sub


	Private Sub LKUPeditClientSubCategory_HandleCreated(sender As Object, e As EventArgs) Handles lelduccclientSubcategory.HandleCreated

		Try
			Dim LKUpeditClientSubCategory As LookUpEdit = lelduccclientSubcategory
			If LKUpeditClientSubCategory.Properties.DataSource Is Nothing Then
				squery = ""
				squery = squery & " "
				If _TestDB = "1" Then
					stime = CStr(Rnd())
					squery = squery & "," & stime
					Logger.WriteLog(LogCategory.TraceError, "" & squery)
					squery = CommonCryptoEngine.EncryptSql(squery, "ENCRYPTION_KEY_PLACEHOLDER")
					Logger.WriteLog(LogCategory.TraceError, "" & squery)
				End If
				LKUpeditClientSubCategory.Properties.DataSource = GetDataTableFromDB(squery, _ServiceURL, _
															_LDClientID, _DBServers(0), _UseDB, _TestDB).DefaultView
				Dim ColGridLookupEditClientSubCode As Integer = LKUpeditClientSubCategory.Properties.Columns.Add(New LookUpColumnInfo("zSubCategoryCode", 10, "Sub CATEGORY CODE"))
				LKUpeditClientSubCategory.Properties.DisplayMember = "zSubCategoryCode"
				' The text shown is the sub-category code, but the edit value holds
				' zSubCategoryID.
				LKUpeditClientSubCategory.Properties.ValueMember = "zSubCategoryID"
				LKUpeditClientSubCategory.Properties.ShowPopupShadow = False
				LKUpeditClientSubCategory.Properties.SearchMode = SearchMode.AutoComplete
			End If
			LKUpeditClientSubCategory = Nothing
		Catch ex As Exception
			ShowError(ex, Nothing)
		End Try
	End Sub
#End Region


#Region "Methods"

	''' <summary>
	''' Locks the form for viewing: clears the filter text, disables changes through LD, makes the
	''' grid read-only, then reloads client details and the company list.
	''' </summary>
	Private Sub EnableEdit()

		Try
			sFilterText = ""
			LD.LD_EnableChange(Me, False)
			For Each cMnuItem In brMainMenu.Items
				' Items whose Tag is "DB" are disabled and all others enabled; the Tag is compared
				' as text.
				If cMnuItem.Tag = "DB" Then
					cMnuItem.Enabled = False
				Else
					cMnuItem.Enabled = True
				End If
			Next
			grvwldcommoditydet.OptionsBehavior.Editable = False
			FillClientDetails(_LDClientCode)
			PopulateCompany()
		Catch ex As Exception
			ShowError(ex, Me)
		End Try
	End Sub
#End Region


End Class
