' Checks loan reference codes against the loan details table and fills, configures and groups the
' client master grids. When gnEncrypt is 1, every query built here gets a random SQL comment
' appended, is logged as plain text at debug level and is then encrypted before it runs. That
' random value goes into the shared gcSqlRandom. LoadGridDetails is the main grid path: an
' optional duplicate check through IsFirmPresent, then GetTable, an optional MergeData with the
' rows already shown, binding, and SetCLmastGridFeatures. Option Compare Text makes the string "="
' and "<>" comparisons in this file ignore case.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' SanityCheck calls GetRecord on this, so it must be assigned before validation runs.
    ''' </summary>
    Dim cladvancesearch As clsValidate

#Region "Validation"
    ''' <summary>
    ''' Takes lcAction as the loan reference number and checks that each non-blank reference code
    ''' has a row in core_ldf_loan_details for it. It returns False on the first code with no match,
    ''' after showing a message, and True otherwise. The result is a Boolean boxed as Object.
    ''' </summary>
    Private Function SanityCheck(ByVal lcAction As String) As Object
        Dim lcsql As String = ""
        Dim lcvalue As String = ""
        Dim lcmessage As String = ""
        Dim lcsearchvalue As String = ""
        ' Iterations 0..2 read text boxes 1..3, so the message shows lnLoanr + 1 as the code
        ' number.
        For lnLoanr = 0 To 2
            lcmessage = "No loan found for reference code " & lnLoanr + 1
            If lnLoanr = 0 Then
                lcsearchvalue = loUsrLDDetails.ctxtldreferencecode1.Text.ToString.Trim
            ElseIf lnLoanr = 1 Then
                lcsearchvalue = loUsrLDDetails.ctxtldreferencecode2.Text.ToString.Trim
            ElseIf lnLoanr = 2 Then
                lcsearchvalue = loUsrLDDetails.ctxtldreferencecode3.Text.ToString.Trim
            End If

            ' The text is trimmed first, so a box holding only spaces is skipped, not queried.
            If lcsearchvalue <> "" Then
                lcsql = String.Empty
                lcsql = lcsql & "select  "
                ' Single quotes are doubled so the value stays inside the SQL string literal.
                lcsql = lcsql & " ld_com_client_number from core_ldf_loan_details where ld_reference_number = '" & lcAction.Replace("'", "''") & "'"
                lcsql = lcsql & " and ld_reference_code='" & lcsearchvalue.Replace("'", "''") & "'"
                ' Because of the random comment, the same query encrypts to different text each
                ' time. The plain query is logged before encryption.
                If gnEncrypt = 1 Then
                    gcSqlRandom = CStr(Rnd())
                    lcsql = lcsql & " -- " & gcSqlRandom
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Sql Query : " & lcsql)
                    lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                End If
                lcvalue = cladvancesearch.GetRecord(lcsql, gnEncrypt)
                ' An empty result from GetRecord means no loan matched, and the check stops at
                ' this code.
                If lcvalue = "" Then
                    Dim lcmsg = DevExpress.XtraEditors.XtraMessageBox.Show(lcmessage & " " & lcAction, "Info")
                    Return False
                End If
            End If
        Next

        ' Grid row = lnldref - 4, so codes 4..20 map to rows 0..16. For example, lnldref 7 reads
        ' row 3 and reports "reference code 7".
        For lnldref = 4 To 20

            lcmessage = "No loan found for reference code " & lnldref
            ''validation for reference  value
            If (Not loUsrLDDetails.grvwldreference.GetRowCellValue(lnldref - 4, "ldrefvalue") Is Nothing) Then
                If (Not String.IsNullOrEmpty(loUsrLDDetails.grvwldreference.GetRowCellValue(lnldref - 4, "ldrefvalue").ToString.Trim)) Then

                    lcsql = String.Empty
                    lcsql = lcsql & "select  "
                    lcsql = lcsql & " ld_com_client_number from core_ldf_loan_details where ld_reference_number = '" & lcAction.Replace("'", "''") & "'"
                    lcsql = lcsql & " and ld_reference_code='" & loUsrLDDetails.grvwldreference.GetRowCellValue(lnldref - 4, "ldrefvalue").ToString.Trim.Replace("'", "''") & "'"
                    If gnEncrypt = 1 Then
                        gcSqlRandom = CStr(Rnd())
                        lcsql = lcsql & " -- " & gcSqlRandom
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Sql Query : " & lcsql)
                        lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                    End If
                    lcvalue = cladvancesearch.GetRecord(lcsql, gnEncrypt)

                    If lcvalue = "" Then
                        Dim lcmsg = DevExpress.XtraEditors.XtraMessageBox.Show(lcmessage & " " & lcAction, "Info")
                        Return False
                    End If
                End If
            End If
        Next
        Return True
    End Function

