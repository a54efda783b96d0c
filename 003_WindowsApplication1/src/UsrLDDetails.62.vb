' Fills three DevExpress lookup editors on the UsrLDDetails control from database tables, enables
' one field depending on whether the cash margin account is filled, and copies the nominee name
' into depository detail controls. Each lookup handler builds its SQL and, when gs_LIVE_FLG is 1,
' appends a random token, logs the text and encrypts it before goDataAccess.gf_DataTable runs it.
' Any exception goes to gp_WriteToServer. The nominee handler reads the shared p_Depotparticipant,
' gp_Branch and g_Party_Regulatory_Info, and writes into gp_UsrDepository's CDSL and NSDL child
' controls. Option Compare Text makes the branch and regulatory string comparisons here
' case-insensitive.
Option Compare Text

#Region " Namespace "
#Region " Imports "

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports TORVEDOR
Imports TORVEDOR.clsLDAccount
Imports System.ComponentModel
Imports System.Security.Cryptography

#End Region

#Region " Class "
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Event Handlers "

    ''' <summary>
    ''' Binds the AML category lookup the first time its handle is created with no DataSource. The
    ''' editor's value is the category id.
    ''' </summary>
    Private Sub leldamlcategory_HandleCreated(sender As Object, e As EventArgs) Handles leldamlcategory.HandleCreated
        Dim ls_sql As String = String.Empty
        Dim ls_QuoteId As String = String.Empty
        Try

            With leldamlcategory

                If .Properties.DataSource Is Nothing Then
                    ' The || operator joins the category code and name into one source_category
                    ' column. Only rows with vama_Status '1' are loaded.
                    ls_sql = "select iaml source_aml_id,caml|| vama_name source_category from aml_categories where vama_Status='1'"

                    If gs_LIVE_FLG = 1 Then
                        ' gs_RndTokenId is shared state, and every live-mode lookup overwrites it.
                        ' Rnd returns a value in [0, 1), so CStr gives text such as "0.7055475".
                        gs_RndTokenId = CStr(Rnd())
                        ls_sql = ls_sql & "TOKENID=" & gs_RndTokenId
                        Logger.WriteLog(LogCategory.ClientLevel, "aml_categories  : " & ls_sql)
                        ls_sql = CommonCryptoEngine.EncryptSql(ls_sql, "YOUR_SQL_QUERY_KEY")
                    End If
                    ' If gf_DataTable throws, DataSource stays Nothing, so the next handle
                    ' creation runs the query again.
                    .Properties.DataSource = goDataAccess.gf_DataTable(ls_sql, go_LDDBConn, gi_DBType, ga_PortNo(0), ls_QuoteId, gs_LIVE_FLG).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' With AutoComplete search and ShowDropDown.Never, typed text is completed in
                    ' place and the popup does not open while typing.
                    .Properties.ShowDropDown = ShowDropDown.Never

                    ' The single visible column shows the id field. source_category is used only
                    ' as its caption.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("source_aml_id", 20, "source_category"))

                    ' DisplayMember and ValueMember are the same field, so the edit box shows the
                    ' id that is also the stored value.
                    .Properties.DisplayMember = "source_aml_id"
                    .Properties.ValueMember = "source_aml_id"
                End If
            End With
        Catch ex As Exception
            gp_WriteToServer(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Validating runs as focus leaves the box. An entry that is blank or only spaces disables the
    ''' span-margin posting field, and any other text enables it. e.Cancel is never set, so focus is
    ''' never held.
    ''' </summary>
    Private Sub ctxtldcashmarginaccount_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldcashmarginaccount.Validating
        If ctxtldcashmarginaccount.Text.ToString.Trim() <> "" Then
            ctxtldpostspanmargintomarginac.Enabled = True
        Else
            ctxtldpostspanmargintomarginac.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the nominee name into the depository tab chosen by p_Depotparticipant: 2 or 3 for
    ''' CDSL fields only, 4 or 5 for NSDL only, and 6 or 7 for both. The copy happens only for the
    ''' CEML or HSL branch. A blank or all-space name changes nothing.
    ''' </summary>
    Private Sub ctxtldnomineename_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineename.Validated
        If ctxtldnomineename.Text.ToString.Trim() = "" Then

        Else
            Select Case p_Depotparticipant
                Case 2, 3
                    If gp_Branch = "CEML" Or gp_Branch = "HSL" Then
                        ' Split keeps empty parts, so "A  B" with two spaces yields three parts:
                        ' first A, an empty middle, last B. The count is at least 1 because the
                        ' text is not blank.
                        Dim SplitStr As String() = Split(ctxtldnomineename.Text, " ", -1, CompareMethod.Text)
                        If SplitStr.Count = 1 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = ""
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = ""
                        End If
                        If SplitStr.Count = 2 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = ""
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = SplitStr(1).ToString
                        End If
                        If SplitStr.Count = 3 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = SplitStr(1).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = SplitStr(2).ToString
                        End If
                        ' With more than three parts, the third and later parts are joined into
                        ' the last name. For example, "A B C D E" gives first A, middle B, last
                        ' "C D E".
                        If SplitStr.Count > 3 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = SplitStr(1).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = String.Join(" ", SplitStr, 2, SplitStr.Count - 2)
                        End If
                    End If
                Case 4, 5
                    ' NSDL holds the nominee as one name field, so the full text is copied without
                    ' splitting.
                    If gp_Branch = "CEML" Or gp_Branch = "HSL" Then gp_UsrDepository.loUsrNSDLDetails.ctxtnsdlnomineename.Text = ctxtldnomineename.Text
                Case 6, 7
                    If gp_Branch = "CEML" Or gp_Branch = "HSL" Then
                        Dim SplitStr As String() = Split(ctxtldnomineename.Text, " ", -1, CompareMethod.Text)
                        If SplitStr.Count = 1 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = ""
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = ""
                        End If
                        If SplitStr.Count = 2 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = ""
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = SplitStr(1).ToString
                        End If
                        If SplitStr.Count = 3 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = SplitStr(1).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = SplitStr(2).ToString
                        End If
                        If SplitStr.Count > 3 Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = SplitStr(0).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = SplitStr(1).ToString
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineelastname.Text = String.Join(" ", SplitStr, 2, SplitStr.Count - 2)
                        End If
                        ' Both CDSL and NSDL participants get the name: split for CDSL and whole
                        ' for NSDL.
                        gp_UsrDepository.loUsrNSDLDetails.ctxtnsdlnomineename.Text = ctxtldnomineename.Text
                    End If
                Case Else
            End Select

            ' This block runs after the split above. For HSL with this regulatory value, the CDSL
            ' first-name field ends up holding the whole nominee text, while the middle and last
            ' names keep the split parts. Index 16 of g_Party_Regulatory_Info is compared
            ' case-insensitively.
            If g_Party_Regulatory_Info(16) = "MTF-(Fortune4 Not Done)" Then
                Select Case p_Depotparticipant
                    Case 2, 3
                        If gp_Branch = "HSL" Then gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = ctxtldnomineename.Text
                    Case 4, 5
                        If gp_Branch = "HSL" Then gp_UsrDepository.loUsrNSDLDetails.ctxtnsdlnomineename.Text = ctxtldnomineename.Text
                    Case 6, 7
                        If gp_Branch = "HSL" Then
                            gp_UsrDepository.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = ctxtldnomineename.Text
                            gp_UsrDepository.loUsrNSDLDetails.ctxtnsdlnomineename.Text = ctxtldnomineename.Text
                        End If
                    Case Else
                End Select

            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the party relation lookup the same way as the AML category lookup. Only rows with
    ''' cprtyr_status 1 are loaded, and the relation id is both shown and stored.
    ''' </summary>
    Private Sub leldmasterpanrelation_HandleCreated(sender As Object, e As EventArgs) Handles leldmasterpanrelation.HandleCreated
        Dim ls_sql As String = String.Empty
        Dim ls_QuoteId As String = String.Empty
        Try

            With leldmasterpanrelation

                If .Properties.DataSource Is Nothing Then
                    ls_sql = "select iprtyr_id source_pan_relation_id,cprtyr_code source_pan_relation_code from party_relation where  cprtyr_status=1 "

                    If gs_LIVE_FLG = 1 Then
                        gs_RndTokenId = CStr(Rnd())
                        ls_sql = ls_sql & "TOKENID=" & gs_RndTokenId
                        Logger.WriteLog(LogCategory.ClientLevel, "aml_categories  : " & ls_sql)
                        ls_sql = CommonCryptoEngine.EncryptSql(ls_sql, "YOUR_SQL_QUERY_KEY")
                    End If
                    .Properties.DataSource = goDataAccess.gf_DataTable(ls_sql, go_LDDBConn, gi_DBType, ga_PortNo(0), ls_QuoteId, gs_LIVE_FLG).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never

                    ' The visible column shows the relation id under the caption
                    ' source_pan_relation_code.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("source_pan_relation_id", 20, "source_pan_relation_code"))

                    .Properties.DisplayMember = "source_pan_relation_id"
                    .Properties.ValueMember = "source_pan_relation_id"
                End If
            End With
        Catch ex As Exception
            gp_WriteToServer(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the domicile lookup to active countries. Unlike the other lookups, it shows and stores
    ''' the country name, not icou_code.
    ''' </summary>
    Private Sub leldDomicile_HandleCreated(sender As Object, e As EventArgs) Handles leldDomicile.HandleCreated
        Dim ls_sql As String = String.Empty
        Dim ls_QuoteId As String = String.Empty
        Try

            With leldDomicile

                ' The DataSource check keeps a recreated handle from querying the countries
                ' again or adding a second column.
                If .Properties.DataSource Is Nothing Then
                    ' ls_sql starts empty, so &= here acts as a plain assignment.
                    ls_sql &= "select icou_code,vcou_name FROM countries where vcou_status='1'"
                    If gs_LIVE_FLG = 1 Then
                        gs_RndTokenId = CStr(Rnd())
                        ls_sql = ls_sql & "TOKENID=" & gs_RndTokenId
                        Logger.WriteLog(LogCategory.ClientLevel, "aml_categories  : " & ls_sql)
                        ls_sql = CommonCryptoEngine.EncryptSql(ls_sql, "YOUR_SQL_QUERY_KEY")
                    End If
                    .Properties.DataSource = goDataAccess.gf_DataTable(ls_sql, go_LDDBConn, gi_DBType, ga_PortNo(0), ls_QuoteId, gs_LIVE_FLG).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never

                    ' Name is used for the field, the caption, the display member and the value
                    ' member, so the editor's value is the country name text.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("vcou_name", 20, "vcou_name"))


                    .Properties.DisplayMember = "vcou_name"
                    .Properties.ValueMember = "vcou_name"

                End If
            End With
        Catch ex As Exception
            ' Errors are only reported. The editor stays unbound until its handle is created
            ' again.
            gp_WriteToServer(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
#End Region
#End Region
