' These handlers fill DevExpress lookup editors with ID and Description pairs taken from
' Product_Features for the current gproduct, at the moment each editor's window handle is created.
' Each builds a SQL string; when gProductType is 1 it appends a trailer holding a random value,
' logs the plain query, encrypts it, and then passes it to GetComboData with the shared connection
' globals. The returned DefaultView becomes the data source, and the columns are set up so that
' Description is shown and ID is the stored value. Three of the four handlers stop early if a data
' source already exists, while the state handler reloads on every call and may then call
' setkrastate on the client master form. Option Compare Text makes the string tests below, such as
' gExchange <> "" and Text.Trim = "", case-insensitive.
Option Compare Text

Imports DevExpress.Tutorials
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves six editors, so sender is typed Object and every sender.Properties access
    ''' is resolved at run time; a sender without those members raises inside the Try and ends in
    ''' HandleError.
    ''' </summary>
    Private Sub lefhkrapanID_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkrapanID.HandleCreated, lefhckycidproof.HandleCreated, leshckycidproof.HandleCreated, lethckycidproof.HandleCreated, lepoackycidproof.HandleCreated, legurckycidproof.HandleCreated
        Dim sSQL As String = ""
        Dim sSqlErr As String = ""
        Try
            ' Without this guard, a recreated handle would query again and add the ID and
            ' Description columns a second time.
            If Not sender.Properties.DataSource Is Nothing Then Exit Sub
            sSQL = "Select prf_id ID,prf_desc Description from Product_Features where prf_prd_code = '" & gproduct & "' AND prf_module='I'"

            If gProductType = 1 Then
                ' Rnd returns a value in [0, 1). It goes into a new line starting with "----",
                ' which SQL reads as a comment, so the random value tags the query text without
                ' changing its result.
                gRandomValue = Rnd()
                sSQL += vbCrLf & "----Error log by User :" & " And Rnd() value : " & gRandomValue
                CCMService.Common.Logger.WriteLog(LogCategory.Debug, "UsrKRADetails : FillProductFeatures :  " & sSQL)
                ' Logging happens before encryption, so the log holds the readable query.
                ' GetComboData receives the encrypted text only when gProductType is 1, and it
                ' also receives gProductType itself.
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "Instrument IDProof Details....1")
            End If
            sender.Properties.DataSource = GetComboData(sSQL, gconnection, gesconnection, gDBList(0), sSqlErr, gProductType).DefaultView
            sender.Properties.ShowPopupShadow = False
            sender.Properties.SearchMode = SearchMode.AutoComplete
            sender.Properties.ShowDropDown = ShowDropDown.Never
            ' Space closes the popup. ShowDropDown.Never stops the popup from opening on its own
            ' while the user types during AutoComplete search.
            sender.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            sender.Properties.Columns.Add(New LookUpColumnInfo("ID", 20, "ID"))
            sender.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
            sender.Properties.DisplayMember = "Description"
            sender.Properties.ValueMember = "ID"
            ' ID stays the ValueMember but is hidden, so the popup lists descriptions only.
            sender.Properties.Columns("ID").Visible = False
            ' HideTextEditor removes free typing, so the editor value can only be a row from the
            ' data source.
            sender.Properties.TextEditStyle = TextEditStyles.HideTextEditor

        Catch ex As Exception
            ' Any failure, including a query error, goes to HandleError, and the editor is left as
            ' far as it was configured.
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same setup as the shared handler, except for the feature-code filter added below.
    ''' </summary>
    Private Sub lefhkraPFRAddproof_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkraPFRAddproof.HandleCreated
        Dim sSQL As String = ""
        Dim sSqlErr As String = ""
        Try
            If Not lefhkraPFRAddproof.Properties.DataSource Is Nothing Then Exit Sub
            sSQL = "Select prf_id ID,prf_desc Description from Product_Features where prf_prd_code ='" + gproduct + "' AND prf_module='I' "
            ' The KRA_IDPROOF filter is added only when an exchange is set; with an empty
            ' gExchange all module 'I' features for the product are listed.
            If gExchange <> "" Then sSQL += " and prf_feature_code = 'KRA_IDPROOF' "

            If gProductType = 1 Then
                gRandomValue = Rnd()
                sSQL += vbCrLf & "----Error log by User :" & " And Rnd() value : " & gRandomValue
                CCMService.Common.Logger.WriteLog(LogCategory.Debug, "UsrKRADetails : FillProductFeatures :  " & sSQL)
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "Instrument IDProof Details....1")
            End If
            lefhkraPFRAddproof.Properties.DataSource = GetComboData(sSQL, gconnection, gesconnection, gDBList(0), sSqlErr, gProductType).DefaultView
            lefhkraPFRAddproof.Properties.ShowPopupShadow = False
            lefhkraPFRAddproof.Properties.SearchMode = SearchMode.AutoComplete
            lefhkraPFRAddproof.Properties.ShowDropDown = ShowDropDown.Never
            lefhkraPFRAddproof.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            lefhkraPFRAddproof.Properties.Columns.Add(New LookUpColumnInfo("ID", 20, "ID"))
            lefhkraPFRAddproof.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
            lefhkraPFRAddproof.Properties.DisplayMember = "Description"
            lefhkraPFRAddproof.Properties.ValueMember = "ID"
            lefhkraPFRAddproof.Properties.Columns("ID").Visible = False
            lefhkraPFRAddproof.Properties.TextEditStyle = TextEditStyles.HideTextEditor

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Narrower than the proof lists: only active rows (PRF_ACTIVE = 'Y') with feature code COUNTRY
    ''' are loaded, whatever the value of gExchange.
    ''' </summary>
    Friend Sub lefhkrapfrcountry_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkrapfrcountry.HandleCreated
        Dim sSQL As String = ""
        Dim sSqlErr As String = ""
        Try
            If Not lefhkrapfrcountry.Properties.DataSource Is Nothing Then Exit Sub
            sSQL = "Select prf_id ID,prf_desc Description from Product_Features where prf_prd_code ='" + gproduct + "' AND prf_module='I' And PRF_ACTIVE = 'Y' " + " and prf_feature_code = 'COUNTRY' "

            If gProductType = 1 Then
                gRandomValue = Rnd()
                sSQL += vbCrLf & "----Error log by User :" & " And Rnd() value : " & gRandomValue
                CCMService.Common.Logger.WriteLog(LogCategory.Debug, "UsrKRADetails : FillProductFeatures :  " & sSQL)
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "Instrument IDProof Details....1")
            End If
            lefhkrapfrcountry.Properties.DataSource = GetComboData(sSQL, gconnection, gesconnection, gDBList(0), sSqlErr, gProductType).DefaultView
            lefhkrapfrcountry.Properties.ShowPopupShadow = False
            lefhkrapfrcountry.Properties.SearchMode = SearchMode.AutoComplete
            lefhkrapfrcountry.Properties.ShowDropDown = ShowDropDown.Never
            lefhkrapfrcountry.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            lefhkrapfrcountry.Properties.Columns.Add(New LookUpColumnInfo("ID", 20, "ID"))
            lefhkrapfrcountry.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
            lefhkrapfrcountry.Properties.DisplayMember = "Description"
            lefhkrapfrcountry.Properties.ValueMember = "ID"
            lefhkrapfrcountry.Properties.Columns("ID").Visible = False
            lefhkrapfrcountry.Properties.TextEditStyle = TextEditStyles.HideTextEditor

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one never skips work. It clears the data source first, so
    ''' every handle creation runs the query again.
    ''' </summary>
    Friend Sub lefhkrapfrstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkrapfrstate.HandleCreated
        Dim sSQL As String = ""
        Dim sSqlErr As String = ""
        Try
            lefhkrapfrstate.Properties.DataSource = Nothing
            ' The inner join on PRF_CODE = PFC_PRF_CODE keeps only features that have rows in
            ' product_features_child, and a feature appears once for each matching child row.
            sSQL = "Select prf_id ID,prf_desc Description from Product_Features ,product_features_child where prf_prd_code ='" + gproduct + "' AND prf_module='I' And PRF_ACTIVE = 'Y' and PRF_CODE = PFC_PRF_CODE "

            If gProductType = 1 Then
                gRandomValue = Rnd()
                sSQL += vbCrLf & "----Error log by User :" & " And Rnd() value : " & gRandomValue
                CCMService.Common.Logger.WriteLog(LogCategory.Debug, "UsrKRADetails : FillProductFeatures :  " & sSQL)
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "Instrument IDProof Details....1")
            End If
            lefhkrapfrstate.Properties.DataSource = GetComboData(sSQL, gconnection, gesconnection, gDBList(0), sSqlErr, gProductType).DefaultView
            lefhkrapfrstate.Properties.ShowPopupShadow = False
            lefhkrapfrstate.Properties.SearchMode = SearchMode.AutoComplete
            lefhkrapfrstate.Properties.ShowDropDown = ShowDropDown.Never
            lefhkrapfrstate.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            ' Because the data source is rebuilt on every call, this count check stands in for the
            ' early exit and stops the ID and Description columns from being added twice.
            If lefhkrapfrstate.Properties.Columns.Count = 0 Then
                lefhkrapfrstate.Properties.Columns.Add(New LookUpColumnInfo("ID", 20, "ID"))
                lefhkrapfrstate.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
            End If
            lefhkrapfrstate.Properties.DisplayMember = "Description"
            lefhkrapfrstate.Properties.ValueMember = "ID"
            lefhkrapfrstate.Properties.Columns("ID").Visible = False
            lefhkrapfrstate.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            ' The call is made only when no state text is shown and the institution-client box on
            ' the general info control is unchecked; an institution client, or a state already
            ' present, leaves setkrastate uncalled.
            If lefhkrapfrstate.Text.Trim = "" And Not gFrmClientMaster.loUsrGenInfo.chkInstitutionClient.Checked Then gFrmClientMaster.setkrastate("@")
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
