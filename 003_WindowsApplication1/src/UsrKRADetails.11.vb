' Each of the five handlers fills one DevExpress lookup editor the first time the editor's window
' handle is created, and fills it only once. Each one builds a SELECT of a code column and a
' description column. When gEnableSqlEncryption is 1, it tags the query with a random comment line
' and encrypts it. It then runs the query through clsCCommon.GetDataSet with the shared scheme,
' fund and URL globals and binds the result's DefaultView. Option Compare Text makes the string
' comparisons here, such as the gCountryType check, ignore case.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the control's handle is created, which can happen more than once. The DataSource
    ''' check below keeps the query and the column setup from running twice.
    ''' </summary>
    Private Sub lethkrapanid_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapanid.HandleCreated
        Dim defaultQuery As String = ""
        Dim pErrMsg As String = ""
        Try
            ' A bound editor is left alone, so its columns are never added twice. If the query
            ' throws before the assignment, DataSource stays Nothing and the next handle creation
            ' tries again.
            If lethkrapanid.Properties.DataSource Is Nothing Then
            defaultQuery = "SELECT ANID,DESCRIPTION " +
                           "FROM DRPANID "
            ' The random tag and the encryption happen only when the flag equals 1. Any other
            ' value sends the clear query, and the same flag goes to GetDataSet so the two sides
            ' agree on the form of the text.
            If gEnableSqlEncryption = 1 Then
                '1. We always receive & process any query in clear form then
                '   Convert AdhocQuery Into string with Random value
                gSqlRandomValue = CStr(Rnd())
                ' The tag goes on its own line after a SQL line comment marker, so the rows
                ' returned do not change. For example, a Rnd() result of 0.5 turns "SELECT
                ' ANID,DESCRIPTION FROM DRPANID " into that text, a line break and "--0.5".
                ' gSqlRandomValue is a shared global, and every handler in this file overwrites
                ' it.
                defaultQuery = defaultQuery & vbCrLf & "--" & gSqlRandomValue
                '2. Log the Query in clear Form
                Logger.WriteLog(LogCategory.DATABASE, "BuildADGroupLookUpForUserCreate: InputQuery = " & defaultQuery)
                '3. Encrypt it 
                defaultQuery = CommonCryptoEngine.EncryptSql(defaultQuery, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            With lethkrapanid
                ' GetDataSet receives the query text in whichever form the branch above left it.
                ' Only its DefaultView is bound. If the call hands back Nothing, reading
                ' DefaultView raises an exception, which lands in the Catch block below.
                .Properties.DataSource = clsCCommon.GetDataSet(defaultQuery, gCSChemeID, gFundAmcID, gTATUrl(0), pErrMsg, gEnableSqlEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                ' With AutoComplete, typed characters complete to the first matching description
                ' in the list.
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' The popup never opens by itself while typing. The Space key is set as the
                ' close-up key for when the list is open.
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim _sharedClassName As Integer
                ' Columns are added code first, then description, so they sit at positions 0 and
                ' 1. The field names must match the SELECT list, or the columns show nothing.
                _sharedClassName = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ANID", 20, "ANID"))
                Dim _sharedClassName1 As Integer
                _sharedClassName1 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 20, "DESCRIPTION"))
                .Properties.DisplayMember = "DESCRIPTION"
                ' The hidden code is what the editor stores as its EditValue, while the
                ' description is the text the user sees. For example, a selected row with ANID
                ' value X and description Y shows Y and keeps X.
                .Properties.ValueMember = "ANID"
                ' Hiding the key column leaves only the description visible in the popup list.
                .Properties.Columns("ANID").Visible = False
                ' Hiding the text box makes the editor pick-only, so free text that matches no row
                ' cannot be typed in.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
            End If
        Catch ex As Exception
            ' Errors are passed on rather than shown here, so a failed lookup leaves the form
            ' usable with an empty editor.
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the previous handler, except the list of proof types can be narrowed
    ''' depending on gCountryType.
    ''' </summary>
    Private Sub lethkrapfraddproof_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapfraddproof.HandleCreated
        Dim defaultQuery As String = ""
        Dim pErrMsg As String = ""
        Try
            If lethkrapfraddproof.Properties.DataSource Is Nothing Then
            defaultQuery = "SELECT FRADDPROOFID,DESCRIPTION " +
                           "FROM DRPFRADDPROOF "
            ' Because of Option Compare Text, "home_country" counts as equal and skips the filter.
            ' Any other value restricts the list.
            If gCountryType <> "HOME_COUNTRY" Then
                ' Keeps only proof ids that also appear as ADDRESSPROOFCODE in DRPADDRESSPROOF
                ' rows whose SegmentId is 'KRA'. The base text already ends in a space, and this
                ' piece starts with one, so the WHERE clause is not glued to the table name.
                defaultQuery = defaultQuery + " where FRADDPROOFID in (Select ADDRESSPROOFCODE from DRPADDRESSPROOF where SegmentId='KRA')"

            End If
            If gEnableSqlEncryption = 1 Then
                '1. We always receive & process any query in clear form then
                '   Convert AdhocQuery Into string with Random value
                gSqlRandomValue = CStr(Rnd())
                defaultQuery = defaultQuery & vbCrLf & "--" & gSqlRandomValue
                '2. Log the Query in clear Form
                Logger.WriteLog(LogCategory.DATABASE, "BuildADGroupLookUpForUserCreate: InputQuery = " & defaultQuery)
                '3. Encrypt it 
                defaultQuery = CommonCryptoEngine.EncryptSql(defaultQuery, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            With lethkrapfraddproof
                .Properties.DataSource = clsCCommon.GetDataSet(defaultQuery, gCSChemeID, gFundAmcID, gTATUrl(0), pErrMsg, gEnableSqlEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim _sharedClassName As Integer
                _sharedClassName = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FRADDPROOFID", 20, "FRADDPROOFID"))
                Dim _sharedClassName1 As Integer
                _sharedClassName1 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 20, "DESCRIPTION"))
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ValueMember = "FRADDPROOFID"
                .Properties.Columns("FRADDPROOFID").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the country editor, but the query itself limits the rows.
    ''' </summary>
    Private Sub lethkrapfrcountry_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapfrcountry.HandleCreated
        Dim defaultQuery As String = ""
        Dim pErrMsg As String = ""
        Try
            If lethkrapfrcountry.Properties.DataSource Is Nothing Then
            ' The WHERE clause compares CTRYNAME with the literal 'HOME_COUNTRY', so the list
            ' holds only rows with exactly that name, which may be one row or none.
            defaultQuery = "SELECT CTRYCODE,CTRYNAME " +
                           "FROM DRPCTRY where CTRYNAME='HOME_COUNTRY' "

            If gEnableSqlEncryption = 1 Then
                '1. We always receive & process any query in clear form then
                '   Convert AdhocQuery Into string with Random value
                gSqlRandomValue = CStr(Rnd())
                defaultQuery = defaultQuery & vbCrLf & "--" & gSqlRandomValue
                '2. Log the Query in clear Form
                Logger.WriteLog(LogCategory.DATABASE, "BuildADGroupLookUpForUserCreate: InputQuery = " & defaultQuery)
                '3. Encrypt it 
                defaultQuery = CommonCryptoEngine.EncryptSql(defaultQuery, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            With lethkrapfrcountry
                .Properties.DataSource = clsCCommon.GetDataSet(defaultQuery, gCSChemeID, gFundAmcID, gTATUrl(0), pErrMsg, gEnableSqlEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' The index returned by Add is not kept here, which has no effect on the column
                ' that gets added.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CTRYCODE", 20, "CTRYCODE"))
                Dim _sharedClassName1 As Integer
                _sharedClassName1 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CTRYNAME", 20, "CTRYNAME"))
                .Properties.DisplayMember = "CTRYNAME"
                .Properties.ValueMember = "CTRYCODE"
                .Properties.Columns("CTRYCODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the state editor. No WHERE clause is used, so every DRPSTATE row is listed.
    ''' </summary>
    Private Sub lethkrapfrstate_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapfrstate.HandleCreated
        Dim defaultQuery As String = ""
        Dim pErrMsg As String = ""
        Try
            If lethkrapfrstate.Properties.DataSource Is Nothing Then
            defaultQuery = "SELECT STATECODE,STATEDESC " +
                           "FROM DRPSTATE "
            If gEnableSqlEncryption = 1 Then
                '1. We always receive & process any query in clear form then
                '   Convert AdhocQuery Into string with Random value
                gSqlRandomValue = CStr(Rnd())
                defaultQuery = defaultQuery & vbCrLf & "--" & gSqlRandomValue
                '2. Log the Query in clear Form
                Logger.WriteLog(LogCategory.DATABASE, "BuildADGroupLookUpForUserCreate: InputQuery = " & defaultQuery)
                '3. Encrypt it 
                defaultQuery = CommonCryptoEngine.EncryptSql(defaultQuery, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            With lethkrapfrstate
                .Properties.DataSource = clsCCommon.GetDataSet(defaultQuery, gCSChemeID, gFundAmcID, gTATUrl(0), pErrMsg, gEnableSqlEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' STATECODE is added first and hidden below, so only STATEDESC is shown and
                ' STATECODE becomes the stored value.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATECODE", 20, "STATECODE"))
                Dim _sharedClassName1 As Integer
                _sharedClassName1 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATEDESC", 20, "STATEDESC"))
                .Properties.DisplayMember = "STATEDESC"
                .Properties.ValueMember = "STATECODE"
                .Properties.Columns("STATECODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, reading from the general DRPCODE table and keeping only rows whose SHORTDESC
    ''' is 'POLCON'.
    ''' </summary>
    Private Sub lethkrapoliticalconn_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapoliticalconn.HandleCreated
        Dim defaultQuery As String = ""
        Dim pErrMsg As String = ""
        Try
            If lethkrapoliticalconn.Properties.DataSource Is Nothing Then
            ' The base text has no trailing space. That is harmless here, because the encryption
            ' branch adds a line break before the tag and nothing else is appended.
            defaultQuery = "SELECT CODE,CODEDESC " +
                           "FROM DRPCODE where SHORTDESC='POLCON'"
            If gEnableSqlEncryption = 1 Then
                '1. We always receive & process any query in clear form then
                '   Convert AdhocQuery Into string with Random value
                gSqlRandomValue = CStr(Rnd())
                defaultQuery = defaultQuery & vbCrLf & "--" & gSqlRandomValue
                '2. Log the Query in clear Form
                Logger.WriteLog(LogCategory.DATABASE, "BuildADGroupLookUpForUserCreate: InputQuery = " & defaultQuery)
                '3. Encrypt it 
                defaultQuery = CommonCryptoEngine.EncryptSql(defaultQuery, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            With lethkrapoliticalconn
                .Properties.DataSource = clsCCommon.GetDataSet(defaultQuery, gCSChemeID, gFundAmcID, gTATUrl(0), pErrMsg, gEnableSqlEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim _sharedClassName As Integer
                _sharedClassName = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "CODE"))
                Dim _sharedClassName1 As Integer
                _sharedClassName1 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODEDESC", 20, "CODEDESC"))
                .Properties.DisplayMember = "CODEDESC"
                .Properties.ValueMember = "CODE"
                .Properties.Columns("CODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
            End If
        Catch ex As Exception
            ' A failure here affects only this editor. The other lookups are filled by their own
            ' handlers and their own Try blocks.
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
