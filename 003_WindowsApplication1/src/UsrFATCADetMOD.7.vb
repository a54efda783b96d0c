' Fills DevExpress lookup editors on the FATCA details control with database rows the first time
' each editor's window handle is created, and switches dependent category lists when a flag or
' entity lookup is validated. Each loader builds its query and, when ldcHO is "1", tags it with a
' random trailing SQL comment, logs it, encrypts it with CommonCryptoEngine.EncryptSql and logs
' the result before OraDaConn.GetDataTable runs it. The Validating handlers read the text picked
' in these lookups and hand off to leUtilities for the dependent lists. Option Compare Text makes
' the string comparisons here, such as the "FFI" tests, ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports FIBLL = LdSchil.Global

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared by the five country lookups. Because sender is declared Object, the Properties calls
    ''' are late-bound and resolve at run time against whichever editor raised the event. When
    ''' ldcMode is empty, nothing is loaded and the editors stay unbound.
    ''' </summary>
    Private Sub leFatcaCountry_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaCountryofReg.HandleCreated, lefatcaSHCountry.HandleCreated, lefatcaTHCountry.HandleCreated, lefatcaPOACountry.HandleCreated, lefatcaGuarCountry.HandleCreated
        If ldcMode = "" Then
        Else
            Dim v_sql As String = ""
            Dim v_err As String = ""
            Try
                ' This check makes the load run once per editor. A recreated handle fires
                ' HandleCreated again, and without the guard the columns below would be added a
                ' second time.
                If sender.Properties.DataSource Is Nothing Then
                    v_sql = v_sql + ""
                    If ldcHO = "1" Then
                        ' Rnd returns a Single in [0, 1). Placed after "--" it forms a line
                        ' comment the database ignores, so the query text differs between calls
                        ' without changing what is selected. Every loader overwrites randomId.
                        randomId = Rnd()
                        v_sql = v_sql + " " & "-- " & randomId
                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITHOUT ENCRYPTION: " & v_sql)
                        v_sql = CCMService.Common.CommonCryptoEngine.EncryptSql(v_sql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITH ENCRYPTION  : " & v_sql)
                    End If
                    With sender
                        ' If the fetch throws, or returns no table so that DefaultView fails, the
                        ' Catch logs the error and DataSource stays Nothing. The next handle
                        ' creation then tries again.
                        .Properties.DataSource = OraDaConn.GetDataTable(v_sql, ldcConnString, ldcUserId, ldcServers(0), v_err, ldcHO).DefaultView
                        .Properties.ShowPopupShadow = False
                        .Properties.SearchMode = SearchMode.AutoComplete
                        ' With ShowDropDown.Never the popup does not open by itself while the user
                        ' works in the box, and Space is set as the key that closes it.
                        .Properties.ShowDropDown = ShowDropDown.Never
                        .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                        .Properties.Columns.Add(New LookUpColumnInfo("", 20, ""))
                        .Properties.Columns.Add(New LookUpColumnInfo("", 20, ""))
                        .Properties.DisplayMember = ""
                        .Properties.ValueMember = ""
                        .Properties.Columns("").Visible = False
                        ' Hiding the text editor leaves the list as the only way to pick a value,
                        ' so no free text can be typed.
                        .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    End With
                End If
            Catch ex As Exception
                ' Errors are logged and swallowed, so a failed load does not stop the control from
                ' showing.
                logs(ex, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Chooses the category list from the flag text. Under Option Compare Text, "ffi" also takes
    ''' the FI branch, and any other text, including an empty box, takes the NFI branch. e.Cancel is
    ''' never set, so focus always moves on.
    ''' </summary>
    Private Sub leFatcaNonIndFFiflag_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles leFatcaNonIndFFiflag.Validating
        If (Me.leFatcaNonIndFFiflag.Text = "FFI") Then
            leUtilities.FillFatcaNonffiCategoryFI()
        Else
            leUtilities.FillFatcaNonffiCategoryNFI()
        End If

    End Sub


    ''' <summary>
    ''' Unlike the country handler, this one runs whatever ldcMode holds and works on its own named
    ''' editor instead of sender.
    ''' </summary>
    Private Sub leFatcaNonIndFFiflag_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaNonIndFFiflag.HandleCreated
        Dim v_sql As String = ""
        Dim v_err As String = ""


        Try
            With leFatcaNonIndFFiflag
                If .Properties.DataSource Is Nothing Then
                    v_sql = v_sql + " "
                    If ldcHO = "1" Then
                        randomId = Rnd()
                        v_sql = v_sql + " " & "-- " & randomId

                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITHOUT ENCRYPTION: " & v_sql)

                        v_sql = CCMService.Common.CommonCryptoEngine.EncryptSql(v_sql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITH ENCRYPTION  : " & v_sql)


                    End If
                    .Properties.DataSource = OraDaConn.GetDataTable(v_sql, ldcConnString, ldcUserId, ldcServers(0), v_err, ldcHO).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("FatcaNonIndFFiflag", 10, "FatcaNonIndFFiflag"))
                    ' One column serves as both display and value, so the editor's Text equals the
                    ' stored flag, which is what the Validating handler compares with "FFI".
                    .Properties.DisplayMember = "FatcaNonIndFFiflag"
                    .Properties.ValueMember = "FatcaNonIndFFiflag"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            logs(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the flag handler: "FFI" in any case selects the FFI entity
    ''' categories, and any other text selects the NFFI list.
    ''' </summary>
    Private Sub leFatcaEntity_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles leFatcaEntity.Validating
        If Me.leFatcaEntity.Text = "FFI" Then
            leUtilities.FillFatcaNonEntityCategoryFFI()
        Else
            leUtilities.FillFatcaNonEntityCategoryNFFI()
        End If
    End Sub

    Private Sub leFatcaFatcaglobalISICNo_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaFatcaglobalISICNo.HandleCreated
        Dim v_sql As String = ""
        Dim v_err As String = ""
        Try
            With leFatcaFatcaglobalISICNo
                If .Properties.DataSource Is Nothing Then
                    ' The trailing vbCrLf ends the FROM line, so the "--" tag added below sits on
                    ' its own line and comments out none of the query.
                    v_sql += " select FatcaGlobalIsicCode, FatcaGlobalIsicDesc " & vbCrLf & "from BICModuleLDC.FatcaGlobalIsicList" & vbCrLf
                    If ldcHO = "1" Then
                        randomId = Rnd()
                        v_sql = v_sql + " " & "-- " & randomId
                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITHOUT ENCRYPTION: " & v_sql)
                        v_sql = CCMService.Common.CommonCryptoEngine.EncryptSql(v_sql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITH ENCRYPTION  : " & v_sql)

                    End If
                    .Properties.DataSource = OraDaConn.GetDataTable(v_sql, ldcConnString, ldcUserId, ldcServers(0), v_err, ldcHO).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("FatcaGlobalIsicCode", 10, "ISIC Code "))
                    ' Widths 10 and 100 give the description column ten times the code column's
                    ' share of the popup.
                    Dim ii As Integer = .Properties.Columns.Add(New LookUpColumnInfo("FatcaGlobalIsicDesc", 100, "ISIC Description"))
                    .Properties.DisplayMember = "FatcaGlobalIsicDesc"
                    ' EditValue holds the ISIC code while the box shows the description, so a row
                    ' with code C and description D displays D but saves C.
                    .Properties.ValueMember = "FatcaGlobalIsicCode"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            logs(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the same steps as the global ISIC loader but reads FatcaLocalIsicList; only the table
    ''' and column names differ.
    ''' </summary>
    Private Sub leFatcaFatcalocalISICNo_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFatcaFatcalocalISICNo.HandleCreated
        Dim v_sql As String = ""
        Dim v_err As String = ""
        Try
            With leFatcaFatcalocalISICNo
                If .Properties.DataSource Is Nothing Then
                    v_sql += " select FatcaLocalIsicCode, FatcaLocalIsicDesc " & vbCrLf & "from BICModuleLDC.FatcaLocalIsicList" & vbCrLf
                    If ldcHO = "1" Then
                        randomId = Rnd()
                        v_sql = v_sql + " " & "-- " & randomId
                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITHOUT ENCRYPTION: " & v_sql)
                        v_sql = CCMService.Common.CommonCryptoEngine.EncryptSql(v_sql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Cryptography, "Executing query WITH ENCRYPTION  : " & v_sql)

                    End If
                    .Properties.DataSource = OraDaConn.GetDataTable(v_sql, ldcConnString, ldcUserId, ldcServers(0), v_err, ldcHO).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("FatcaLocalIsicCode", 10, "ISIC Code "))
                    Dim ii As Integer = .Properties.Columns.Add(New LookUpColumnInfo("FatcaLocalIsicDesc", 100, "ISIC Description"))
                    .Properties.DisplayMember = "FatcaLocalIsicDesc"
                    ' As with the global list, the saved value is FatcaLocalIsicCode and the shown
                    ' text is FatcaLocalIsicDesc.
                    .Properties.ValueMember = "FatcaLocalIsicCode"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            logs(ex, Nothing)
        End Try
    End Sub


End Class
