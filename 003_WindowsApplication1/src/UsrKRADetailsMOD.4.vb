' Fills DevExpress lookup editors with proof-type, country and state lists from the database when
' each control's window handle is created. Each handler builds a SELECT and, when
' EncryptionFlagCheck is "ON", tags it with a random nonce and encrypts it. It then loads the rows
' through DBConnManager.GetDataTable and binds the table's DefaultView as the data source, with a
' hidden code column as value and a combined text column as display. The proof and country
' handlers skip controls that already have a data source, while the state handler reloads every
' time and may then set a default state through objFrmCdslholderMove. Failures are logged with
' WriteLog and leave the control unbound.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports WindowsApplication1.ConstVariable
Imports WindowsApplication1.EnumContainer
Imports WindowsApplication1.SharedModule
Imports Application = System.Windows.Forms.Application
Imports Label = DevExpress.XtraEditors.LabelControl
Imports TextBox = DevExpress.XtraEditors.TextEdit

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves six proof lookups; sender is typed Object, so its Properties members are
    ''' resolved by late binding at run time on whichever control raised the event.
    ''' </summary>
    Private Sub lefhkrapanID_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapanID.HandleCreated, lefhckycidproof.HandleCreated, leshckycidproof.HandleCreated, lethckycidproof.HandleCreated, lepoackycidproof.HandleCreated, legurckycidproof.HandleCreated

        Dim strBuilder As String = ""
        Dim codedesc As String = ""

        Try

            ' A handle can be recreated during the control's life, and this guard stops a second
            ' query and a second pair of duplicate columns being added.
            If sender.Properties.DataSource IsNot Nothing Then
                Exit Sub
            End If

            Dim leval As Object = sender

            ' The || concatenation builds the display text in SQL, so a code C with short
            ' description D shows as "C | D".
            strBuilder = $"SELECT PROOF_CODE, PROOF_CODE || ' | ' || PROOF_SHORT_DESC AS PROOF
                             FROM ccmapp.iglu_proof_type "

            ' The nonce is appended as an SQL line comment, so the query text differs on each call
            ' without changing its result; it is also stored in the shared pub_QueryNonce, and the
            ' plain query is logged before encryption.
            If EncryptionFlagCheck = "ON" Then
                pub_QueryNonce = CStr(Rnd())
                strBuilder = strBuilder & " --" & pub_QueryNonce
                Logger.WriteLog(LogCategory.QueryBuilder, "Query : " & strBuilder)

                strBuilder = CommonCryptoEngine.EncryptSql(strBuilder, "<sql-encryption-key>")

                Logger.WriteLog(LogCategory.QueryBuilder, $"Encrypted Query : {strBuilder}")
            End If

            ' The lookup binds to the table's DefaultView rather than the table itself.
            leval.Properties.DataSource = DBConnManager.GetDataTable(strBuilder,
                pub_ConnString,
                pub_DBUser,
                pub_DBCredentials(0),
                codedesc,
                EncryptionFlagCheck
            ).DefaultView

            leval.Properties.ShowPopupShadow = False
            leval.Properties.SearchMode = SearchMode.AutoComplete
            leval.Properties.ShowDropDown = ShowDropDown.Never
            ' With ShowDropDown set to Never, typing does not open the popup, and Space is the key
            ' that closes it.
            leval.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

            ' These field names must match the SELECT's column aliases, or the lookup cannot find
            ' the column.
            Dim colPROOF As New LookUpColumnInfo("PROOF_CODE", 20, "Code")
            Dim colPROOF1 As New LookUpColumnInfo("PROOF", 20, "Description")
            leval.Properties.Columns.Add(colPROOF)
            leval.Properties.Columns.Add(colPROOF1)
            leval.Properties.DisplayMember = "PROOF"
            leval.Properties.ValueMember = "PROOF_CODE"

            ' Hiding the code column leaves only the combined text visible, while EditValue still
            ' carries the code through ValueMember.
            leval.Properties.Columns("PROOF_CODE").Visible = False
            ' DisableTextEditor stops free typing, so the value can only come from the list.
            leval.Properties.TextEditStyle = TextEditStyles.DisableTextEditor


        Catch ex As Exception
            ' On failure DataSource stays Nothing, so the next HandleCreated retries the load.
            WriteLog(ex, Nothing)
        End Try


    End Sub


    Private Sub lefhkraPFRAddproof_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraPFRAddproof.HandleCreated

        Dim strBuilder As String = ""
        Dim codedesc As String = ""

        Try

            ' Same guard as the shared proof handler, so a recreated handle neither requeries nor
            ' duplicates columns.
            If lefhkraPFRAddproof.Properties.DataSource IsNot Nothing Then Exit Sub

            strBuilder = $"SELECT IPT.proof_code, IPT.proof_code || ' | ' || IPT.proof_short_desc as proof_desc
                            FROM CCMAPP.IGLU_IND_FRK_REGULATORY_DATA IFRD
                            LEFT JOIN ccmapp.iglu_proof_type IPT ON IFRD.PFR_ADDITIONAL_PROOF = IPT.proof_code "
            ' Non-admin users get only proofs from regulatory rows whose PRC_STATUS is not '40';
            ' admins get them from every row.
            If pub_UserRole <> "ADMIN" Then strBuilder += " WHERE IFRD.PRC_STATUS <> '40'"

            If EncryptionFlagCheck = "ON" Then
                pub_QueryNonce = CStr(Rnd())
                strBuilder = strBuilder & " --" & pub_QueryNonce
                Logger.WriteLog(LogCategory.QueryBuilder, "Query : " & strBuilder)

                strBuilder = CommonCryptoEngine.EncryptSql(strBuilder, "<sql-encryption-key>")

                Logger.WriteLog(LogCategory.QueryBuilder, $"Encrypted Query : {strBuilder}")
            End If

            With lefhkraPFRAddproof
                .Properties.DataSource = DBConnManager.GetDataTable(strBuilder,
                    pub_ConnString,
                    pub_DBUser,
                    pub_DBCredentials(0),
                    codedesc,
                    EncryptionFlagCheck
                ).DefaultView

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim colPROOF As New LookUpColumnInfo("PROOF_CODE", 20, "Proof Code")
                ' PROOF_DESC here pairs with the proof_desc alias in the SELECT.
                Dim colPROOF1 As New LookUpColumnInfo("PROOF_DESC", 20, "Proof Description")
                .Properties.Columns.Add(colPROOF)
                .Properties.Columns.Add(colPROOF1)
                .Properties.DisplayMember = "PROOF_DESC"
                .Properties.ValueMember = "PROOF_CODE"

                .Properties.Columns("PROOF_CODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor

            End With



        Catch ex As Exception
            WriteLog(ex, Nothing)
        End Try

    End Sub
    Private Sub lefhkrapfrcountry_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapfrcountry.HandleCreated

        Dim strBuilder As String = ""
        Dim codedesc As String = ""

        Try

            If lefhkrapfrcountry.Properties.DataSource IsNot Nothing Then Exit Sub
            ' Unlike the proof lists, the display text here puts the country name first and the
            ' short code second, giving "name | code".
            strBuilder = $"SELECT ic.ctryshrt, ic.ctrynme || ' | ' || ic.ctryshrt as country
                            FROM ccmapp.iglu_ctrycde ic"

            If EncryptionFlagCheck = "ON" Then
                pub_QueryNonce = CStr(Rnd())
                strBuilder = strBuilder & " --" & pub_QueryNonce
                Logger.WriteLog(LogCategory.QueryBuilder, "Query : " & strBuilder)

                strBuilder = CommonCryptoEngine.EncryptSql(strBuilder, "<sql-encryption-key>")

                Logger.WriteLog(LogCategory.QueryBuilder, $"Encrypted Query : {strBuilder}")
            End If

            With lefhkrapfrcountry
                .Properties.DataSource = DBConnManager.GetDataTable(strBuilder,
                    pub_ConnString,
                    pub_DBUser,
                    pub_DBCredentials(0),
                    codedesc,
                    EncryptionFlagCheck
                ).DefaultView

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim colCtryShrt As New LookUpColumnInfo("ctryshrt", 20, "Country Code")
                Dim colcountry As New LookUpColumnInfo("country", 20, "PFR Address Country")
                .Properties.Columns.Add(colCtryShrt)
                .Properties.Columns.Add(colcountry)

                .Properties.DisplayMember = "country"
                .Properties.ValueMember = "ctryshrt"

                ' Only the combined country text is shown, and ctryshrt is returned as the value.
                .Properties.Columns("ctryshrt").Visible = False
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor

            End With

        Catch ex As Exception
            WriteLog(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Friend lets other code in the assembly call this directly to reload the state list.
    ''' </summary>
    Friend Sub lefhkrapfrstate_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapfrstate.HandleCreated
        Dim strBuilder As String = ""
        Dim codedesc As String = ""

        Try

            ' The data source is cleared on every call, so unlike the other handlers this one
            ' always requeries.
            lefhkrapfrstate.Properties.DataSource = Nothing


            ' Only states whose country_code is 'IN' are loaded.
            strBuilder = $"SELECT state_code, state_code || ' | ' || state_description as state
                        FROM OAODS.iglu_ind_state 
                        Where country_code = 'IN'"
            If EncryptionFlagCheck = "ON" Then
                pub_QueryNonce = CStr(Rnd())
                strBuilder = strBuilder & " --" & pub_QueryNonce
                Logger.WriteLog(LogCategory.QueryBuilder, "Query : " & strBuilder)
                strBuilder = CommonCryptoEngine.EncryptSql(strBuilder, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.QueryBuilder, $"Encrypted Query : {strBuilder}")
            End If
            With lefhkrapfrstate
                .Properties.DataSource = DBConnManager.GetDataTable(strBuilder,
                    pub_ConnString,
                    pub_DBUser,
                    pub_DBCredentials(0),
                    codedesc,
                    EncryptionFlagCheck
                ).DefaultView

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' Columns are added only on the first run, because this handler can run many times
                ' on the same control.
                If .Properties.Columns.Count = 0 Then
                    Dim colCode As New LookUpColumnInfo("state_code", 20, "Code")
                    Dim colName As New LookUpColumnInfo("state", 20, "Description")
                    .Properties.Columns.Add(colCode)
                    .Properties.Columns.Add(colName)
                End If

                .Properties.DisplayMember = "state"
                .Properties.ValueMember = "state_code"

                ' Indexing Columns("state_code") relies on the columns added above on the first
                ' run.
                .Properties.Columns("state_code").Visible = False
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor

            End With

            ' Because And does not short-circuit, the institution checkbox is read even when the
            ' text is not blank, so objFrmCdslholderMove and loUsrGenInfo must exist; if either is
            ' Nothing, the error goes to the Catch below.
            If lefhkrapfrstate.Text.Trim = "" And Not objFrmCdslholderMove.loUsrGenInfo.chkInstitutionClient.Checked Then objFrmCdslholderMove.setkrastate("DL")


        Catch ex As Exception
            ' Since DataSource was cleared at the start, a failed load leaves the state list empty
            ' until the next call.
            WriteLog(ex, Nothing)
        End Try

    End Sub


End Class
