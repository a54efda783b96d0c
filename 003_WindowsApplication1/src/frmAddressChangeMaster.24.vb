' Handles address-change editing on a form, where Option Compare Text makes every string
' comparison in this file ignore case. The state lookups for the permanent and correspondence
' addresses are filled from the database the first time their handles are created. Pressing F2 in
' the matching city box then opens a shared search dialog to pick a city. A CDSL pin-code check
' copies one state and city row into the permanent or correspondence CDSL fields, and clickevent
' sends the current code, consignee and event details to a stored routine. Errors in each routine
' go to HandleException.
Option Compare Text
Imports System.Data.OleDb
Imports System.ServiceModel
Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.UserDetailsService
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler.Outlook
Imports ChilkatDotNet4
Imports DevExpress.XtraExport
Imports DevExpress.XtraNavBar

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Gates clickevent and both city KeyDown handlers, which return at once while it is empty; its
    ''' value is also sent as the P_TRID parameter.
    ''' </summary>
    Dim ldCode As String
    ''' <summary>
    ''' Builds the SQL text for the state and CDSL pin lookups; it is called without a check for
    ''' Nothing, so if it is unset the call throws and HandleException receives the error.
    ''' </summary>
    Dim _mstlkp As clsMasterLookup


    ''' <summary>
    ''' Each parameter is one string with the name and value joined, e.g. ln_consno "123" gives
    ''' "P_CSNO123"; P_USER and P_STATUS carry no value, and P_EVENTTIME takes the trimmed text of
    ''' ctxtLdCode.
    ''' </summary>
    Private Sub clickevent(ByRef ln_event As String, ByRef ln_consno As String, ByRef ln_ld_code As String)
        If ldCode = "" Then Exit Sub
        Dim dtEventCode As DataTable
        Dim argStringData As String = ""
        Dim _param As New ArrayList
        Try

            _param.Add("P_USER")
            _param.Add("P_TRID" & ldCode)
            _param.Add("P_CSNO" & ln_consno)
            _param.Add("P_CONSIGNEE" & ln_ld_code)
            _param.Add("P_EVENTNO" & ln_event)
            _param.Add("P_EVENTTIME" & ctxtLdCode.Text.Trim)
            _param.Add("P_STATUS")
            _param.Add("P_STR" & 0)

            Dim Rslt As String = CStr(PeekDatasource("GATE_UPDATE.LD_ADDRESS_CHANGE_EVENTMAP", _param, LoginDbUser, LoginDbPassword, LoginDbServers(0), 1L))
            ' The reply starts with a two-character status: "00" means success, and anything else
            ' shows the text from index 2 on as the error; a reply shorter than two characters
            ' throws and goes to HandleException.
            If Rslt.Substring(0, 2) <> "00" Then
                Dim dialresult As DialogResult = XtraMessageBox.Show(Rslt.Substring(2), "Event Map Error - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Acts only on the row count of the pin lookup: one row is validated and copied, several rows
    ''' give a message, and zero rows leave the fields unchanged with no message.
    ''' </summary>
    Public Function checkcdslstatecitypin(ByVal lcpincode As String, ByVal lccontrolname As String)
        Dim pQuery As String = ""
        Dim pselect As String = ""

        Dim dt As DataTable = Nothing
        Dim pSql As String = ""

        Dim lcvalcode As String = ""
        Dim lcvalcdsl As String = ""

        Try

            pQuery = _mstlkp.getCDSLStatepin(LoginUserID, 1, lcpincode, LoginDatabaseID)
            dt = ExecuteQuery(pQuery, LoginDatabaseID)
            If dt.Rows.Count = 1 Then
                lcvalcode = dt.Rows(0)("lkpcode").ToString.Trim
                lcvalcdsl = dt.Rows(0)("cdslcode").ToString.Trim


                ' Both lkpcode and cdslcode must be non-empty; if either is missing, a message is
                ' shown and the state and city fields stay untouched.
                If lcvalcode = "" Then
                    Dim dialresult As DialogResult = XtraMessageBox.Show("Pin Code is not found in CDSL Sstate Table - ", "CDSL")
                    Exit Function
                End If

                If lcvalcdsl = "" Then
                    Dim dialresult As DialogResult = XtraMessageBox.Show("State code in LD CODE is not found in CDSL State Table - ", "CDSL")
                    Exit Function
                End If

                ' lccontrolname selects which pair of fields to fill, matched without regard to
                ' case; any other name passes validation but copies nothing. lkpparent goes to the
                ' state box and lkpdesc1 to the city box.
                If lccontrolname = "ctxtcdslpermanentcity" Then
                    Me.ctxtcdslpermanentstate.Text = dt.Rows(0)("lkpparent").ToString.Trim
                    Me.ctxtcdslpermanentcity.Text = dt.Rows(0)("lkpdesc1").ToString.Trim
                ElseIf lccontrolname = "ctxtcdslcorrcity" Then
                    Me.ctxtcdslcorrstate.Text = dt.Rows(0)("lkpparent").ToString.Trim
                    Me.ctxtcdslcorrcity.Text = dt.Rows(0)("lkpdesc1").ToString.Trim
                End If

            ElseIf dt.Rows.Count > 1 Then
                Dim dialresult As DialogResult = XtraMessageBox.Show("More Than one city found For this pin Code - ")
                Exit Function
            End If


        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Function
    Private Sub leGenpermstate_HandleCreated(sender As Object, e As EventArgs) Handles leGenpermstate.HandleCreated
        Dim query As String = ""
        Dim pSQL As String = ""
        Try

            ' Binds only once: a later handle recreation finds DataSource already set and skips
            ' the query, so the column is not added twice.
            If sender.Properties.DataSource Is Nothing Then
                query = _mstlkp.getStateLookup(LoginUserID, 1, "", LoginDatabaseID)
                Dim dt As DataTable = ExecuteQuery(query, LoginDatabaseID)
                sender.Properties.Columns.Add(New LookUpColumnInfo("lkpdesc1", 40, "Select State Name"))
                sender.Properties.DataSource = dt.DefaultView
                sender.Properties.DisplayMember = "lkpdesc1"
                ' Display and value are both lkpdesc1, so EditValue holds the state name text,
                ' which the city KeyDown handlers compare against "JK".
                sender.Properties.ValueMember = "lkpdesc1"
                sender.Properties.ShowFooter = False
                sender.Properties.BestFit()
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub leGencorrestate_HandleCreated(sender As Object, e As EventArgs) Handles leGencorrestate.HandleCreated
        Dim query As String = ""
        Dim pSQL As String = ""
        Try
            ' Same binding as the permanent-state lookup; only the column width differs (25 here,
            ' 40 there).
            If sender.Properties.DataSource Is Nothing Then
                query = _mstlkp.getStateLookup(LoginUserID, 1, "", LoginDatabaseID)
                Dim dt As DataTable = ExecuteQuery(query, LoginDatabaseID)
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lkpdesc1", 25, "Select State Name"))
                sender.Properties.DataSource = dt.DefaultView
                sender.Properties.DisplayMember = "lkpdesc1"
                sender.Properties.ValueMember = "lkpdesc1"
                sender.Properties.ShowFooter = False
                sender.Properties.BestFit()
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGencorrecity_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtGencorrecity.KeyDown
        ' A new search form is created on every key press and disposed in Finally, including when
        ' the handler exits early.
        Dim objSearch As frmCommonSearch = New frmCommonSearch()
        Try
            If ldCode = "" Then
                Exit Sub
            End If

            ' The F2 search is offered only when the correspondence state value, trimmed and
            ' upper-cased, is not "JK".
            If UCase(Trim(Convert.ToString(Me.leGencorrestate.EditValue))) <> "JK" Then
                If e.KeyCode = Keys.F2 Then
                    ' frmCommonSearch reads its query and caption from these shared globals;
                    ' gstrSQL is cleared right after the dialog closes so a later search does not
                    ' inherit it.
                    gstrSQL = gstrSearchBranch
                    gstrFormcaption = UCase(Me.leGencorrestate.Text)
                    Dim res As System.Windows.Forms.DialogResult
                    res = objSearch.ShowDialog(Me)
                    gstrSQL = ""

                    If objSearch.pcSearchRetString <> "" Then
                        ' Returned fields are separated by Chr(15); only the first field becomes
                        ' the city text, and an empty return leaves the box unchanged.
                        Dim strDataReturned() As String = Split(objSearch.pcSearchRetString, Chr(15))
                        ctxtGencorrecity.Text = strDataReturned(0).ToString
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            objSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the correspondence handler, but reads leGenpermstate and fills ctxtGenpermcity.
    ''' </summary>
    Private Sub ctxtGenpermcity_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenpermcity.KeyDown
        Dim objSearch As frmCommonSearch = New frmCommonSearch()
        Try
            If ldCode = "" Then
                Exit Sub
            End If

            If UCase(Trim(Convert.ToString(Me.leGenpermstate.EditValue))) <> "JK" Then
                If e.KeyCode = Keys.F2 Then
                    gstrSQL = gstrSearchBranch
                    gstrFormcaption = UCase(Me.leGenpermstate.Text)
                    Dim res As System.Windows.Forms.DialogResult
                    res = objSearch.ShowDialog(Me)
                    gstrSQL = ""

                    If objSearch.pcSearchRetString <> "" Then
                        Dim strDataReturned() As String = Split(objSearch.pcSearchRetString, Chr(15))
                        ctxtGenpermcity.Text = strDataReturned(0).ToString
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            objSearch.Dispose()
        End Try
    End Sub
End Class
