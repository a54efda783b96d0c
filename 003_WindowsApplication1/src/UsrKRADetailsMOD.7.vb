' Fills the DevExpress lookup editors on this KRA details control with code and description lists
' read from the database, and copies the KRA nationality choice into the CDSL details control of
' the client master form. Each lookup loads lazily in its HandleCreated handler, and only while
' its DataSource is still Nothing. Every query is a derived table aliased A, passed to
' OpenKRADataTable with an empty condition and the shared connection globals. Option Compare Text
' makes every string comparison here case-insensitive, including the nationality, database option
' and address type checks.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Public Function"
    ''' <summary>
    ''' Runs after the KRA nationality editor validates and pushes a matching code into the CDSL
    ''' nationality lookup on gofrmClientMaster.
    ''' </summary>
    Private Sub lefhkranationality_Validated(sender As System.Object, e As System.EventArgs) Handles lefhkranationality.Validated
        ' With no organisation code on the master form, the CDSL control is left unchanged.
        If (gofrmClientMaster.lsOrgCD = "") Then
            Exit Sub
        End If
        ' Only account types 2 and 3 are synchronised; for any other type the CDSL nationality
        ' keeps its own value and stays editable.
        If (gofrmClientMaster.lnAccounttype = 2 Or gofrmClientMaster.lnAccounttype = 3) Then
            ' Trim plus text comparison means "indian " or "Indian" both match, while any other
            ' text leaves the CDSL field unchanged and still enabled.
            If (lefhkranationality.Text.Trim = "INDIAN") Then
                ' EditValue is set first so the lookup holds the key, Text then shows the label,
                ' and disabling the control stops the user from contradicting the KRA choice.
                gofrmClientMaster.loUsrCDSLDetails.lecdslnationality.EditValue = "IND"
                gofrmClientMaster.loUsrCDSLDetails.lecdslnationality.Text = "INDIAN"
                gofrmClientMaster.loUsrCDSLDetails.lecdslnationality.Enabled = False
            ElseIf (lefhkranationality.Text.Trim = "NON-INDIAN") Then
                gofrmClientMaster.loUsrCDSLDetails.lecdslnationality.EditValue = "OTH"
                gofrmClientMaster.loUsrCDSLDetails.lecdslnationality.Text = "NON-INDIAN"
                gofrmClientMaster.loUsrCDSLDetails.lecdslnationality.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the annual income list the first time the editor's window handle is created.
    ''' </summary>
    Private Sub leshkraannualincome_HandleCreated(sender As Object, e As EventArgs) Handles leshkraannualincome.HandleCreated
        Dim lsSqlWhere As String = ""
        Dim lscondition As String = ""
        Try
            ' A handle can be recreated, so this check stops the query from running again and the
            ' columns from being added a second time.
            If leshkraannualincome.Properties.DataSource Is Nothing Then
#Region "Where"
                ' Reads only active GenericCodes rows for the WEB ONBOARDING screen and the
                ' ANNUAL_INCOME item, with trailing blanks trimmed so keys match exactly.
                lsSqlWhere = "(select rtrim(AnnualUid)AnnualUid,rtrim(details)Annualdetails from GenericCodes where screen='WEB ONBOARDING' and ItemName = 'ANNUAL_INCOME' and ActiveFlag=1)A"
#End Region
                ' For an ORACLE central database, a ROWNUM clause built from Rnd is appended and
                ' stored in the shared gnRowID, and the text is logged both before and after
                ' CommonCryptoEngine.EncryptSql transforms it.
                If gsCentralDbOpt = "ORACLE" Then
                    gnRowID = CStr(Rnd()) : lsSqlWhere = lsSqlWhere & "and ROWNUM =" & gnRowID
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                    lsSqlWhere = CommonCryptoEngine.EncryptSql(lsSqlWhere, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                End If
                ' The editor binds to the DataTable's DefaultView, so the rows shown are those the
                ' query returned, in that order.
                leshkraannualincome.Properties.DataSource = OpenKRADataTable(lsSqlWhere, goCnn_CDSL, gsDAMgrclient, gsDBMgr(0), lscondition, gsCentralDbOpt).DefaultView
                leshkraannualincome.Properties.ShowPopupShadow = False
                leshkraannualincome.Properties.SearchMode = SearchMode.AutoComplete
                ' A single click opens the popup and the Space key closes it.
                leshkraannualincome.Properties.ShowDropDown = ShowDropDown.SingleClick
                leshkraannualincome.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                leshkraannualincome.Properties.Columns.Add(New LookUpColumnInfo("Annualdetails", 20, "AnnualDetails"))
                leshkraannualincome.Properties.Columns.Add(New LookUpColumnInfo("AnnualUid", 20, "SL.NO"))
                leshkraannualincome.Properties.DisplayMember = "Annualdetails"
                leshkraannualincome.Properties.ValueMember = "AnnualUid"
                ' The code column stays hidden; the user sees the description, while EditValue
                ' holds AnnualUid.
                leshkraannualincome.Properties.Columns("AnnualUid").Visible = False
                ' With the text editor hidden, the user can only pick from the list and cannot
                ' type free text.
                leshkraannualincome.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ' If the load throws before DataSource is assigned, it stays Nothing, so the next
            ' handle creation tries again.
            ShowException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the address proof types, filtered by the shared gsAddressType.
    ''' </summary>
    Private Sub leshkracorraddproof_HandleCreated(sender As Object, e As EventArgs) Handles leshkracorraddproof.HandleCreated
        Dim lsSqlWhere As String = "" : Dim lscondition As String = ""
        Try
            If leshkracorraddproof.Properties.DataSource Is Nothing Then
