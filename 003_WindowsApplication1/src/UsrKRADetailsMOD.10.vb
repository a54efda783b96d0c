' Fills five lookup editors with rows from reference tables when each editor's window handle is
' created, so the data is loaded only once the control is actually shown. Every handler follows
' the same path: it builds a SELECT, optionally appends a random marker and encrypts the text when
' gblnEncryptWorkingCopy is "True", fetches the rows through GetTableData, and then binds the
' rows' DefaultView as the editor's data source. The editor shows a text column and stores a
' hidden ID column as its value. Option Compare Text makes all string comparisons here
' case-insensitive, so a flag of "true" also enables encryption.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs on the residential proof editor's HandleCreated. The Nothing check below means a
    ''' recreated handle does not reload or re-add columns once a data source is bound.
    ''' </summary>
    Private Sub UsrKRADetailsMOD_HandleCreated(sender As Object, e As EventArgs) Handles leshkraresproof.HandleCreated
        Dim sql As String = "", gErrDesc As String = ""
        Dim iCtr As Integer
        Try
            ' If an earlier attempt threw before DataSource was assigned, it is still Nothing, so
            ' the next handle creation retries the whole load.
            If leshkraresproof.Properties.DataSource Is Nothing Then
                sql = "SELECT * FROM xLDResProof"
                ' The flag is compared as text, not as a Boolean, so only a value equal to "True"
                ' (in any letter case) switches encryption on.
                If gblnEncryptWorkingCopy = "True" Then
                    strSessionToken = Rnd()
                    sql = sql + "/*" + strSessionToken
                    Logger.WriteLog(LogCategory.Info, "Session token :" & sql)
                    ' Both log lines are written before and after this call. The encrypted text,
                    ' not the plain SQL, is what GetTableData receives whenever the flag is set.
                    sql = EncryptSql(sql, "SESSION")
                    Logger.WriteLog(LogCategory.Info, "Session token encrypted :" & sql)
                End If
                With leshkraresproof
                    ' If GetTableData returned Nothing, reading DefaultView would raise a
                    ' NullReferenceException, which the Catch below reports and leaves DataSource
                    ' unset.
                    .Properties.DataSource = GetTableData(sql, gConnStr, dbType, gDbParams(0), gErrDesc, gblnEncryptWorkingCopy).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the popup never opened automatically, typed text is matched through
                    ' AutoComplete against the display column instead of opening the drop-down.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    ' Space closes the popup when it is open.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    iCtr = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ResProofId", 20, "Residential Proof ID"))
                    iCtr = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ResProof", 20, "Residential Proof"))

                    ' The editor shows the proof text while its EditValue holds the matching
                    ' ResProofId, so code reading the value gets the ID, not the text.
                    .Properties.DisplayMember = "ResProof"
                    .Properties.ValueMember = "ResProofId"
                    .Properties.Columns.Item("ResProofId").Visible = False
                    ' The text box is hidden, so the editor displays only the display text of the
                    ' selected row.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Errors are shown to the user instead of propagating, so a failed lookup load leaves
            ' this editor empty without stopping the control from being created.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading sequence as the residential proof editor, bound to residential status rows,
    ''' with ResSts shown and ResStsId stored as the value.
    ''' </summary>
    Private Sub UsrKRADetailsMOD_HandleCreated1(sender As Object, e As EventArgs) Handles leshkraresstatus.HandleCreated
        Dim sql As String = "", gErrDesc As String = ""
        Dim iCtr As Integer
        Try
            If leshkraresstatus.Properties.DataSource Is Nothing Then
                sql = "SELECT * FROM xLDResSts"
                If gblnEncryptWorkingCopy = "True" Then
                    strSessionToken = Rnd()
                    sql = sql + "/*" + strSessionToken
                    Logger.WriteLog(LogCategory.Info, "Session token :" & sql)
                    sql = EncryptSql(sql, "SESSION")
                    Logger.WriteLog(LogCategory.Info, "Session token encrypted :" & sql)
                End If
                With leshkraresstatus
                    .Properties.DataSource = GetTableData(sql, gConnStr, dbType, gDbParams(0), gErrDesc, gblnEncryptWorkingCopy).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    iCtr = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ResStsId", 20, "Residential Status ID"))
                    iCtr = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ResSts", 20, "Residential Status"))

                    .Properties.DisplayMember = "ResSts"
                    .Properties.ValueMember = "ResStsId"
                    .Properties.Columns.Item("ResStsId").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads income ranges. Unlike the other handlers, it adds columns only when none exist yet.
    ''' </summary>
    Private Sub UsrKRADetailsMOD_HandleCreated2(sender As Object, e As EventArgs) Handles lethkraannualincome.HandleCreated
        Dim sql As String = "", gErrDesc As String = ""
        Try
            If lethkraannualincome.Properties.DataSource Is Nothing Then
                ' The aliases rename the table's columns to IncomeID and IncomeRange, which are
                ' the field names the lookup columns and the Display/Value members below rely on.
                sql = "SELECT Inc_Id IncomeID, Inc_Range IncomeRange From xLDIncRng"
                If gblnEncryptWorkingCopy = "True" Then
                    strSessionToken = Rnd()
                    sql = sql + "/*" + strSessionToken
                    Logger.WriteLog(LogCategory.Info, "Session token :" & sql)
                    sql = EncryptSql(sql, "SESSION")
                    Logger.WriteLog(LogCategory.Info, "Session token encrypted :" & sql)
                End If
                With lethkraannualincome
                    .Properties.DataSource = GetTableData(sql, gConnStr, dbType, gDbParams(0), gErrDesc, gblnEncryptWorkingCopy).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Columns defined earlier, for example in the designer, are kept as they are.
                    ' IncomeRange is added first, so it is the first column in the popup.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IncomeRange", 20, "Income Range"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IncomeID", 20, "Income ID"))
                    End If
                    .Properties.DisplayMember = "IncomeRange"
                    .Properties.ValueMember = "IncomeID"
                    ' This line assumes an IncomeID column exists, whether it was added above or
                    ' already defined, otherwise Item returns nothing to hide and the Catch
                    ' reports the error.
                    .Properties.Columns.Item("IncomeID").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads address proof types for the correspondence address, optionally limited to a fixed set
    ''' of IDs.
    ''' </summary>
    Private Sub UsrKRADetailsMOD_HandleCreated3(sender As Object, e As EventArgs) Handles lethkracorraddproof.HandleCreated
        Dim sql As String = "", gErrDesc As String = ""
        Dim iCtr As Integer
        Try
            If lethkracorraddproof.Properties.DataSource Is Nothing Then
                ' The leading spaces on each fragment keep the appended clauses separated when
                ' they are joined.
                sql += " SELECT * FROM xLDAddProof"
                ' When gcbProdInfo differs from the compared product string (ignoring case), only
                ' rows with IDs 70, 71 and 72 are listed. Otherwise the whole table is listed.
                If gcbProdInfo <> "Contoso-Prod" Then sql += " where addrproofid in (70,71,72)"
                ' ORDER BY is appended after the optional WHERE clause, because SQL requires that
                ' order. The marker and encryption are added only after the full statement is
                ' built.
                sql += " ORDER BY AddrProofID"
                If gblnEncryptWorkingCopy = "True" Then
                    strSessionToken = Rnd()
                    sql = sql + "/*" + strSessionToken
                    Logger.WriteLog(LogCategory.Info, "Session token :" & sql)
                    sql = EncryptSql(sql, "SESSION")
                    Logger.WriteLog(LogCategory.Info, "Session token encrypted :" & sql)
                End If
                With lethkracorraddproof
                    .Properties.DataSource = GetTableData(sql, gConnStr, dbType, gDbParams(0), gErrDesc, gblnEncryptWorkingCopy).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    iCtr = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AddrProofID", 20, "Address Proof ID"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AddrProof", 20, "Address Proof"))

                    .Properties.DisplayMember = "AddrProof"
                    .Properties.ValueMember = "AddrProofID"
                    ' AddrProofID is kept as the stored value but hidden from the popup, so users
                    ' pick by proof name only.
                    .Properties.Columns.Item("AddrProofID").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the country list for the correspondence address using the same sequence, showing
    ''' Country and storing Countryid.
    ''' </summary>
    Private Sub UsrKRADetailsMOD_HandleCreated4(sender As Object, e As EventArgs) Handles lethkracorrcountry.HandleCreated
        Dim sql As String = "", gErrDesc As String = ""
        Dim iCtr As Integer
        Try
            If lethkracorrcountry.Properties.DataSource Is Nothing Then
                sql += " select * from xLDCountry"
                If gblnEncryptWorkingCopy = "True" Then
                    strSessionToken = Rnd()
                    sql = sql + "/*" + strSessionToken
                    Logger.WriteLog(LogCategory.Info, "Session token :" & sql)
                    sql = EncryptSql(sql, "SESSION")
                    Logger.WriteLog(LogCategory.Info, "Session token encrypted :" & sql)
                End If
                With lethkracorrcountry
                    .Properties.DataSource = GetTableData(sql, gConnStr, dbType, gDbParams(0), gErrDesc, gblnEncryptWorkingCopy).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    iCtr = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Countryid", 20, "Country ID"))
                    iCtr = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Country", 20, "Country"))

                    .Properties.DisplayMember = "Country"
                    ' Countryid must match the column name returned by "select *" for the value
                    ' binding to find the field.
                    .Properties.ValueMember = "Countryid"
                    .Properties.Columns.Item("Countryid").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
