' Fills four DevExpress lookup editors on this user control with code and value rows, each loaded
' when that editor's window handle is created. Each handler builds a select against a master
' table. When slbcoperation is Sbcoperation.create, it appends dlgdata.Wherecondition and a new
' random string kept in slbcpka, logs the query, runs it through CommonCryptoEngine.EncryptSql
' with relatedfields, and logs the result. The query then goes to clskrauiDBconn.GetAllData with
' Pmode, Pconntype and dlgdata.orclconstr(0), and the returned table's DefaultView becomes the
' editor's data source. slbcoperation, slbcresource and dlgdata must be ready before the handles
' are created, because the handlers read them then.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fills the annual income lookup from the ANIN group. Any exception is handed to ErrorLog and
    ''' is not rethrown.
    ''' </summary>
    Friend Sub lefhkraAnnualIncome_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraAnnualIncome.HandleCreated
        Dim query As String = ""
        Dim relatedfields As String = ""
        ' Clearing the source first makes the check below always pass, so the list is reloaded
        ' every time the handle is recreated.
        lefhkraAnnualIncome.Properties.DataSource = Nothing

        Try

            If lefhkraAnnualIncome.Properties.DataSource Is Nothing Then
                query = query & "Select ssmmacode,ssmmavalue from kramastertable5 where ssmmastatus='A'and ssmmagroup='ANIN' "
                If slbcoperation = Sbcoperation.create Then
                    ' Rnd returns a Single in [0,1), so slbcpka holds its text form, such as
                    ' "0.7055475". Every handler that runs in create mode overwrites slbcpka, so
                    ' the value left there comes from the last one to run.
                    slbcpka = CStr(Rnd())
                    ' The order is base query, then dlgdata.Wherecondition, then slbcpka, joined
                    ' with no separator added here.
                    query = query & dlgdata.Wherecondition & slbcpka
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                    ' The encrypted text replaces query, so GetAllData gets encrypted SQL in
                    ' create mode and plain SQL in any other mode.
                    query = CommonCryptoEngine.EncryptSql(query, relatedfields)
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                End If
                With lefhkraAnnualIncome
                    ' Only the DefaultView of the returned table is bound, so the editor reads
                    ' rows through that view.
                    .Properties.DataSource = clskrauiDBconn.GetAllData(query, Pmode, Pconntype, dlgdata.orclconstr(0), relatedfields, slbcoperation).DefaultView
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Columns are added only when none exist, so a handle recreated later keeps
                    ' the same two columns and does not add more.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ssmmacode", 20, "ssmmacode"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ssmmavalue", 20, "ssmmavalue"))
                    End If
                    .Properties.DisplayMember = "ssmmacode"
                    .Properties.ValueMember = "ssmmavalue"
                    ' Hiding the value column leaves only ssmmacode visible in the popup. This
                    ' line must follow the column adds, because the indexer looks the column up by
                    ' field name.
                    .Properties.Columns("ssmmavalue").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup is never opened on its own. The user types with auto-complete
                    ' against DisplayMember, and Space closes an open popup.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the COST group into the company status lookup. The source is not cleared first, so it
    ''' loads only while DataSource is still empty.
    ''' </summary>
    Friend Sub lefhkracompanystatus_HandleCreated(sender As Object, e As EventArgs) Handles lefhkracompanystatus.HandleCreated
        Dim query As String = ""
        Dim relatedfields As String = ""


        Try
            If lefhkracompanystatus.Properties.DataSource Is Nothing Then

                query = query & "Select ssmmacode,ssmmavalue from kramastertable5 where ssmmastatus='A'and ssmmagroup='COST' "
                If slbcoperation = Sbcoperation.create Then
                    slbcpka = CStr(Rnd())
                    query = query & dlgdata.Wherecondition & slbcpka
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                    query = CommonCryptoEngine.EncryptSql(query, relatedfields)
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                End If
                With lefhkracompanystatus
                    .Properties.DataSource = clskrauiDBconn.GetAllData(query, Pmode, Pconntype, dlgdata.orclconstr(0), relatedfields, slbcoperation).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Here the value column is added first at width 20, with the code column at
                    ' width 40, and neither add checks Columns.Count.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ssmmavalue", 20, "ssmmavalue"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ssmmacode", 40, "ssmmacode"))
                    .Properties.DisplayMember = "ssmmacode"
                    .Properties.ValueMember = "ssmmavalue"
                    .Properties.Columns("ssmmavalue").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Loads active countries. ctrydesc is shown and ctrycode is the stored value.
    ''' </summary>
    Private Sub lefhkracorraddresscountry_HandleCreated(sender As Object, e As EventArgs) Handles lefhkracorraddresscountry.HandleCreated
        Dim query As String = ""
        Dim relatedfields As String = ""

        ' Clearing makes each handle creation reload the country list.
        lefhkracorraddresscountry.Properties.DataSource = Nothing

        Try
            If lefhkracorraddresscountry.Properties.DataSource Is Nothing Then

                query = query & "Select ctrycode,ctrydesc from cottrymst  where ctrystatus='A' "
                If slbcoperation = Sbcoperation.create Then
                    slbcpka = CStr(Rnd())
                    query = query & dlgdata.Wherecondition & slbcpka
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                    query = CommonCryptoEngine.EncryptSql(query, relatedfields)
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                End If

                With lefhkracorraddresscountry
                    .Properties.DataSource = clskrauiDBconn.GetAllData(query, Pmode, Pconntype, dlgdata.orclconstr(0), relatedfields, slbcoperation).DefaultView
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ctrycode", 20, "ctrycode"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ctrydesc", 20, "ctrydesc"))
                    End If
                    .Properties.DisplayMember = "ctrydesc"
                    .Properties.ValueMember = "ctrycode"
                    ' Hiding ctrycode means the popup lists only country descriptions.
                    ' ShowDropDown is left at its default here, unlike in the two handlers above.
                    .Properties.Columns("ctrycode").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the ADPR address proof codes from kracodemaster, which is a different table from the
    ''' first two handlers.
    ''' </summary>
    Private Sub lefhkracorraddressproof_HandleCreated(sender As Object, e As EventArgs) Handles lefhkracorraddressproof.HandleCreated
        Dim query As String = ""
        Dim relatedfields As String = ""

        Try
            If lefhkracorraddressproof.Properties.DataSource Is Nothing Then


                query = query & "Select ssmmacode,ssmmavalue from kracodemaster  where ssmmagroup='ADPR'  and ssmmastatus='A' "
                ' Because of Option Compare Text, this comparison ignores case, so "d" also skips
                ' the filter. For any other value of slbcresource, the 'PN' code is excluded
                ' before the create-mode suffix is appended.
                If slbcresource <> "D" Then query = query + " and ssmmacode not in ('PN')"
                If slbcoperation = Sbcoperation.create Then
                    slbcpka = CStr(Rnd())
                    query = query & dlgdata.Wherecondition & slbcpka
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                    query = CommonCryptoEngine.EncryptSql(query, relatedfields)
                    Logger.WriteLog(LogCategory.Information, relatedfields & query)
                End If
                With lefhkracorraddressproof
                    ' The data source is set only on this first load. A later handle creation with
                    ' a non-empty source skips the whole block.
                    .Properties.DataSource = clskrauiDBconn.GetAllData(query, Pmode, Pconntype, dlgdata.orclconstr(0), relatedfields, slbcoperation).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ssmmavalue", 20, "ssmmavalue"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ssmmacode", 20, "ssmmacode"))
                    ' ssmmacode is displayed and ssmmavalue is stored, matching the annual income
                    ' and company status editors.
                    .Properties.DisplayMember = "ssmmacode"
                    .Properties.ValueMember = "ssmmavalue"
                    .Properties.Columns("ssmmavalue").Visible = False
                End With
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub

End Class
