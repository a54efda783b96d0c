' Supplies language-dependent captions and SQL text for a job display form, and drives its firm
' pick-list, browse dialog and search dialog. LangText and SelectByLanguage choose between two
' alternative values using the shared LanguageSettings flags, and most captions and queries below
' pass through one of them. The helper keeps the frmDisplayJobBrok given to its constructor, and
' the list-fill, browse and search routines read controls or call methods on that form. Browse and
' search finish the same way: the dialog's tab-separated return string is split, its second part
' is quoted into a WHERE clause on CompanyTable.ID, and that clause goes to the form's FindIndex
' together with the first part.
Option Compare Text
Imports WindowsApplication1
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports TORVEDOR.PublicClass
Imports TORVEDOR.gloCCM
Namespace Global.A
Friend Class SupplierBrokHelper
    ''' <summary>
    ''' Set once by the constructor. FillFirmList, BrowseSupplier and SearchSupplier use it without
    ''' a null check, so the helper must be built with a live form.
    ''' </summary>
    Private ownerForm As frmDisplayJobBrok
    Public Sub New(ByVal displayForm As frmDisplayJobBrok)
        ownerForm = displayForm
    End Sub
    ''' <summary>
    ''' Returns firstText only when multi-language mode is on and the reverse flag is off. Every
    ''' other combination falls to SelectByLanguage; for example, with multi-language off and an
    ''' empty CurrentLanguage the result is firstText.
    ''' </summary>
    Public Function LangText(ByVal firstText As Object, ByVal secondText As Object) As Object
        If LanguageSettings.IsMultiLanguage Then
            If LanguageSettings.IsReverseLanguage Then 'if reverse language
                Return SelectByLanguage(firstText, secondText)
            Else
                Return firstText
            End If
        Else
            Return SelectByLanguage(firstText, secondText)
        End If
    End Function
    ''' <summary>
    ''' Option Compare Text makes these comparisons case-insensitive. An empty CurrentLanguage
    ''' yields firstText. Any other setting yields secondText.
    ''' </summary>
    Public Function SelectByLanguage(ByVal firstText As Object, ByVal secondText As Object) As Object
        Dim result As Object
        ' Besides the empty string, one fixed non-empty language value also selects firstText. Or
        ' evaluates both comparisons every time.
        If (LanguageSettings.CurrentLanguage = "") Or _
                (LanguageSettings.CurrentLanguage = "تعديل") Then
            result = firstText
        Else
            result = secondText
        End If
        Return result
    End Function
    Public Function GetPiecesText() As String
        Return CType(LangText("ثقبة", "عدد القطع"), String)
    End Function
    Public Function GetTypeText(Optional ByVal kind As Integer = 2) As String
        If kind.Equals(3) Then
            Return CType(LangText("نوع المواد", "Material"), String)
        Else
            Return CType(LangText("نوع الشركة", "Supplier Type"), String)
        End If
    End Function
    ''' <summary>
    ''' Without firstValue, the fixed caption is returned and LangText is skipped. Otherwise both
    ''' values are spliced in, so with secondValue "A" and firstValue "B" the second choice reads
    ''' "Choose Spec,Pack,No.A,BAdd".
    ''' </summary>
    Public Function GetChooseCaption(Optional ByVal firstValue As String = Nothing, Optional ByVal secondValue As String = Nothing) As String
        Dim caption
        If firstValue Is Nothing Then
            caption = "إختر البند و/أو الكرتون و/أو الرقم المسلسل"
        Else
            caption = CType(LangText("إختر البند و/أو الكرتون و/أو الرقم المسلسل" & _
                                     "" & secondValue & "," & firstValue & "إضافة", _
                                     "Choose Spec,Pack,No." & secondValue & "," & firstValue & "Add"), String)
        End If
        Return CType(caption, String)
    End Function

    Sub FillFirmList()
        Dim FillDNQuery As Object
        FillDNQuery = SelectByLanguage("Select id,FirmName from dbo.FirmName Where FirmType = 1 order by FirmName ", _
                                       "Select id,FirmName from dbo.FirmName Where FirmType = 1 order by FirmName ")
        ' Both language choices are identical, so this query does not vary by language. UNION
        ' merges firm rows of types 1 and 3 and drops duplicate id/name pairs, and the outer
        ' SELECT sorts the merged set by FirmName.
        FillDNQuery = SelectByLanguage(" select id,FirmName from (Select id,FirmName from dbo.FirmName Where FirmType = 1 " + _
            "union " + _
        "select id,FirmName from dbo.FirmName where FirmType in (3) ) as t order by FirmName ", _
                                                     "select id,FirmName from (Select id,FirmName from dbo.FirmName Where FirmType = 1 " + _
                                                       "union " + _
                                                   "select id,FirmName from dbo.FirmName where FirmType in (3) ) as t order by FirmName ")
        ' The query goes to the owner form with "ID" as the key column and the form's
        ' chkCboEditFirmNo control as the target.
        ownerForm.FillDNFillDisplay(FillDNQuery,
                   New String() {"ID"},
                   ownerForm.chkCboEditFirmNo, Nothing)
    End Sub
    Sub BrowseSupplier()
        Dim strQ As String
        ' The browse query is built by joining the type caption for kind 2 with the pieces
        ' caption.
        strQ = GetTypeText(2) & GetPiecesText()
        Dim oForm As New FrmCommonBrowse
        With oForm
            .pcBrowFormCap = "إختر البند و/أو الكرتون و/أو الرقم المسلسل " & ownerForm.Text
            .pcColWidth = "20%,15%,65%"
            .pcBrowQuery = strQ
            ' Column captions for the browse dialog are joined with tab characters, one per
            ' column.
            .pcBrowseInputString = LangText("Firm", "شركة") & _
                                    Chr(9) & _
                                    LangText("Specification", "الاسم,المعرف") & _
                                    Chr(9) & _
                                    LangText("No.", "رقم مسلسل") & _
                                    Chr(9) & _
                                    LangText("'Material.", "'Material.")
            .mbmultivalue = True
            .ShowDialog(ownerForm)
            ' A Nothing return string ends the routine without searching.
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        Dim strt As String(), sFind As String
        strt = Split(oForm.pcBrowRetString, Chr(9), , vbTextCompare)
        ' At least two tab-separated parts are needed. Part 1 has each single quote doubled before
        ' it goes into the literal, so O'B becomes 'O''B', and part 0 is passed alongside the
        ' clause.
        If strt.Count > 1 Then
            sFind = " Where CompanyTable.ID = '" & Replace(strt(1), "'", "''") & "'"
            ownerForm.FindIndex(sFind, strt(0), True, _
            False)
        End If
    End Sub
    Sub SearchSupplier()
        Dim searchQuery As Object
        ' Both alternatives select the same columns; the second gives them the Firm,
        ' Specification, No., Pack and Carton aliases.
        searchQuery = LangText("Select CompanyTable.ID," & _
                            " CompanyTable.FirmID,FirmName.FirmName," & _
                             "CompanyTable.DesignerDescID,DesignerDescTable.DesignerDesc," & _
                             "CompanyTable.FirmSN," & _
                             "CompanyTable.Pack1,CompanyTable.Pack1Carton," & _
                             "CompanyTable.Pack2,CompanyTable.Pack2Carton," & _
                             "CompanyTable.Pack3,CompanyTable.Pack3Carton" & _
                    " From CompanyTable inner join FirmName on CompanyTable.FirmID = FirmName.ID " + _
                    " inner join DesignerDescTable on CompanyTable.DesignerDescID  = DesignerDescTable.ID ", _
                   "Select CompanyTable.ID," & _
                                   " CompanyTable.FirmID,Firm = FirmName.FirmName," & _
                                    "CompanyTable.DesignerDescID,Specification = DesignerDescTable.DesignerDesc," & _
                                     "No. = CompanyTable.FirmSN," & _
                                     "Pack1 = CompanyTable.Pack1,Carton1 = CompanyTable.Pack1Carton," & _
                                    "Pack2 = CompanyTable.Pack2,Carton2 = CompanyTable.Pack2Carton," & _
                                    "Pack3 = CompanyTable.Pack3,Carton3 = CompanyTable.Pack3Carton" & _
                            " From CompanyTable inner join FirmName on CompanyTable.FirmID = FirmName.ID " + _
                            " inner join DesignerDescTable on CompanyTable.DesignerDescID  = DesignerDescTable.ID ")
        Dim searchForm As New frmCommonSearch
        searchForm.pcSearchFormCap = "إختر البند و/أو الكرتون و/أو الرقم المسلسل " & ownerForm.Text
        With searchForm
            .pcColWidth = "20%,15%,65%"
            .Height = 348
            .Width = 1000
            .SearchSQL = searchQuery
            .OrderBy = ownerForm.GetOrderBy
            ' Entries are separated by tabs, and each pairs the CompanyTable.ID field name with a
            ' caption after a comma.
            .SearchFiledsList = "CompanyTable.ID" & "," & _
                                LangText("Firm", "شركة") & Chr(9) & _
                                "CompanyTable.ID" & "," & _
                                LangText("Specification", "تعريف") & Chr(9) & _
                                "CompanyTable.ID" & "," & _
                                LangText("No.", "رقم مسلسل") & Chr(9) & _
                                "CompanyTable.ID" & "," & _
                                "Type =" & _
                                LangText("'Material.", "'Material.") & _
                                "CompanyTable.FirmID"
            Dim tmp As DialogResult = .ShowDialog(ownerForm)
        End With
        ' The return string is read whatever the dialog result. An empty or Nothing string splits
        ' into a single empty element, so the Count check skips the search; otherwise the ID is
        ' quoted as in BrowseSupplier.
        Dim ret As String() = Split(searchForm.pcSearchRetString, Chr(9), , CompareMethod.Text)
        If ret.Count > 1 Then
            ownerForm.FindIndex(String.Format(" Where CompanyTable.ID = '{0}'", Replace(ret(1), "'", "''")), ret(0), True, False)
        End If
    End Sub
End Class
End Namespace
