' Loads the code-set lookup pickers of this NSDL details control from ZENSATRO_CMN_CODESET_M, each
' one when its window handle is created. Each handler builds a SELECT filtered on one DDL_ID. When
' CclServerTypeId is 1 it salts, logs and encrypts that SELECT. It then runs the query through
' GetDataTable with the shared connection settings, binds the DefaultView and sets up the lookup
' columns and the display and value members. Most handlers load only while their DataSource is
' Nothing, so calling them twice does no harm; the category handler clears its own source first
' and then drives the other pickers. Option Compare Text makes the string equality tests below,
' such as the "Maker" and ddl_id checks, ignore case.
Option Compare Text

Imports TORVEDOR.Utils
Imports DevExpress.XtraEditors
Imports CCMService.Common
Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Clearing the source first makes the If below always pass, so every handle creation of this
    ''' picker queries again and rebuilds its columns.
    ''' </summary>
    Private Sub lensdlcategory_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcategory.HandleCreated
        ' wlstring starts empty because the query is built by appending fragments; CclDesc is only
        ' passed to GetDataTable and is not read again here.
        Dim wlstring As String = ""
        Dim CclDesc As String = ""
        lensdlcategory.Properties.DataSource = Nothing
        ' The columns below are added without checking Columns.Count, so clearing them first keeps
        ' each reload at exactly one ID and one Description column instead of stacking a new pair
        ' on every handle creation.
        lensdlcategory.Properties.Columns.Clear()
        Try
            With lensdlcategory
                If .Properties.DataSource Is Nothing Then

                    ' Each fragment starts with a space so the appended clauses stay separated;
                    ' the status clause keeps only rows with DDL_I_Status = 1.
                    wlstring &= " Select DDL_ID, DDL_VALUE FROM ZENSATRO_CMN_CODESET_M Where DDL_ID like 'DDL_NSDL_Cat'"
                    wlstring &= " and DDL_I_Status=1"

                    ' Only server type 1 gets the changed text: a fresh Rnd value in [0, 1), such
                    ' as 0.53, is appended after the separator, the salted query is logged, and
                    ' the whole string is encrypted before GetDataTable sees it; any other type
                    ' sends the plain SELECT.
                    If CclServerTypeId = 1 Then
                        ' gRandomSalt is shared and overwritten by every loading handler, so after
                        ' the chained calls at the end it holds the salt of whichever query was
                        ' built last.
                        gRandomSalt = CStr(Rnd())
                        wlstring = wlstring & "<SALT_SEPARATOR>" & gRandomSalt
                        Logger.WriteLog(LogCategory.Info, "<LOG_PREFIX>" & wlstring)
                        wlstring = CommonCryptoEngine.EncryptSql(wlstring, "<SQL_ENCRYPTION_KEY>")
                    End If

                    ' GetDataTable also receives the server type, and the picker binds to the
                    ' table's DefaultView; if the query throws, the column setup and the chained
                    ' calls are skipped and the Catch runs.
                    .Properties.DataSource = GetDataTable(wlstring, CclConnectionString, CclProviderName, CclSchemaNames(0), CclDesc, CclServerTypeId).DefaultView

                    Dim Column1 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    Dim Column2 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    Column1 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_ID", 10, "ID")
                    Dim I As Integer = .Properties.Columns.Add(Column1)

                    Column2 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_VALUE", 10, "Description")

                    Dim J As Integer = .Properties.Columns.Add(Column2)

                    ' The popup shows the ID column while DDL_VALUE is hidden, yet ValueMember is
                    ' DDL_VALUE, so EditValue carries the description text of the chosen row while
                    ' the box shows its ID.
                    .Properties.DisplayMember = "DDL_ID"
                    .Properties.ValueMember = "DDL_VALUE"
                    .Properties.Columns("DDL_VALUE").Visible = False


                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
                ' These calls run after the category list is bound and pass on the category's
                ' sender and arguments. The occupation and financial handlers load only while
                ' their own source is Nothing, so running them again after their own HandleCreated
                ' adds no second set of columns.
                lensdlcategorytype_HandleCreated(sender, e)
                lensdloccupation_HandleCreated(sender, e)
                BindRelatedLookup1(sender, e)
                BindRelatedLookup2(sender, e)
                lensdlfintranftold_HandleCreated(sender, e)
            End With
        Catch ex As Exception
            ' If one chained call throws here, the calls after it in the sequence are skipped for
            ' this handle creation.
            ShowError(ex, Nothing)
        End Try

    End Sub

    Private Sub lensdlcategorysubtype_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcategorysubtype.HandleCreated
        Dim wlstring As String = ""
        Dim CclDesc As String = ""
        Try
            ' Until the category type holds non-blank text, both guards leave the subtype picker
            ' and any earlier list untouched; Nothing is tested first because ToString on it would
            ' throw.
            If lensdlcategorytype.EditValue Is Nothing Then Exit Sub
            If lensdlcategorytype.EditValue.ToString.Trim = "" Then Exit Sub
            ' Clearing the source forces a requery for the current category type on every call,
            ' and the column count check below stops the two columns from being added twice.
            lensdlcategorysubtype.Properties.DataSource = Nothing
            With lensdlcategorysubtype
                If .Properties.DataSource Is Nothing Then

                    wlstring &= " Select DDL_ID, DDL_VALUE"
                    wlstring &= " FROM ZENSATRO_CMN_CODESET_M"
                    ' The category type's EditValue becomes the DDL_ID filter, so the rows
                    ' returned are that type's subtypes; doubling each single quote keeps the
                    ' value inside the literal, e.g. A'B becomes 'A''B'.
                    wlstring = wlstring & " Where DDL_ID like '" & lensdlcategorytype.EditValue.ToString.Replace("'", "''") & "'"
                    wlstring &= ";"

                    If CclServerTypeId = 1 Then
                        gRandomSalt = CStr(Rnd())
                        wlstring = wlstring & "<SALT_SEPARATOR>" & gRandomSalt
                        Logger.WriteLog(LogCategory.Info, "<LOG_PREFIX>" & wlstring)
                        wlstring = CommonCryptoEngine.EncryptSql(wlstring, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = GetDataTable(wlstring, CclConnectionString, CclProviderName, CclSchemaNames(0), CclDesc, CclServerTypeId).DefaultView
                    If .Properties.Columns.Count = 0 Then
                        Dim Column1 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                        Dim Column2 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                        Column1 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_VALUE", 10, "Description")
                        .Properties.Columns.Add(Column1)
                        Column2 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_ID", 10, "ID")
                        Dim J As Integer = .Properties.Columns.Add(Column2)
                    End If
                    ' This runs on every load, even when the columns already existed, so DDL_ID
                    ' stays hidden; the description is displayed and the ID is stored.
                    .Properties.Columns("DDL_ID").Visible = False

                    .Properties.DisplayMember = "DDL_VALUE"
                    .Properties.ValueMember = "DDL_ID"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Both sides of And are evaluated, and the text test ignores case. For an
                    ' existing record whose ddl_id is DDL_NSDL_Type, the first row of the new list
                    ' is selected.
                    If lclientcommonddl.ddl_id = "DDL_NSDL_Type" And lclientcommonddl.IsNew = False Then
                        .ItemIndex = 0
                    End If

                End If
            End With
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub


    Private Sub lensdlfintranftold_HandleCreated(sender As Object, e As EventArgs) Handles lensdlfintranftold.HandleCreated
        Dim wlstring As String = ""
        Dim CclDesc As String = ""
        Try
            With lensdlfintranftold
                ' This handler does not clear its source, so after the first successful load any
                ' later call, including the one from the category handler, returns without
                ' querying.
                If .Properties.DataSource Is Nothing Then
                    ' No status clause here, so rows of any DDL_I_Status are listed; the trailing
                    ' semicolon is part of the text that gets salted and encrypted.
                    wlstring &= " Select DDL_ID, DDL_VALUE FROM ZENSATRO_CMN_CODESET_M Where DDL_ID like 'DDL_NSDL_FinancialT'; "

                    If CclServerTypeId = 1 Then
                        gRandomSalt = CStr(Rnd())
                        wlstring = wlstring & "<SALT_SEPARATOR>" & gRandomSalt
                        Logger.WriteLog(LogCategory.Info, "<LOG_PREFIX>" & wlstring)
                        wlstring = CommonCryptoEngine.EncryptSql(wlstring, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = GetDataTable(wlstring, CclConnectionString, CclProviderName, CclSchemaNames(0), CclDesc, CclServerTypeId).DefaultView
                    Dim Column1 As DevExpress.XtraEditors.Controls.LookUpColumnInfo

                    ' One column serves as both display and value member, so EditValue is the same
                    ' DDL_VALUE text the user sees.
                    Column1 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_VALUE", 8, "DDL_VALUE")

                    .Properties.Columns.Add(Column1)

                    .Properties.DisplayMember = "DDL_VALUE"
                    .Properties.ValueMember = "DDL_VALUE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try

    End Sub

    Private Sub lensdlforeignpreference_HandleCreated(sender As Object, e As EventArgs) Handles lensdlforeignpreference.HandleCreated
        Dim wlstring As String = ""
        Dim CclDesc As String = ""
        Try
            With lensdlforeignpreference
                If .Properties.DataSource Is Nothing Then
                    wlstring &= " Select DDL_ID, DDL_VALUE FROM ZENSATRO_CMN_CODESET_M Where DDL_ID like 'DDL_NSDL_forigenpref'; "

                    If CclServerTypeId = 1 Then
                        gRandomSalt = CStr(Rnd())
                        wlstring = wlstring & "<SALT_SEPARATOR>" & gRandomSalt
                        Logger.WriteLog(LogCategory.Info, "<LOG_PREFIX>" & wlstring)
                        wlstring = CommonCryptoEngine.EncryptSql(wlstring, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = GetDataTable(wlstring, CclConnectionString, CclProviderName, CclSchemaNames(0), CclDesc, CclServerTypeId).DefaultView
                    Dim Column1 As DevExpress.XtraEditors.Controls.LookUpColumnInfo

                    ' Only DDL_ID is shown, and it is also the value member, so the ID the user
                    ' picks is exactly what EditValue holds.
                    Column1 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_ID", 10, "DDL_ID")
                    Dim I As Integer = .Properties.Columns.Add(Column1)

                    .Properties.DisplayMember = "DDL_ID"
                    .Properties.ValueMember = "DDL_ID"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdloccupation_HandleCreated(sender As Object, e As EventArgs) Handles lensdloccupation.HandleCreated
        Dim wlstring As String = ""
        Dim CclDesc As String = ""
        Try
            With lensdloccupation
                ' Once this picker has a source, the guard turns the category handler's second
                ' call into a no-op, which matters because the columns below are added without a
                ' count check.
                If .Properties.DataSource Is Nothing Then

                    wlstring &= " Select DDL_ID, DDL_VALUE FROM ZENSATRO_CMN_CODESET_M"
                    wlstring &= " Where DDL_ID like 'DDL_NSDL_Occupation'"

                    If CclServerTypeId = 1 Then
                        gRandomSalt = CStr(Rnd())
                        wlstring = wlstring & "<SALT_SEPARATOR>" & gRandomSalt
                        Logger.WriteLog(LogCategory.Info, "<LOG_PREFIX>" & wlstring)
                        wlstring = CommonCryptoEngine.EncryptSql(wlstring, "<SQL_ENCRYPTION_KEY>")
                    End If

                    .Properties.DataSource = GetDataTable(wlstring, CclConnectionString, CclProviderName, CclSchemaNames(0), CclDesc, CclServerTypeId).DefaultView

                    Dim Column1 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    Dim Column2 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    Column1 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_ID", 10, "ID")
                    Dim I As Integer = .Properties.Columns.Add(Column1)

                    Column2 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_VALUE", 10, "Description")
                    Dim J As Integer = .Properties.Columns.Add(Column2)
                    ' This uses the same arrangement as the category picker: the ID is visible and
                    ' the description is hidden but becomes EditValue.
                    .Properties.Columns("DDL_VALUE").Visible = False
                    .Properties.DisplayMember = "DDL_ID"
                    .Properties.ValueMember = "DDL_VALUE"

                    .Properties.ShowPopupShadow = False

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try

    End Sub

    Private Sub lensdlbillingfrequency_HandleCreated(sender As Object, e As EventArgs) Handles lensdlbillingfrequency.HandleCreated
        Dim wlstring As String = ""
        Dim CclDesc As String = ""
        Try
            With lensdlbillingfrequency
                If .Properties.DataSource Is Nothing Then

                    ' Only when gUserInfo(16) equals "Maker", in any case, is the list limited to
                    ' rows with DDL_I_Status = 1; any other value lists every billing frequency
                    ' row.
                    If gUserInfo(16) = "Maker" Then
                        wlstring &= " Select DDL_ID, DDL_VALUE FROM ZENSATRO_CMN_CODESET_M Where DDL_ID like 'DDL_NSDL_Billi'"
                        wlstring &= " and DDL_I_Status=1"
                    Else
                        wlstring &= " Select DDL_ID, DDL_VALUE FROM ZENSATRO_CMN_CODESET_M Where DDL_ID like 'DDL_NSDL_Billi'"
                    End If

                    If CclServerTypeId = 1 Then
                        gRandomSalt = CStr(Rnd())
                        wlstring = wlstring & "<SALT_SEPARATOR>" & gRandomSalt
                        Logger.WriteLog(LogCategory.Info, "<LOG_PREFIX>" & wlstring)
                        wlstring = CommonCryptoEngine.EncryptSql(wlstring, "<SQL_ENCRYPTION_KEY>")
                    End If

                    .Properties.DataSource = GetDataTable(wlstring, CclConnectionString, CclProviderName, CclSchemaNames(0), CclDesc, CclServerTypeId).DefaultView

                    Dim Column1 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    Dim Column2 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    ' The visible column header reads Billing Frequency; as in the category
                    ' picker, the hidden DDL_VALUE becomes EditValue.
                    Column1 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_ID", 10, "Billing Frequency")
                    Dim I As Integer = .Properties.Columns.Add(Column1)

                    Column2 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DDL_VALUE", 10, "Description")

                    Dim J As Integer = .Properties.Columns.Add(Column2)

                    .Properties.Columns("DDL_VALUE").Visible = False
                    .Properties.DisplayMember = "DDL_ID"

                    .Properties.ValueMember = "DDL_VALUE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub
End Class