#Region "Where"
                lsSqlWhere = "(select rtrim(IDOrgTypecd) IDOrgTypecd,rtrim(IDOrgType)IDOrgType from mstKRAidorgtypes where "
                ' For example, gsAddressType "CORRESPONDENCE" adds the ormode = '' filter, while
                ' "REGISTERED" (or "registered", since the comparison ignores case) omits it and
                ' so includes rows of every ormode.
                If gsAddressType <> "REGISTERED" Then
                    lsSqlWhere = lsSqlWhere & " ormode = '' and "
                End If
                ' Fixed filters keep only active rows with idtype AP, module WEBONBOARDING and an
                ' empty mocode.
                lsSqlWhere = lsSqlWhere & "idtype='AP' and module='WEBONBOARDING' and mocode ='' and activeflag =1)A"
#End Region

                If gsCentralDbOpt = "ORACLE" Then
                    gnRowID = CStr(Rnd()) : lsSqlWhere = lsSqlWhere & "and ROWNUM =" & gnRowID
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                    lsSqlWhere = CommonCryptoEngine.EncryptSql(lsSqlWhere, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                End If
                leshkracorraddproof.Properties.DataSource = OpenKRADataTable(lsSqlWhere, goCnn_CDSL, gsDAMgrclient, gsDBMgr(0), lscondition, gsCentralDbOpt).DefaultView
                leshkracorraddproof.Properties.ShowPopupShadow = False
                leshkracorraddproof.Properties.SearchMode = SearchMode.AutoComplete
                leshkracorraddproof.Properties.ShowDropDown = ShowDropDown.SingleClick
                leshkracorraddproof.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                ' The code column is hidden below, so only the ADDRESS_PROOF captioned column
                ' shows in the popup.
                leshkracorraddproof.Properties.Columns.Add(New LookUpColumnInfo("IDOrgTypecd", 20, "SL.No"))
                leshkracorraddproof.Properties.Columns.Add(New LookUpColumnInfo("IDOrgType", 20, "ADDRESS_PROOF"))
                leshkracorraddproof.Properties.DisplayMember = "IDOrgType"
                leshkracorraddproof.Properties.ValueMember = "IDOrgTypecd"
                leshkracorraddproof.Properties.Columns("IDOrgTypecd").Visible = False
                leshkracorraddproof.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the country list on first handle creation, with the country code as the value and the
    ''' name as the display.
    ''' </summary>
    Private Sub leshkracorrcountry_HandleCreated(sender As Object, e As EventArgs) Handles leshkracorrcountry.HandleCreated
        Dim lsSqlWhere As String = ""
        Dim lscondition As String = ""
        Try
            If leshkracorrcountry.Properties.DataSource Is Nothing Then
#Region "Where"
                ' Only countries with activeflag 1 are offered.
                lsSqlWhere = "(select rtrim(countrycode)countrycode,rtrim(countryname)countryname from Country where activeflag=1)A"
#End Region

                If gsCentralDbOpt = "ORACLE" Then
                    gnRowID = CStr(Rnd()) : lsSqlWhere = lsSqlWhere & "and ROWNUM =" & gnRowID
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                    lsSqlWhere = CommonCryptoEngine.EncryptSql(lsSqlWhere, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                End If
                leshkracorrcountry.Properties.DataSource = OpenKRADataTable(lsSqlWhere, goCnn_CDSL, gsDAMgrclient, gsDBMgr(0), lscondition, gsCentralDbOpt).DefaultView
                leshkracorrcountry.Properties.ShowPopupShadow = False
                leshkracorrcountry.Properties.SearchMode = SearchMode.AutoComplete
                leshkracorrcountry.Properties.ShowDropDown = ShowDropDown.SingleClick
                leshkracorrcountry.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                leshkracorrcountry.Properties.Columns.Add(New LookUpColumnInfo("countrycode", 20, "SL.No"))
                leshkracorrcountry.Properties.Columns.Add(New LookUpColumnInfo("countryname", 20, "COUNTRY_R"))
                leshkracorrcountry.Properties.DisplayMember = "countryname"
                leshkracorrcountry.Properties.ValueMember = "countrycode"
                leshkracorrcountry.Properties.Columns("countrycode").Visible = False
                leshkracorrcountry.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other lookups, the state list keeps its text editor, popup shadow and default
    ''' drop-down and close keys, so the user can type into it.
    ''' </summary>
    Private Sub leshkracorrstate_HandleCreated(sender As Object, e As EventArgs) Handles leshkracorrstate.HandleCreated
        Dim lsSqlWhere As String = "" : Dim lscondition As String = ""
        Try
            If leshkracorrstate.Properties.DataSource Is Nothing Then
#Region "Where"
                ' No activeflag filter is applied, so every row of the state table is listed.
                lsSqlWhere = "(select rtrim(statecode)statecode,rtrim(statename)statename from state)A"

#End Region
                If gsCentralDbOpt = "ORACLE" Then
                    gnRowID = CStr(Rnd()) : lsSqlWhere = lsSqlWhere & "and ROWNUM =" & gnRowID
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                    lsSqlWhere = CommonCryptoEngine.EncryptSql(lsSqlWhere, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                End If
                leshkracorrstate.Properties.DataSource = OpenKRADataTable(lsSqlWhere, goCnn_CDSL, gsDAMgrclient, gsDBMgr(0), lscondition, gsCentralDbOpt).DefaultView
                leshkracorrstate.Properties.Columns.Add(New LookUpColumnInfo("statecode", 20, "SL.No"))
                leshkracorrstate.Properties.Columns.Add(New LookUpColumnInfo("statename", 20, "STATE_R"))
                leshkracorrstate.Properties.DisplayMember = "statename"
                leshkracorrstate.Properties.ValueMember = "statecode"
                leshkracorrstate.Properties.Columns("statecode").Visible = False
                ' BestFit sizes the popup columns to their contents once the data is bound.
                leshkracorrstate.Properties.BestFit()
                leshkracorrstate.Properties.SearchMode = SearchMode.AutoComplete

            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the document proof types on first handle creation.
    ''' </summary>
    Private Sub leshkradocsubproof_HandleCreated(sender As Object, e As EventArgs) Handles leshkradocsubproof.HandleCreated
        Dim lsSqlWhere As String = ""
        Dim lscondition As String = ""
        Try
            If (leshkradocsubproof.Properties.DataSource Is Nothing) Then
#Region "Where"
                ' UNION ALL joins the active SI rows for ormode INDIAN and for NON-INDIAN into one
                ' list, and keeps any rows that appear in both parts.
                lsSqlWhere = "(select rtrim(IDOrgTypecd)IDOrgTypecd,rtrim(IDOrgType)IDOrgType from mstKRAidorgtypes where activeflag=1 and ormode ='INDIAN' and idtype='SI'union all select rtrim(IDOrgTypecd)IDOrgTypecd,rtrim(IDOrgType)IDOrgType from mstKRAidorgtypes where activeflag=1 and ormode ='NON-INDIAN' and idtype='SI')A"

#End Region

                If gsCentralDbOpt = "ORACLE" Then
                    gnRowID = CStr(Rnd()) : lsSqlWhere = lsSqlWhere & "and ROWNUM =" & gnRowID
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                    lsSqlWhere = CommonCryptoEngine.EncryptSql(lsSqlWhere, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.query, "sqlstring:" & lsSqlWhere)
                End If
                leshkradocsubproof.Properties.DataSource = OpenKRADataTable(lsSqlWhere, goCnn_CDSL, gsDAMgrclient, gsDBMgr(0), lscondition, gsCentralDbOpt).DefaultView
                leshkradocsubproof.Properties.ShowPopupShadow = False
                leshkradocsubproof.Properties.SearchMode = SearchMode.AutoComplete
                leshkradocsubproof.Properties.ShowDropDown = ShowDropDown.SingleClick
                leshkradocsubproof.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                leshkradocsubproof.Properties.Columns.Add(New LookUpColumnInfo("IDOrgTypecd", 20, "SL.No"))
                leshkradocsubproof.Properties.Columns.Add(New LookUpColumnInfo("IDOrgType", 20, "DOCUMENT_PROOF"))
                leshkradocsubproof.Properties.DisplayMember = "IDOrgType"
                leshkradocsubproof.Properties.ValueMember = "IDOrgTypecd"
                ' As with the other lookups, EditValue holds IDOrgTypecd while the DOCUMENT_PROOF
                ' description is what the user sees.
                leshkradocsubproof.Properties.Columns("IDOrgTypecd").Visible = False
                leshkradocsubproof.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
#End Region
End Class
