' Fills five lookup editors on the control with rows the first time each editor's window handle is
' created: ID proof, additional ID proof, country, state and political connection. Each handler
' follows the same path. ClientFilter_New builds the query for one ClientFilterCase from
' leADCode.ClientCode, an admin staff ID adds a token and encrypts the query, and
' GlobalFuncs.GetDataView runs it so the result's DefaultView becomes the editor's data source.
' Every admin call overwrites the shared Sys_ServiceToken, so it keeps the value from the editor
' created last. Option Compare Text makes the staff ID and branch comparisons in this file
' case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.LookUpEdit
Imports TORVEDOR

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' HandleCreated can fire again if the control's handle is recreated, so the setup is guarded
    ''' rather than run on every firing; the client code used is whatever leADCode holds at that
    ''' moment.
    ''' </summary>
    Private Sub leshkrapanid_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkrapanid.HandleCreated
        Dim qry As String = ""
        Dim clientlvl As String = ""
        Try
            ' Without this check a recreated handle would query the database again and add the two
            ' columns a second time, duplicating them in the editor.
            If leshkrapanid.Properties.DataSource Is Nothing Then
                qry = ClientFilter_New(leADCode.ClientCode, ClientFilterCase.ID_Proof)
                ' Because of Option Compare Text, "sadmin" or "SAdmin" also match; every other
                ' staff ID sends the plain query text unchanged.
                If Sys_StaffID = "SADMIN" Then
                    ' Rnd returns a Single from 0 up to but not including 1, for example
                    ' 0.7055475, stored in the shared token before being appended.
                    Sys_ServiceToken = Rnd()
                    ' The token follows " -- ", so in SQL it sits in a trailing line comment: the
                    ' query's results stay the same while its text differs per call, and it is
                    ' added before encryption so the encrypted text carries it.
                    qry = qry & " -- " & Sys_ServiceToken
                    Logger.WriteLog(LogCategory.Debug, "Service Token - " & qry)
                    ' The plain query with its token is logged before this step and the encrypted
                    ' form after it, so both appear in the debug log.
                    qry = CommonCryptoEngine.EncryptSql(qry, DBMethod)
                    Logger.WriteLog(LogCategory.Debug, "AD Admin --> Service is called for IDProof lookup - " & qry)
                End If

                With leshkrapanid
                    ' clientlvl is still the empty string here, and the first entry of
                    ' Sys_DataSource is the one used.
                    .Properties.DataSource = GlobalFuncs.GetDataView(qry, SESS_CONFIG_SOURCE_CON, SESSConStr, Sys_DataSource(0), clientlvl, Sys_StaffID).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    ' The dropdown is set never to open on a click in the edit box, and Space is
                    ' registered as the key that closes the popup.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' The ID column is added first and later hidden; it stays in the column list
                    ' only so that ValueMember can map the selected row to its ID.
                    .Properties.Columns.Add(New LookUpColumnInfo(WI_READING_IDd, 20, "ID"))
                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo(WI_READING_IDn, 20, WI_READING_IDn))
                    ' The editor shows the name field while EditValue holds the matching ID field,
                    ' so code reading the value gets the ID, not the text shown.
                    .Properties.DisplayMember = WI_READING_IDn
                    .Properties.ValueMember = WI_READING_IDd
                    .Properties.Columns(WI_READING_IDd).Visible = False
                    ' HideTextEditor removes the editable text box, so the user cannot type free
                    ' text that matches no row.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapfraddproof_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkrapfraddproof.HandleCreated
        Dim qry As String = ""
        Dim clientlvl As String = ""
        Try
            If leshkrapfraddproof.Properties.DataSource Is Nothing Then
                ' Same pattern as the ID proof lookup, but built from the Additional_ID_Proof case
                ' of the client filter.
                qry = ClientFilter_New(leADCode.ClientCode, ClientFilterCase.Additional_ID_Proof)
                ' Any branch other than FIROBRANCHCODE gets an extra condition dropping rows whose
                ' ADD_ID_PROOF_DESC is 'Aadhaar'. That branch alone sees the full list, and the
                ' condition is appended before the admin token, which must stay last after " -- ".
                If Sys_BranchCode <> FIROBRANCHCODE Then
                    qry = qry & " AND ADD_ID_PROOF_DESC <> 'Aadhaar'"
                End If
                If Sys_StaffID = "SADMIN" Then
                    ' The token is regenerated here, replacing any value left by another lookup's
                    ' handler.
                    Sys_ServiceToken = Rnd()
                    qry = qry & " -- " & Sys_ServiceToken
                    Logger.WriteLog(LogCategory.Debug, "Service Token - " & qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, DBMethod)
                    Logger.WriteLog(LogCategory.Debug, "AD Admin --> Service is called for AddIDProof lookup - " & qry)
                End If

                With leshkrapfraddproof
                    ' If GetDataView throws, the Catch hands the error to HandleError and
                    ' DataSource stays Nothing, so a later handle creation retries the query.
                    .Properties.DataSource = GlobalFuncs.GetDataView(qry, SESS_CONFIG_SOURCE_CON, SESSConStr, Sys_DataSource(0), clientlvl, Sys_StaffID).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' Column order matches the first lookup: the hidden ID column first, then the
                    ' visible name column.
                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo(ID_PROOF_IDd, 20, "ID"))
                    .Properties.Columns.Add(New LookUpColumnInfo(ID_PROOF_IDn, 20, ID_PROOF_IDn))
                    .Properties.DisplayMember = ID_PROOF_IDn
                    .Properties.ValueMember = ID_PROOF_IDd
                    .Properties.Columns(ID_PROOF_IDd).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapfrcountry_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkrapfrcountry.HandleCreated
        Dim qry As String = ""
        Dim clientlvl As String = ""
        Try
            If leshkrapfrcountry.Properties.DataSource Is Nothing Then
                ' Country rows come from the Country filter case; the rest of the setup mirrors
                ' the other lookups.
                qry = ClientFilter_New(leADCode.ClientCode, ClientFilterCase.Country)
                If Sys_StaffID = "SADMIN" Then
                    Sys_ServiceToken = Rnd()
                    qry = qry & " -- " & Sys_ServiceToken
                    Logger.WriteLog(LogCategory.Debug, "Service Token - " & qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, DBMethod)
                    Logger.WriteLog(LogCategory.Debug, "AD Admin --> Service is called for Country lookup - " & qry)
                End If
                With leshkrapfrcountry
                    ' The DefaultView is bound, so sorting or filtering applied to that view is
                    ' what the editor lists.
                    .Properties.DataSource = GlobalFuncs.GetDataView(qry, SESS_CONFIG_SOURCE_CON, SESSConStr, Sys_DataSource(0), clientlvl, Sys_StaffID).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    Dim idx As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(COUNTRY_IDd, 20, "ID"))
                    idx = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(COUNTRY_IDn, 20, COUNTRY_IDn))
                    .Properties.DisplayMember = COUNTRY_IDn
                    .Properties.ValueMember = COUNTRY_IDd
                    ' Columns are looked up by field name, so the name given here must equal the
                    ' one passed to LookUpColumnInfo above, or the indexer finds no column.
                    .Properties.Columns(COUNTRY_IDd).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapfrstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkrapfrstate.HandleCreated
        Dim qry As String = ""
        Dim clientlvl As String = ""
        Try
            If leshkrapfrstate.Properties.DataSource Is Nothing Then
                ' State rows are loaded independently of the country editor; nothing here filters
                ' states by the selected country.
                qry = ClientFilter_New(leADCode.ClientCode, ClientFilterCase.State)
                If Sys_StaffID = "SADMIN" Then
                    Sys_ServiceToken = Rnd()
                    qry = qry & " -- " & Sys_ServiceToken
                    Logger.WriteLog(LogCategory.Debug, "Service Token - " & qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, DBMethod)
                    Logger.WriteLog(LogCategory.Debug, "AD Admin --> Service is called for State lookup - " & qry)
                End If

                With leshkrapfrstate
                    ' Only one query runs per editor; later changes to leADCode do not reload this
                    ' list, because the DataSource guard skips the setup.
                    .Properties.DataSource = GlobalFuncs.GetDataView(qry, SESS_CONFIG_SOURCE_CON, SESSConStr, Sys_DataSource(0), clientlvl, Sys_StaffID).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo(STATE_IDd, 20, "ID"))
                    idx = .Properties.Columns.Add(New LookUpColumnInfo(STATE_IDn, 20, STATE_IDn))
                    .Properties.DisplayMember = STATE_IDn
                    .Properties.ValueMember = STATE_IDd
                    .Properties.Columns(STATE_IDd).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapoliticalconn_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkrapoliticalconn.HandleCreated
        Dim qry As String = ""
        Dim clientlvl As String = ""
        Try
            If leshkrapoliticalconn.Properties.DataSource Is Nothing Then
                ' Political connection options use the POLITCALEXP filter case, spelled that way
                ' in the enum.
                qry = ClientFilter_New(leADCode.ClientCode, ClientFilterCase.POLITCALEXP)
                If Sys_StaffID = "SADMIN" Then
                    Sys_ServiceToken = Rnd()
                    qry = qry & " -- " & Sys_ServiceToken
                    Logger.WriteLog(LogCategory.Debug, "Service Token - " & qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, DBMethod)
                    Logger.WriteLog(LogCategory.Debug, "AD Admin --> Service is called for PoliticalExp lookup - " & qry)
                End If


                With leshkrapoliticalconn
                    ' As in the other handlers, the result is bound even when the query returns no
                    ' rows, which leaves an empty list and still prevents a reload.
                    .Properties.DataSource = GlobalFuncs.GetDataView(qry, SESS_CONFIG_SOURCE_CON, SESSConStr, Sys_DataSource(0), clientlvl, Sys_StaffID).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo(POLIT_CONNECTION_IDd, 20, "ID"))
                    idx = .Properties.Columns.Add(New LookUpColumnInfo(POLIT_CONNECTION_IDn, 20, POLIT_CONNECTION_IDn))
                    .Properties.DisplayMember = POLIT_CONNECTION_IDn
                    .Properties.ValueMember = POLIT_CONNECTION_IDd
                    .Properties.Columns(POLIT_CONNECTION_IDd).Visible = False
                    ' With the text editor hidden and the dropdown never opening on a click,
                    ' selection goes through the editor's button or keyboard, with Space closing
                    ' the list.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

End Class