#End Region

#Region "Add remark row"
    ''' <summary>
    ''' Appends one new row for each distinct "code" value, with active "Yes", labelid "1" and empty
    ''' comments. For example, codes A, A, B add two rows, A and B. Because it loops over a copy,
    ''' its source stays fixed while dtdata grows.
    ''' </summary>
    Public Sub AddRemarkRow(ByRef dtdata As DataTable)
        Dim dtdatacopy As New DataTable
        dtdatacopy = dtdata.Copy

        For Each drRow As Object In dtdatacopy.Rows.Cast(Of Object).Select(Function(drEnity) CType(drEnity, DataRow)).Select(Function(drEnity) drEnity("code")).Distinct()
            Dim dr = dtdata.NewRow
            dr("code") = drRow.ToString()
            dr("active") = "Yes"
            dr("labelid") = "1"
            dr("ProspectMasterCode") = ""
            dr("comments") = String.Empty
            dtdata.Rows.Add(dr)
        Next

    End Sub
#End Region


    ''' <summary>
    ''' For each distinct code, it queries core_ProductProcessorEnhanceDtls for this client number
    ''' and code, and uses only the first row returned. Rows whose active is "Yes" get
    ''' loDescription, aliased as Comments. Other rows get the loDescription column numbered by
    ''' their labelid. Any exception goes to HandleError, and rows updated before it keep their new
    ''' comments.
    ''' </summary>
    Public Sub setMFlabelidentifier(ByRef dtdata As DataTable, ByRef mncomclientnumber As Integer)
        Try
            Dim lcwhere As String = ""
            Dim lcfiltername As String = ""
            Dim dtremark As DataTable
            Dim lcdetailtable As DataTable
            Dim dtdatacopy As New DataTable
            dtdatacopy = dtdata.Copy
            Dim lcparentcode = ""
            Dim lcchildcode = ""
            ' Codes come from a copy, so the rows in dtdata can be written while this sequence is
            ' enumerated.
            Dim lcCodes As IEnumerable(Of Object) = dtdatacopy.Rows.Cast(Of Object).Select(Function(drEnity) CType(drEnity, DataRow)).Select(Function(drEnity) drEnity("code")).Distinct()
            lcdetailtable = New DataTable
            For Each drRow As Object In lcCodes
                lcwhere = String.Empty
                lcwhere = lcwhere & " select "
                lcwhere = lcwhere & " loreferencecode as code,loreferencemasterecode as ProspectMasterCode,loDescription as Comments,core_ProductProcessorEnhanceDtls.* from core_ProductProcessorEnhanceDtls "
                ' The client number is an Integer and is joined to the query without quoting.
                lcwhere = lcwhere & " where lofundClientMasterEcode=" & mncomclientnumber
                lcwhere = lcwhere & " and loReferenceCode='" & drRow.ToString().Replace("'", "''") & "'"
                If gnEncrypt = 1 Then
                    gcSqlRandom = CStr(Rnd())
                    lcwhere = lcwhere & " -- " & gcSqlRandom
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Sql Query : " & lcwhere)
                    lcwhere = CCMService.Common.CommonCryptoEngine.EncryptSql(lcwhere, "<SQL_ENCRYPTION_KEY>")
                End If
                dtremark = GetTable(lcwhere, gcSrdbinstance, gcSrdbdatabase, gcSrdbuserid(0), lcfiltername, gnEncrypt)
                If Not dtremark Is Nothing Then
                    If dtremark.Rows.Count > 0 Then
                        ' Every row with this code is updated. Rows added by AddRemarkRow have
                        ' active "Yes", so they take the Comments column.
                        For rowinc As Integer = 0 To dtdata.Rows.Count() - 1
                            If (dtdata.Rows(rowinc)("code").ToString.Trim = drRow.ToString()) Then
                                ' Under Option Compare Text, "yes" or "YES" also match here.
                                If (dtdata.Rows(rowinc)("active").ToString.Trim = "Yes") Then
                                    dtdata.Rows(rowinc)("comments") = dtremark.Rows(0)("Comments")

                                Else
                                    Dim lnindex As Integer
                                    Dim lcnewfieldname As String
                                    ' The labelid text converts to Integer here. For example,
                                    ' labelid 3 reads column loDescription3.
                                    lnindex = dtdata.Rows(rowinc)("labelid").ToString.Trim
                                    lcnewfieldname = "loDescription" & lnindex
                                    dtdata.Rows(rowinc)("comments") = dtremark.Rows(0)(lcnewfieldname)

                                End If
                            End If
                        Next
                    End If

                    ' Each per-code result table is disposed once its comments are copied.
                    dtremark.Dispose()
                End If
            Next

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Turns on the column menu, filtering, the auto-filter row, multi-row selection and
    ''' incremental search, then best-fits the columns. Only columns that exist at call time get the
    ''' checked-list filter popup.
    ''' </summary>
    Public Sub SetCLmastGridFeatures(grvwmain As GridView)
        Try
            With grvwmain

                .OptionsMenu.EnableColumnMenu = True
                .OptionsCustomization.AllowFilter = True
                .OptionsView.ShowAutoFilterRow = True
                For gnloopvar As Integer = 0 To .Columns.Count - 1
                    .Columns(gnloopvar).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList
                Next

                .OptionsSelection.MultiSelect = True
                .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                .OptionsBehavior.AllowIncrementalSearch = True

                grvwmain.BestFitColumns()

            End With


        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Returns False when nothing is bound. Otherwise it copies the bound DataView to a table and
    ''' reports whether any row's pcFirmColName text equals pcFirm, ignoring case under Option
    ''' Compare Text.
    ''' </summary>
    Public Function IsFirmPresent(ByVal grCon As DevExpress.XtraGrid.GridControl, ByVal pcFirmColName As String, ByVal pcFirm As String) As Boolean

        If (grCon.DataSource Is Nothing) Then Return False
        Dim dt As DataTable = TryCast(grCon.DataSource, DataView).ToTable()
        Dim result = From myRow As DataRow In dt.Rows
                     Where myRow(pcFirmColName).ToString() = pcFirm
                     Select myRow

        Dim allRows As List(Of DataRow) = result.ToList()
        Return (allRows.Count > 0)

    End Function

    ''' <summary>
    ''' Merges the grid's current rows into dtToMerge, so a new query result also carries the rows
    ''' already shown. Grid columns missing from dtToMerge are ignored, and nothing happens when the
    ''' grid is unbound or empty.
    ''' </summary>
    Public Sub MergeData(gcCtrl As DevExpress.XtraGrid.GridControl, ByRef dtToMerge As DataTable)
        If (gcCtrl.DataSource IsNot Nothing) Then
            If (TryCast(gcCtrl.DataSource, DataView).ToTable().Rows.Count > 0) Then
                Dim dtgrid As DataTable = TryCast(gcCtrl.DataSource, DataView).ToTable()
                dtToMerge.Merge(dtgrid, True, MissingSchemaAction.Ignore)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grouping is always cleared. A new group is set only when cModulesAllowed contains "L", by
    ''' looking up the column under the upper-cased field name.
    ''' </summary>
    Public Sub SetGroupingByColumn(grcon As DevExpress.XtraGrid.GridControl, lcFieldName As String)
        Dim grview As GridView = TryCast(grcon.MainView, GridView)
        grview.ClearGrouping()
        If (Not cModulesAllowed.Contains("L")) Then Exit Sub

        grview.Columns(lcFieldName.ToUpper).GroupIndex = 1
        grview.ExpandAllGroups()
        grview.BestFitColumns()
        Call SetCLmastGridFeatures(grcon.DefaultView)

    End Sub

    ''' <summary>
    ''' Steps run in a fixed order. With AvoidDuplicateData, a pcFirm already in the grid returns
    ''' before any query. A Nothing or empty result leaves the grid's current data unchanged.
    ''' Otherwise the result, merged with the existing rows if asked, is bound, formatted, and its
    ''' "code" column is shown first.
    ''' </summary>
    Friend Sub LoadGridDetails(cTableOrSP As String,
                               ByRef cFilterStr As String,
                               grCon As DevExpress.XtraGrid.GridControl,
                               pcFirmColName As String,
                               Optional MergeDataWithExisting As Boolean = False,
                               Optional AvoidDuplicateData As Boolean = False,
                               Optional pcFirm As String = Nothing,
                               Optional pcEncrypt As String = Nothing)

        If (AvoidDuplicateData) Then
            Dim lcRowExists As Boolean = IsFirmPresent(grCon, pcFirmColName, pcFirm)
            If (lcRowExists = True) Then Return
        End If


        Dim dt As DataTable = GetTable(cTableOrSP, gcSrdbinstance, gcSrdbdatabase, gcSrdbuserid(0), cFilterStr, pcEncrypt)
        If (dt Is Nothing) Then Return


        If (dt.Rows.Count <= 0) Then
            Return
        End If

        If (MergeDataWithExisting = True) Then
            MergeData(grCon, dt)
        End If

        grCon.DataSource = dt.DefaultView

        ' Features are applied after binding, so the new columns exist when their filter mode is
        ' set.
        Call SetCLmastGridFeatures(grCon.DefaultView)

        Dim grview As GridView = TryCast(grCon.MainView, GridView)

        If (dt.Columns.Contains("code")) Then
            grview.Columns("code").VisibleIndex = 0
        End If
    End Sub
End Class
