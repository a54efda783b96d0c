' Partial form code that fills the lookup editors of the director grid view grVwkradirector from
' database queries, sets length, casing and mask rules on the form's KRA text editors, and empties
' the guarantor and POA KYC controls. LoadDirectorLookups runs five lookups one after another.
' Each one builds a query through cQueries, runs it through cDAL.GetDataTable with the shared
' cCommon connection values, binds any non-empty result to a repository lookup, and attaches that
' lookup to a grid column. After that it sets the limits on the text editors. The two clear
' methods only write empty strings into controls of this form, and they share no other state.
Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Everything runs inside one Try block, so an exception at any step skips every later lookup
    ''' and all the text-editor settings that follow.
    ''' </summary>
    Friend Sub LoadDirectorLookups()
        Try
            Dim Query As String
            ' This stays an empty string for every query, because it is reset to "" after each
            ' lookup so each GetDataTable call gets the same empty condition.
            Dim conditionsDirector As String = ""

            Dim dtList As New DataTable


            'Designation 
            Query = cQueries.getDesignation(cCommon.ZENSATROOnlineDbCode, 2, cCommon.ZENSATROOnlineMinNo)
            dtList = cDAL.GetDataTable(Query, cCommon.ConnectionString, cCommon.HOSTNAME, cCommon.USERNAME(0), conditionsDirector, cCommon.ZENSATROOnlineMinNo)
            ' If the query returns Nothing or zero rows, the editor and the column keep whatever
            ' they had before.
            If Not dtList Is Nothing AndAlso dtList.Rows.Count > 0 Then
                With RepolkpKraDesignation
                    ' Setting the source to Nothing first detaches the old view before the new one
                    ' is assigned, so a repeat call rebinds to the freshly loaded table.
                    .DataSource = Nothing
                    .DataSource = dtList.DefaultView
                    ' Display and value members name the same column here, so the grid cell stores
                    ' exactly the text the user picks.
                    .DisplayMember = cStrings.GetString(1444510)
                    .ValueMember = cStrings.GetString(1444510)
                    .AutoHeight = False
                    .ImmediatePopup = True
                    ' Pressing Space closes the open popup, and ImmediatePopup opens it as soon as
                    ' the user starts typing.
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .NullText = ""
                End With

                ' The grid column is looked up under the same string id as the lookup's member, so
                ' the column and the lookup field must share that name.
                grVwkradirector.Columns(cStrings.GetString(1444510)).ColumnEdit = RepolkpKraDesignation

            End If
            ' The reference is dropped before the next query reuses the variable.
            dtList = Nothing
            conditionsDirector = ""
            'Political Connection 
            Query = cQueries.getpoliticalconn(cCommon.ZENSATROOnlineDbCode, 2, cCommon.ZENSATROOnlineMinNo)
            dtList = cDAL.GetDataTable(Query, cCommon.ConnectionString, cCommon.HOSTNAME, cCommon.USERNAME(0), conditionsDirector, cCommon.ZENSATROOnlineMinNo)
            ' The nested Ifs behave the same as the AndAlso test used for the designation lookup.
            If Not dtList Is Nothing Then
                If dtList.Rows.Count > 0 Then
                    With repolpkraPoliticalConn
                        .DataSource = Nothing
                        .DataSource = dtList.DefaultView
                        .DisplayMember = cStrings.GetString(1444605)
                        .ValueMember = cStrings.GetString(1444605)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With

                    grVwkradirector.Columns(cStrings.GetString(1444605)).ColumnEdit = repolpkraPoliticalConn

                End If
            End If
            dtList = Nothing
            conditionsDirector = ""
            'PAN Exempted 
            Query = cQueries.getPanexempted(cCommon.ZENSATROOnlineDbCode, 3, cCommon.ZENSATROOnlineMinNo)
            dtList = cDAL.GetDataTable(Query, cCommon.ConnectionString, cCommon.HOSTNAME, cCommon.USERNAME(0), conditionsDirector, cCommon.ZENSATROOnlineMinNo)
            If Not dtList Is Nothing Then
                If dtList.Rows.Count > 0 Then
                    With RepolkpKraPanexempted
                        .DataSource = Nothing
                        .DataSource = dtList.DefaultView
                        ' Unlike the two lookups above, the display and value members differ here,
                        ' so the cell stores the value column while it shows the display column.
                        .DisplayMember = cStrings.GetString(5154028)
                        .ValueMember = cStrings.GetString(5154005)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        ' An empty cell shows a text from cStrings rather than a blank.
                        .NullText = cStrings.GetString(5403)
                    End With

                    ' The column id differs from both member ids, so the column that holds the
                    ' value does not share the lookup field's name.
                    grVwkradirector.Columns(cStrings.GetString(1444779)).ColumnEdit = RepolkpKraPanexempted

                End If
            End If
            dtList = Nothing
            conditionsDirector = ""


            'Country Lookup
            Query = cQueries.getCountryLookup(cCommon.ZENSATROOnlineDbCode, 6, cCommon.ZENSATROOnlineMinNo)
            dtList = cDAL.GetDataTable(Query, cCommon.ConnectionString, cCommon.HOSTNAME, cCommon.USERNAME(0), conditionsDirector, cCommon.ZENSATROOnlineMinNo)
            If Not dtList Is Nothing Then

                If dtList.Rows.Count > 0 Then
                    With RepolkpKraCountryCode
                        .DataSource = Nothing
                        .DataSource = dtList.DefaultView
                        .DisplayMember = cStrings.GetString(1886699)
                        .ValueMember = cStrings.GetString(1886699)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With

                    ' The column id differs from the lookup's member id, even though the same
                    ' member is used for display and value.
                    grVwkradirector.Columns(cStrings.GetString(1445232)).ColumnEdit = RepolkpKraCountryCode

                End If
            End If
            dtList = Nothing
            conditionsDirector = ""
            'State Lookup
            Query = cQueries.getStateLookup(cCommon.ZENSATROOnlineDbCode, 7, "", cCommon.ZENSATROOnlineMinNo)
            dtList = cDAL.GetDataTable(Query, cCommon.ConnectionString, cCommon.HOSTNAME, cCommon.USERNAME(0), conditionsDirector, cCommon.ZENSATROOnlineMinNo)
            If Not dtList Is Nothing Then

                If dtList.Rows.Count > 0 Then
                    With RepolkpKraState
                        .DataSource = Nothing
                        .DataSource = dtList.DefaultView
                        ' Display and value differ, so the cell keeps the value-member field while
                        ' the list shows the display-member field.
                        .DisplayMember = cStrings.GetString(5153671)
                        .ValueMember = cStrings.GetString(5153652)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With

                    grVwkradirector.Columns(cStrings.GetString(1445119)).ColumnEdit = RepolkpKraState

                End If
            End If

            ' From here on the text editors are configured whether or not any of the lookups above
            ' loaded rows.
            repotxtkraentityname.Name = cStrings.GetString(1445951)
            repotxtkraentityname.CharacterCasing = CharacterCasing.Upper
            repotxtkraentityname.MaxLength = 100

            ' The PAN editor takes at most 10 characters, forced to upper case and checked against
            ' a regular-expression mask taken from cStrings.
            txtKraCorpPanNo.CharacterCasing = CharacterCasing.Upper
            txtKraCorpPanNo.MaxLength = 10
            txtKraCorpPanNo.Name = cStrings.GetString(2412273)
            ' With AutoComplete off, the regex mask does not fill in characters on its own, and
            ' the user must type every character.
            txtKraCorpPanNo.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
            txtKraCorpPanNo.Mask.EditMask = cStrings.GetString(1248916)
            txtKraCorpPanNo.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx

            ' The id editor has no mask type, so MaxLength of 12 is its only length rule. The
            ' Numeric EditFormat only sets how the value is formatted while editing.
            repotxtkraidno.MaxLength = 12
            repotxtkraidno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkraidno.Name = cStrings.GetString(2412300)

            repotxtkraRelId.MaxLength = 16
            ' repo_kyc_nu accepts at most two characters.
            repo_kyc_nu.MaxLength = 2
            repo_kyc_nu.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' All three address lines share the same rule of 36 characters in upper case.
            repotxtkraaddressline1.MaxLength = 36
            repotxtkraaddressline1.CharacterCasing = CharacterCasing.Upper
            repotxtkraaddressline1.Name = cStrings.GetString(2412327)


            repotxtkraaddressline2.MaxLength = 36
            repotxtkraaddressline2.CharacterCasing = CharacterCasing.Upper
            repotxtkraaddressline2.Name = cStrings.GetString(2412356)


            repotxtkraaddressline3.MaxLength = 36
            repotxtkraaddressline3.CharacterCasing = CharacterCasing.Upper
            repotxtkraaddressline3.Name = cStrings.GetString(2412385)

            ' City has the same 36-character limit as the address lines but no casing rule, so its
            ' text is kept as typed.
            repotxtkracity.MaxLength = 36
            repotxtkracity.Name = cStrings.GetString(2412414)

            ' The pin code is capped at 6 characters and forced to upper case.
            repotxtkraPinCode.MaxLength = 6
            repotxtkraPinCode.CharacterCasing = CharacterCasing.Upper
            repotxtkraPinCode.Name = cStrings.GetString(2412441)


            repotxtkraothersdescription.MaxLength = 75
            repotxtkraothersdescription.CharacterCasing = CharacterCasing.Upper
            repotxtkraothersdescription.Name = cStrings.GetString(2412470)

            repotxtkradesignation.MaxLength = 20
            repotxtkradesignation.CharacterCasing = CharacterCasing.Upper
            repotxtkradesignation.Name = cStrings.GetString(2412511)

            ' The mobile editor allows 25 characters, with upper casing and a Numeric edit format
            ' but no mask.
            repotxtkramobileno.MaxLength = 25
            repotxtkramobileno.CharacterCasing = CharacterCasing.Upper
            repotxtkramobileno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkramobileno.Name = cStrings.GetString(2412554)


            ' Email is forced to lower case and checked against a regex mask from cStrings, again
            ' with AutoComplete off.
            repotxtkraemailid.MaxLength = 50
            repotxtkraemailid.CharacterCasing = CharacterCasing.Lower
            repotxtkraemailid.Name = cStrings.GetString(2412591)
            repotxtkraemailid.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
            repotxtkraemailid.Mask.EditMask = cStrings.GetString(1242153)
            repotxtkraemailid.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx

            ' The name-as-per-PAN field allows the longest input on this form, 135 characters.
            repotxtkranameasperpan.MaxLength = 135
            repotxtkranameasperpan.CharacterCasing = CharacterCasing.Upper
            repotxtkranameasperpan.Name = cStrings.GetString(2412626)

            repotxtkraeid.MaxLength = 30
            repotxtkraeid.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkraeid.Name = cStrings.GetString(2412671)

        Catch ex As Exception
            ' Errors here are passed to HandleError with Nothing, whereas both clear methods below
            ' pass Me.
            cCommon.HandleError(ex, Nothing)
        End Try
    End Sub

