' Loads the choices for the FATCA lookup editors the first time each control's window handle is
' created, unless the screen runs in APV mode. Each handler builds a SELECT against a bas_sgx view
' and may salt and encrypt it. It loads the rows through GetDataTable, binds their DefaultView,
' and shows a readable column while keeping CUSTOMER_ID as the hidden value. Option Compare Text
' makes string comparisons here, such as the APV check, case-insensitive.
Option Compare Text
Imports System.Drawing
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports TORVEDOR
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraEditors.Controls.CalcEditTypeDefinition
Imports CCMService.Common
'13022023 ADD
Imports DevExpress.Data.Helpers



Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "... LOAD Detail Data ... "

    ''' <summary>
    ''' One handler serves all three corporate-service editors, so they get identical data and
    ''' settings. Sender is used late-bound as the editor that raised the event.
    ''' </summary>
    Private Sub leFatcaSHCorporateService_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHCorporateService.HandleCreated, leFatcaTHCorporateService.HandleCreated, leFatcaCorporateService.HandleCreated

        '30042021 MARK
        If ParamCheckGlobal = "APV" Then
            Exit Sub
        End If

        Dim S_Select As String = ""
        Dim S_Error As String = ""
        Try
            With sender
                ' A handle can be created more than once. This guard stops a second query and
                ' duplicate Columns.Add entries on later creations.
                If .Properties.DataSource Is Nothing Then
                    S_Select += "SELECT CAST(SEQ_NO AS VARCHAR(20)) AS DESCRIPTION, CUSTOMER_ID "
                    S_Select += " FROM bas_sgx.vw_Select_fatca_type"
                    S_Select += " Where fatca_type='FHCOCC' and short_desc not in('111','000','999','998')"
                    ' DESCRIPTION is SEQ_NO cast to text, so the sort is textual: "10" comes
                    ' before "2".
                    S_Select += " order by DESCRIPTION"
                    ' The random token follows "--", an SQL line comment. The query result stays
                    ' the same while the text differs on each call before encryption.
                    If SqlEncryptFlag = "Y" Then
                        SqlToken = CStr(Rnd())
                        S_Select = S_Select & "--" & SqlToken
                        Logger.WriteLog(LogCategory.Debug, "SQL BEFORE ENC: " & S_Select)
                        S_Select = CommonCryptoEngine.EncryptSql(S_Select, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "SQL AFTER ENC : " & S_Select)
                    End If
                    .Properties.DataSource = GetDataTable(S_Select, ConnectionString, DbUserName, DbParams(0), S_Error, SqlEncryptFlag).DefaultView
                    .Properties.AllowMouseWheel = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup does not open on its own; Space is assigned as its shortcut key.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Shortcut = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 8, "Type"))
                    .Properties.Columns.Add(New LookUpColumnInfo("CUSTOMER_ID", 8, "CUSTOMER_ID"))
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ValueMember = "CUSTOMER_ID"
                    ' CUSTOMER_ID stays the ValueMember while hidden, so EditValue holds the id
                    ' and the user sees only the description.
                    .Properties.Columns("CUSTOMER_ID").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End If
            End With
        Catch ex As Exception
            ' If the failure happens before DataSource is assigned, it stays Nothing, so the next
            ' handle creation tries the load again.
            HandleError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Same loading pattern for the country-of-birth editor, with country names sorted
    ''' alphabetically by LOVDESC.
    ''' </summary>
    Private Sub leFatcaCountryofBirth_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaCountryofBirth.HandleCreated
        '30042021 MARK
        If ParamCheckGlobal = "APV" Then
            Exit Sub
        End If

        Dim S_Select As String = ""
        Dim S_Error As String = ""
        Try
            ' The query is built only inside this guard, so an already bound editor does no string
            ' or encryption work.
            If sender.Properties.DataSource Is Nothing Then
                S_Select = "SELECT LOVDESC, CUSTOMER_ID FROM bas_sgx.vw_Select_country ORDER BY LOVDESC"
                If SqlEncryptFlag = "Y" Then
                    SqlToken = CStr(Rnd())
                    S_Select = S_Select & "--" & SqlToken
                    Logger.WriteLog(LogCategory.Debug, "SQL BEFORE ENC: " & S_Select)
                    S_Select = CommonCryptoEngine.EncryptSql(S_Select, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "SQL AFTER ENC : " & S_Select)
                End If
                With sender
                    .Properties.DataSource = GetDataTable(S_Select, ConnectionString, DbUserName, DbParams(0), S_Error, SqlEncryptFlag).DefaultView
                    .Properties.AllowMouseWheel = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Shortcut = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("LOVDESC", 20, "Type"))
                    .Properties.Columns.Add(New LookUpColumnInfo("CUSTOMER_ID", 20, "KODE"))
                    .Properties.DisplayMember = "LOVDESC"
                    .Properties.ValueMember = "CUSTOMER_ID"
                    .Properties.Columns("CUSTOMER_ID").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End With
            End If
        Catch ex As Exception
            ' A failed load leaves the editor unbound if the error came before DataSource was set.
            HandleError(ex, Nothing)
        End Try

    End Sub

#End Region

End Class
