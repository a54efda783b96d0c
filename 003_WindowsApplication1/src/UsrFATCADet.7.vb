' Loads the reference lists behind the FATCA lookup editors the first time each editor's window
' handle is created, and switches the dependent category lists when the FFI flag editors are
' validated. Each HandleCreated handler builds a SELECT, tags and logs it when DebugMode is 1,
' runs it through oDMGet.DBGet on CCMConn(0) and binds the returned table's DefaultView before
' adding columns and member names. The DataSource check limits each editor to one load. The
' Validating handlers leave the category filling to objFatcaDet, keyed on the text the flag
' editors show when focus leaves them.
Option Compare Text
Imports CCMService.Common
Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves five country lookups, so it works through the late-bound sender rather
    ''' than a named control; each editor that raises HandleCreated gets its own copy of the list.
    ''' </summary>
    Private Sub leFatcaCountryofReg_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaCountryofReg.HandleCreated, _
       lefatcaSHCountry.HandleCreated, lefatcaTHCountry.HandleCreated, _
       lefatcaPOACountry.HandleCreated, lefatcaGuarCountry.HandleCreated

        ' Option Compare Text makes this test case-insensitive, so "jp" also exits; those editors
        ' are left with no data source.
        If CCM_Country = "JP" Then Exit Sub

        Dim QueryX As String = ""
        Dim ErrMsg As String = ""

        Try
            ' HandleCreated can fire again if the handle is recreated; without this guard the
            ' query would rerun and the Code and Country columns would be added a second time.
            If sender.Properties.DataSource Is Nothing Then
                QueryX = QueryX & "select distinct(countryCodes) countryCodes,countryName from CMCountryCodes"

                With sender
                    If DebugMode = 1 Then
                        ' Rnd returns a value from 0 up to but not including 1. It is appended as
                        ' an SQL comment so the query in the debug log can be matched to this
                        ' call.
                        DebugLogKey = Rnd()
                        QueryX = QueryX & vbNewLine & "-- " & DebugLogKey
                        Logger.WriteLog(LogCategory.DEBUG, "Query " & QueryX)
                        ' Only in debug mode is the tagged query passed through EncryptSql before
                        ' DBGet runs it; otherwise the plain text goes to DBGet.
                        QueryX = CommonCryptoEngine.EncryptSql(QueryX, "N")
                    End If

                    ' DBGet also receives ErrMsg, but this handler never reads it afterwards; an
                    ' exception is left to the Catch block.
                    .Properties.DataSource = oDMGet.DBGet(QueryX, CCMDBType, CCMSchema, CCMConn(0), ErrMsg, DebugMode).DefaultView

                    .Properties.ShowPopupShadow = False

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                    ' Typing does not open the list, and Space is set as the key that closes the
                    ' popup, so the popup is the way to pick a value.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    'add columns
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("countryCodes", 20, "Code"))
                    Dim SecondCol = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("countryName", 20, "Country"))

                    'set display member which is a column name
                    .Properties.DisplayMember = "countryName"

                    'set value member which data value that user selects from look up list  
                    .Properties.ValueMember = "countryCodes"

                    ' The code stays the stored value through ValueMember while only the country
                    ' name is shown in the popup.
                    .Properties.Columns("countryCodes").Visible = False

                    ' The text box cannot be typed into, so the editor's value can only come from
                    ' the list.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With

            End If
        Catch ex As Exception
            ' Errors are passed to HandleException, so a failed load leaves the editor unbound
            ' rather than stopping the control.
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub leFatcaNonIndFFiflag_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaNonIndFFiflag.HandleCreated

        Dim QueryX As String = ""
        Dim ErrMsg As String = ""

        Try
            ' Unlike the country handler, this one names its editor directly, so it serves only
            ' leFatcaNonIndFFiflag.
            With leFatcaNonIndFFiflag
                If .Properties.DataSource Is Nothing Then

                    QueryX = QueryX & "select distinct(NFFI) from CMCountryIsic"

                    If DebugMode = 1 Then
                        DebugLogKey = Rnd()
                        QueryX = QueryX & vbNewLine & "-- " & DebugLogKey
                        Logger.WriteLog(LogCategory.DEBUG, "Query " & QueryX)
                        QueryX = CommonCryptoEngine.EncryptSql(QueryX, "N")
                    End If

                    .Properties.DataSource = oDMGet.DBGet(QueryX, CCMDBType, CCMSchema, CCMConn(0), ErrMsg, DebugMode).DefaultView

                    'add columns
                    Dim FirstCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NFFI", 10, "NFFI"))

                    'set display member which is a column name
                    .Properties.DisplayMember = "NFFI"

                    'set value member which data value that user selects from look up list  
                    .Properties.ValueMember = "NFFI"

                    .Properties.ShowPopupShadow = False

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    Private Sub leFatcaFatcaglobalISICNo_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaFatcaglobalISICNo.HandleCreated

        Dim QueryX As String = ""
        Dim ErrMsg As String = ""

        Try
            With leFatcaFatcaglobalISICNo
                If .Properties.DataSource Is Nothing Then

                    ' The global and local ISIC editors run the same query against the same table,
                    ' so each gets its own identical list of codes and descriptions.
                    QueryX = QueryX & "select distinct(isicCODE),isic_name from cmcountryIsic"

                    If DebugMode = 1 Then
                        DebugLogKey = Rnd()
                        QueryX = QueryX & vbNewLine & "-- " & DebugLogKey
                        Logger.WriteLog(LogCategory.DEBUG, "Query " & QueryX)
                        QueryX = CommonCryptoEngine.EncryptSql(QueryX, "N")
                    End If

                    ' The value member is the ISIC code while the description is shown, so the
                    ' chosen value is the code even though the user sees only the name.
                    .Properties.DataSource = oDMGet.DBGet(QueryX, CCMDBType, CCMSchema, CCMConn(0), ErrMsg, DebugMode).DefaultView

                    'add columns
                    Dim FirstCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("isicCode", 10, "Code"))
                    Dim SecondCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("isic_name", 100, "Description"))

                    'set display member which is a column name
                    .Properties.DisplayMember = "isic_name"
                    'set value member which data value that user selects from look up list  
                    .Properties.ValueMember = "isicCode"

                    .Properties.ShowPopupShadow = False

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    Private Sub leFatcaFatcalocalISICNo_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaFatcalocalISICNo.HandleCreated

        Dim QueryX As String = ""
        Dim ErrMsg As String = ""

        Try
            With leFatcaFatcalocalISICNo
                If .Properties.DataSource Is Nothing Then

                    QueryX = QueryX & "select distinct(isicCODE),isic_name from cmcountryIsic"

                    If DebugMode = 1 Then
                        DebugLogKey = Rnd()
                        QueryX = QueryX & vbNewLine & "-- " & DebugLogKey
                        Logger.WriteLog(LogCategory.DEBUG, "Query " & QueryX)
                        QueryX = CommonCryptoEngine.EncryptSql(QueryX, "N")
                    End If

                    .Properties.DataSource = oDMGet.DBGet(QueryX, CCMDBType, CCMSchema, CCMConn(0), ErrMsg, DebugMode).DefaultView

                    'add columns
                    Dim FirstCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("isicCode", 10, "Code"))
                    Dim SecondCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("isic_name", 100, "Description"))

                    'set display member which is a column name
                    .Properties.DisplayMember = "isic_name"
                    'set value member which data value that user selects from look up list  
                    .Properties.ValueMember = "isicCode"

                    .Properties.ShowPopupShadow = False

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    Private Sub leFatcaNonIndFFiflag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leFatcaNonIndFFiflag.Validating
        ' Option Compare Text makes this match "FFI" in any case; any other text, including empty,
        ' takes the other branch.
        If leFatcaNonIndFFiflag.Text = "FFI" Then
            objFatcaDet.FillFatcaNonffiCategoryFI()
        Else
            objFatcaDet.FillFatcaNonffiCategoryNFI()
        End If
    End Sub
    Private Sub leFatcaEntity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leFatcaEntity.Validating
        ' Same rule as for the NFFI flag: text equal to "FFI" in any case fills the FFI entity
        ' categories, and anything else fills the other set.
        If leFatcaEntity.Text = "FFI" Then
            objFatcaDet.FillFatcaNonEntityCategoryFFI()
        Else
            objFatcaDet.FillFatcaNonEntityCategoryNFFI()
        End If
    End Sub
End Class