#Region "Holder"


#End Region
    ''' <summary>
    ''' Each guarantor lookup is cleared as a pair: EditValue first, then Text. Plain text and date
    ''' editors get only Text cleared.
    ''' </summary>
    Private Sub ClearGuarantorKycFields()
        Try

            'guarantore
            leckgurkraAcHolderTypeFlag.EditValue = ""
            leckgurkraAcHolderTypeFlag.Text = ""


            leckgurAcHolderType.EditValue = ""
            leckgurAcHolderType.Text = ""
            leckgurAcTypeCentralKyc.EditValue = ""
            leckgurAcTypeCentralKyc.Text = ""
            leckgurprefix.EditValue = ""
            leckgurprefix.Text = ""
            leckgurCountryofIncorporation.EditValue = ""
            leckgurCountryofIncorporation.Text = ""
            leckgurCountryofResidence.EditValue = ""
            leckgurCountryofResidence.Text = ""
            leckgurCorrAddressType.EditValue = ""
            leckgurCorrAddressType.Text = ""
            leckgurPermanentAddressType.EditValue = ""
            leckgurPermanentAddressType.Text = ""
            legurckycidproof.EditValue = ""
            legurckycidproof.Text = ""
            leckgurIdentificationType.EditValue = ""
            leckgurIdentificationType.Text = ""
            ' The tax id box is a text editor, so clearing Text alone is enough.
            ctxtckgurTaxIdNumber.Text = ""


            leckgurTINIssuingCountry.EditValue = ""
            leckgurTINIssuingCountry.Text = ""

            leckgurRiskCategory.EditValue = ""
            leckgurRiskCategory.Text = ""


            ctxtckgurIPVBranch.Text = ""
            ctxtckgurIPVEMPCode.Text = ""
            ' The declaration date editor is cleared through its Text, with no EditValue reset.
            ddpckgurkycDeclarationDate.Text = ""
            ctxtckgurDeclarationplace.Text = ""

            ctxtckgurGenmothername.Text = ""
            leckgurFatherSpouseFlag.EditValue = ""
            leckgurFatherSpouseFlag.Text = ""
            leckgurFatherSpousePrefix.EditValue = ""
            leckgurFatherSpousePrefix.Text = ""
            ctxtckgurkrafathername.Text = ""

        Catch ex As Exception
            cCommon.HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the same set of KYC fields as ClearGuarantorKycFields, one for one, but for the POA
    ''' controls. It resets every lookup's EditValue in one pass and then every Text in a second
    ''' pass.
    ''' </summary>
    Private Sub ClearPoaKycFields()
        Try

            'Pom
            leckpoakraAcHolderTypeFlag.EditValue = ""
            leckpoaAcHolderType.EditValue = ""
            leckpoaAcTypeCentralKyc.EditValue = ""
            leckpoaprefix.EditValue = ""
            leckpoaCountryofIncorporation.EditValue = ""
            leckpoaCountryofResidence.EditValue = ""
            leckpoaCorrAddressType.EditValue = ""
            leckpoaPermanentAddressType.EditValue = ""
            lepoackycidproof.EditValue = ""
            leckpoaIdentificationType.EditValue = ""
            leckpoaTINIssuingCountry.EditValue = ""
            leckpoaRiskCategory.EditValue = ""
            leckpoaFatherSpouseFlag.EditValue = ""
            leckpoaFatherSpousePrefix.EditValue = ""

            ' The second pass clears the Text of each lookup whose EditValue was reset above, in
            ' the same order.
            leckpoakraAcHolderTypeFlag.Text = ""
            leckpoaAcHolderType.Text = ""
            leckpoaAcTypeCentralKyc.Text = ""
            leckpoaprefix.Text = ""
            leckpoaCountryofIncorporation.Text = ""
            leckpoaCountryofResidence.Text = ""
            leckpoaCorrAddressType.Text = ""
            leckpoaPermanentAddressType.Text = ""
            lepoackycidproof.Text = ""
            leckpoaIdentificationType.Text = ""
            leckpoaTINIssuingCountry.Text = ""
            leckpoaRiskCategory.Text = ""

            leckpoaFatherSpouseFlag.Text = ""
            leckpoaFatherSpousePrefix.Text = ""
            ' Plain text and date editors are cleared only through Text, as in the guarantor
            ' method.
            ctxtckpoaTaxIdNumber.Text = ""
            ctxtckpoaIPVBranch.Text = ""
            ctxtckpoaIPVEMPCode.Text = ""
            ddpckpoakycDeclarationDate.Text = ""
            ctxtckpoaDeclarationplace.Text = ""
            ctxtckpoaGenmothername.Text = ""
            ctxtckpoakrafathername.Text = ""

        Catch ex As Exception
            cCommon.HandleError(ex, Me)
        End Try
    End Sub

End Class
