' Loads a constituent's email addresses into the mailing-list grid and sets up which columns can
' be edited. The query is built as Oracle-style SQL text. In "SERVICE" database mode it is tagged,
' logged and encrypted, then run through BuildDataTable. A non-empty result is bound to
' grConMailingList, and the grid columns get captions, widths, lookup editors and read-only flags.
' Because of Option Compare Text, the "SERVICE" mode check and the column FieldName checks are
' case-insensitive.
Option Compare Text

Imports CCMService.Common.ConnectionManager
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet.API.Native
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.Export
Imports System.Math

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports TORVEDOR
Partial Public Class FrmMailMergeMaster
    Inherits XtraForm

    ''' <summary>
    ''' Builds the query, runs it, and binds and formats the grid only when rows come back;
    ''' otherwise the grid keeps its current data source.
    ''' </summary>
    Private Sub GetConstituentEmailAddresses()

        Try
            Dim dt As New DataTable
            Dim vSql As String = ""

            vSql += "Select p.primaryindicator,am.address_chg_history_key," & Chr(13)
            ' The first matching WHEN picks the label. For example, a row whose bus_address_key
            ' equals gAddressKeys(16) gets "Current Company Email Address (line1 line2 line4) -
            ' address". A row matching no key gets " - address".
            vSql += "case " & Chr(13)
            vSql += "when amp.bus_address_key ='"
            vSql &= "" & gAddressKeys(16) & "' then (select 'Current Company Email Address ('||bus.address_line_1 " & Chr(13)
            vSql += "||' '||bus.address_line_2||' '||bus.address_line_4||') - '||e.formatted_address from constituency.constituent_email e where e.email_key = amp.email_key) " & Chr(13)
            vSql += "when amp.address_key ='2246' then (select 'Bill-To Email Address'||' - '||e.formatted_address from constituency.constituent_email e where e.email_key = amp.email_key) " & Chr(13)
            vSql += "when amp.bus_address_key ='37052' then (select 'Home Email Address ('||bus.address_line_1 " & Chr(13)
            vSql += "||' '||bus.address_line_2||' '||bus.address_line_4||') - '||e.formatted_address from constituency.constituent_email e where e.email_key = amp.email_key) " & Chr(13)
            vSql += "Else ''||' - '||e.formatted_address " & Chr(13)
            vSql += "end as email_address," & Chr(13)
            ' decode yields 'Y' only when primaryindicator is 1; any other value, including a null
            ' from the left join to emailprefs, yields 'N'.
            vSql += "decode(p.primaryindicator,1,'Y','N') as primary_email," & Chr(13)
            vSql += "p.email_key," & Chr(13)
            vSql += "amp.history_menu_key" & Chr(13)
            vSql += "From constituency.address_chg_history_mpository_external amp" & Chr(13)
            vSql += "Join constituency.congr_ent_address_usage au" & Chr(13)
            vSql += "On amp.address_key = au.address_key" & Chr(13)
            vSql += "Left Join constituency.historization h" & Chr(13)
            vSql += "On amp.address_chg_history_key = h.address_chg_history_key" & Chr(13)
            vSql += "Join constituency.constituent_email e" & Chr(13)
            vSql += "On amp.email_key = e.email_key" & Chr(13)
            vSql += "left Join constituency.emailprefs p" & Chr(13)
            vSql += "On amp.history_menu_key = p.history_menu_key" & Chr(13)
            vSql += "left join constituency.address_chg_history_mpository_external bus" & Chr(13)
            vSql += "on amp.bus_address_key = bus.address_key" & Chr(13)
            ' Because historization is left-joined, a row with no history record has a null
            ' disabled_ind and is kept rather than dropped.
            vSql += "Where amp.email_key Is Not Null" & Chr(13)
            vSql += "And au.address_usage_type = 'EMAIL'" & Chr(13)
            vSql += "And (    h.disabled_ind = 'N'" & Chr(13)
            vSql += "              Or h.disabled_ind Is Null)" & Chr(13)
            ' Rows are grouped by history menu key with the primary email first. Grid sorting is
            ' turned off below, so this order is what the user sees.
            vSql += "order by p.history_menu_key, p.primaryindicator desc" & Chr(13)

            ' The random nonce goes in as a trailing SQL line comment, so the query text changes
            ' on every call without changing its result. The plain and encrypted texts are both
            ' logged.
            If gDatabaseMode = "SERVICE" Then
                gSqlNonce = CStr(Rnd())
                vSql = vSql & " --" & gSqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "SQL: " & vSql)
                vSql = CCMService.Common.CommonCryptoEngine.EncryptSql(vSql, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "ENCRYPTED SQL: " & vSql)
            End If

            dt = BuildDataTable(vSql, gDatabaseMode)

            If IsNothing(dt) = False Then
                If dt.Rows.Count > 0 Then
                    grConMailingList.DataSource = dt
                    grvwMailingList.Columns("PRIMARY_EMAIL").ColumnEdit = rlcYesNoEmail
                    grvwMailingList.Columns("EMAIL_KEY").ColumnEdit = rlcEMAILNAME

                    grvwMailingList.Columns("PRIMARY_EMAIL").Caption = "Email Types"
                    grvwMailingList.Columns("EMAIL_ADDRESS").Caption = "Email Address"
                    grvwMailingList.Columns("PRIMARYINDICATOR").Caption = "Primary"
                    grvwMailingList.Columns("EMAIL_KEY").Caption = "Email Name"

                    grvwMailingList.Columns("HISTORY_MENU_KEY").Visible = False
                    grvwMailingList.Columns("ADDRESS_CHG_HISTORY_KEY").Visible = False

                    grvwMailingList.Columns("PRIMARY_EMAIL").Width = 20
                    grvwMailingList.Columns("EMAIL_ADDRESS").Width = 100
                    grvwMailingList.Columns("PRIMARYINDICATOR").Width = 500
                    FormatColumnWidth(grvwMailingList)

                    ' Turning off sorting keeps the query's per-key, primary-first order.
                    grvwMailingList.OptionsCustomization.AllowSort = False


                    ' Every column except PRIMARY_EMAIL and EMAIL_KEY becomes read-only, so only
                    ' the two lookup-edited columns can be changed.
                    For i = 0 To grvwMailingList.Columns.Count - 1
                        If grvwMailingList.Columns(i).FieldName <> "PRIMARY_EMAIL" And
                            grvwMailingList.Columns(i).FieldName <> "EMAIL_KEY" Then
                            grvwMailingList.Columns(i).OptionsColumn.ReadOnly = True
                        End If
                    Next

                End If

            End If

        Catch ex As Exception
            ' Any exception from building the query, loading the data or setting up the grid is
            ' passed to HandleError together with this form.
            HandleError(ex, Me)
        End Try

    End Sub


End Class
