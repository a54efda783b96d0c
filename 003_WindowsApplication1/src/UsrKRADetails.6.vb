' Keeps the KRA fields of this account-opening control in step with the CDSL sub-control and fills
' its lookup editors from parameter tables. Because of Option Compare Text, every "=" and "<>"
' string test here ignores case. Each HandleCreated handler fills its editor only while its
' DataSource is still Nothing, so the query runs once per editor even if the handle is recreated.
' To fill an editor, a handler builds the SQL, and when gsClientEnv is 1 it adds a parameter
' clause, logs the query and encrypts it. It then binds the DefaultView of dao.BindData_CDSL's
' table. These steps share the globals gsClientEnv, gspParamName, gsClientID, gsAuthString and
' gspSetting.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Entity
Imports CCMService.Common
Imports TORVEDOR

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs only when loUsrKODetails.stAcType is non-empty and leAcType.EditValue is 2 or 3. Under
    ''' Option Compare Text, "indian" matches the same branch as "INDIAN". Any other nationality
    ''' text leaves the CDSL field's value and enabled state as they were.
    ''' </summary>
    Private Sub lefhkranationality_Validated(sender As Object, e As EventArgs) Handles lefhkranationality.Validated
        If loUsrKODetails.stAcType = "" Then
            Exit Sub
        End If
        If loUsrKODetails.leAcType.EditValue = 2 Or loUsrKODetails.leAcType.EditValue = 3 Then
            If lefhkranationality.Text.Trim = "INDIAN" Then
                ' Sets both the code and the text, then locks the CDSL nationality so it cannot be
                ' changed to disagree with the KRA choice, e.g. "FOREIGN NATIONAL" gives code "F".
                loUsrKODetails.loUsrCDSLDetails.lecdslnationality.EditValue = "I"
                loUsrKODetails.loUsrCDSLDetails.lecdslnationality.Text = "INDIAN"
                loUsrKODetails.loUsrCDSLDetails.lecdslnationality.Enabled = False
            ElseIf lefhkranationality.Text.Trim = "FOREIGN NATIONAL" Then
                loUsrKODetails.loUsrCDSLDetails.lecdslnationality.EditValue = "F"
                loUsrKODetails.loUsrCDSLDetails.lecdslnationality.Text = "FOREIGN NATIONAL"
                loUsrKODetails.loUsrCDSLDetails.lecdslnationality.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the annual income lookup the first time its window handle exists, not at construction.
    ''' </summary>
    Private Sub leshkraannualincome_HandleCreated(sender As Object, e As EventArgs) Handles leshkraannualincome.HandleCreated
        Dim stQry As String = ""
        Dim errmsg As String = ""

        Try
            ' A non-null DataSource means the lookup is already bound, so a recreated handle does
            ' not query again.
            If leshkraannualincome.Properties.DataSource Is Nothing Then

                stQry = "Select Slab_Not_In_Rs, DESCRIPTION" &
                        " FROM PARAM_MF_INCOME_MASTER" &
                        " WHERE ActiveSW='Y'" &
                        " ORDER BY DESCRIPTION"

                ' In client environment 1, Rnd() gives a new value in [0,1) that becomes the
                ' parameter name in the appended clause. The query is logged before encryption, so
                ' the log holds readable SQL.
                If gsClientEnv = 1 Then
                    gspParamName = Rnd()
                    stQry += " And UserId=:" + gspParamName
                    Call Logger.WriteLog(LogCategory.Query, "Query : " & stQry)
                    stQry = CommonCryptoEngine.EncryptSql(stQry, "<SQL_ENCRYPTION_KEY>")
                End If

                With leshkraannualincome
                    ' An exception from the data call or the setup below goes to the Catch. If it
                    ' happens before this assignment, DataSource stays Nothing and the next handle
                    ' creation tries again.
                    .Properties.DataSource = dao.BindData_CDSL(stQry, gsClientID, gsAuthString, gspSetting(0), errmsg, gsClientEnv).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                    ' Space closes the popup. The drop-down never opens on its own, and
                    ' AutoComplete picks a row as the user types.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Both columns are added so that the slab column can be named later as the
                    ' value column and then hidden.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", 20, "INCOME"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Slab_Not_In_Rs", 20, "Amount In Rs"))

                    .Properties.DisplayMember = "description"
                    .Properties.ValueMember = "Slab_Not_In_Rs"

                    ' Hiding the slab column shows only the description, while EditValue holds
                    ' Slab_Not_In_Rs.
                    .Properties.Columns("Slab_Not_In_Rs").Visible = False
                    ' HideTextEditor allows a choice only from the list, with no free text.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor


                End With
            End If
        Catch ex As Exception
            ' The error is logged and swallowed, so a failed load leaves an empty editor instead
            ' of stopping the form.
            Call WriteError(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkracorraddproof_HandleCreated(sender As Object, e As EventArgs) Handles leshkracorraddproof.HandleCreated
        Dim stQry As String = ""
        Dim errmsg As String = ""

        Try
            If leshkracorraddproof.Properties.DataSource Is Nothing Then

                stQry += "Select addressproofshortcode, addressproofcode, addressproofname"
                ' The segment code column is selected only when gsSegment is not "ALL" in any
                ' letter case. It is not added to the lookup's visible columns.
                If gsSegment <> "ALL" Then stQry += ", addressproofsegmentcode"
                stQry += " FROM Param_kra_addressproof_master"

                If gsClientEnv = 1 Then
                    gspParamName = Rnd()
                    stQry += " And UserId=:" + gspParamName
                    Call Logger.WriteLog(LogCategory.Query, "Query : " & stQry)
                    stQry = CommonCryptoEngine.EncryptSql(stQry, "<SQL_ENCRYPTION_KEY>")
                End If

                With leshkracorraddproof
                    .Properties.DataSource = dao.BindData_CDSL(stQry, gsClientID, gsAuthString, gspSetting(0), errmsg, gsClientEnv).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The popup shows only the short code, since the full code column is hidden
                    ' below, while EditValue stores addressproofcode.
                    Dim i As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addressproofcode", 20, "Address Proof Desc"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addressproofshortcode", 20, "Address Proof Code"))

                    .Properties.DisplayMember = "addressproofshortcode"
                    .Properties.ValueMember = "addressproofcode"

                    .Properties.Columns("addressproofcode").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor


                End With
            End If
        Catch ex As Exception
            Call WriteError(ex, Nothing)
        End Try


    End Sub


    ''' <summary>
    ''' Loads country codes once, showing countryname and storing countrycode as EditValue.
    ''' </summary>
    Private Sub leshkracorrcountry_HandleCreated(sender As Object, e As EventArgs) Handles leshkracorrcountry.HandleCreated
        Dim stQry As String = ""
        Dim errmsg As String = ""

        Try
            If leshkracorrcountry.Properties.DataSource Is Nothing Then

                stQry += "select countrycode, countryname" &
                         " FROM param_country_master"

                If gsClientEnv = 1 Then
                    gspParamName = Rnd()
                    stQry += " And UserId=:" + gspParamName
                    Call Logger.WriteLog(LogCategory.Query, "Query : " & stQry)
                    stQry = CommonCryptoEngine.EncryptSql(stQry, "<SQL_ENCRYPTION_KEY>")
                End If

                With leshkracorrcountry
                    .Properties.DataSource = dao.BindData_CDSL(stQry, gsClientID, gsAuthString, gspSetting(0), errmsg, gsClientEnv).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("countrycode", 20, "Country Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("countryname", 20, "Country Name"))

                    .Properties.DisplayMember = "countryname"
                    .Properties.ValueMember = "countrycode"

                    ' Only countryname stays visible in the popup.
                    .Properties.Columns("countrycode").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor


                End With
            End If
        Catch ex As Exception
            Call WriteError(ex, Nothing)
        End Try


    End Sub


    ''' <summary>
    ''' Unlike the other lookups, this one keeps its default drop-down and text edit style and sets
    ''' no CloseUpKey.
    ''' </summary>
    Private Sub leshkracorrstate_HandleCreated(sender As Object, e As EventArgs) Handles leshkracorrstate.HandleCreated
        Dim stQry As String = ""
        Dim errmsg As String = ""

        Try
            If leshkracorrstate.Properties.DataSource Is Nothing Then

                ' substr(statecode,4,2) takes two characters from position 4, so a stored code
                ' "ABC12X" yields "12". The replace lets a lowercase 'y' in visible_cdsl count as
                ' visible.
                stQry = "select substr(statecode,4,2) statecode,statename" &
                        " FROM param_state_master" &
                        " where replace(visible_cdsl,'y','Y')='Y'" &
                        " order by statename"

                If gsClientEnv = 1 Then
                    gspParamName = Rnd()
                    stQry += " And UserId=:" + gspParamName
                    Call Logger.WriteLog(LogCategory.Query, "Query : " & stQry)
                    stQry = CommonCryptoEngine.EncryptSql(stQry, "<SQL_ENCRYPTION_KEY>")
                End If

                With leshkracorrstate
                    .Properties.DataSource = dao.BindData_CDSL(stQry, gsClientID, gsAuthString, gspSetting(0), errmsg, gsClientEnv).DefaultView


                    Dim i As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("statecode", 20, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("statename", 20, "Name"))

                    .Properties.DisplayMember = "statename"
                    .Properties.ValueMember = "statecode"

                    .Properties.Columns("statecode").Visible = False
                    ' BestFit sizes the popup columns to their content after the data is bound.
                    Dim k As Integer = .Properties.BestFit
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End With
            End If
        Catch ex As Exception
            Call WriteError(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Loads identity document proof types once, showing DOCUMENTPROOFTYPENAME and storing the
    ''' short code as EditValue.
    ''' </summary>
    Private Sub leshkradocsubproof_HandleCreated(sender As Object, e As EventArgs) Handles leshkradocsubproof.HandleCreated
        Dim stQry As String = ""
        Dim errmsg As String = ""

        Try
            If leshkradocsubproof.Properties.DataSource Is Nothing Then

                ' documentprooftypecode is selected but not added as a lookup column, so it is
                ' never displayed.
                stQry = "select documentprooftypeshortcode," &
                        " documentprooftypecode,DOCUMENTPROOFTYPENAME" &
                        " FROM param_kra_identitydocprooftypemst"

                If gsClientEnv = 1 Then
                    gspParamName = Rnd()
                    stQry += " And UserId=:" + gspParamName
                    Call Logger.WriteLog(LogCategory.Query, "Query : " & stQry)
                    stQry = CommonCryptoEngine.EncryptSql(stQry, "<SQL_ENCRYPTION_KEY>")
                End If

                With leshkradocsubproof
                    .Properties.DataSource = dao.BindData_CDSL(stQry, gsClientID, gsAuthString, gspSetting(0), errmsg, gsClientEnv).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("documentprooftypeshortcode", 20, "Code"))
                    Dim i As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DOCUMENTPROOFTYPENAME", 20, "Name"))

                    .Properties.DisplayMember = "DOCUMENTPROOFTYPENAME"
                    .Properties.ValueMember = "documentprooftypeshortcode"

                    ' With the short code column hidden, the popup lists names only.
                    .Properties.Columns("documentprooftypeshortcode").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor


                End With
            End If
        Catch ex As Exception
            Call WriteError(ex, Nothing)
        End Try


    End Sub


End Class
