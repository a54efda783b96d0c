' Fills five lookup editors with SYSCODE values and adds F2 search and validation to the branch,
' family and address text boxes of this NSDL details control. Each lookup handler runs once, when
' its editor's handle is first created, and loads the list through the shared G_Oradb helper. The
' F2 handlers pass search context to frmCommonSearch through shared globals and copy the chosen
' value back into the text box. Every handler returns at once when FrmMain.G_Maindatasql is blank,
' and logs any exception through LogError instead of letting it reach the form. Option Compare
' Text makes the string comparisons below, such as the blank checks, ignore case.
Option Compare Text

Imports CCMService.Common
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing
Imports DevExpress.XtraEditors.Controls
Imports CCMService

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Control Events"

    ''' <summary>
    ''' Runs when the editor's window handle is created; HandleCreated can fire again if the handle
    ''' is recreated.
    ''' </summary>
    Private Sub lensdlomitbill_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lensdlomitbill.HandleCreated
        Dim lsMsg As String = ""
        Dim sSQLQuery As String = ""
        Try
            With lensdlomitbill
                ' Loads and binds only when nothing is bound yet, so a recreated handle neither
                ' queries again nor adds a second SYSCODE column. If the fill throws before the
                ' assignment, DataSource stays Nothing and the next HandleCreated tries again.
                If .Properties.DataSource Is Nothing Then
                    'Legend
                    sSQLQuery = sSQLQuery & ""
                    ' In mode 1 a random number is stored in the global G_pcVal and appended to
                    ' the query text. The text is logged before it is encrypted, so the log holds
                    ' the readable form.
                    If (intCallFromOracleORSQL = 1) Then
                        G_pcVal = CStr(Rnd())
                        sSQLQuery = sSQLQuery & "G_pcVal= " & G_pcVal
                        Logger.WriteLog(LogCategory.D1, "" & sSQLQuery)
                        sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' The same connection globals and mode flag are passed on, so
                    ' FillOradatasetAndLogError receives the encrypted text only in mode 1.
                    .Properties.DataSource = G_Oradb.FillOradatasetAndLogError(sSQLQuery, G_Oraconstr, G_Orauserid, G_Orapassword(0), lsMsg, intCallFromOracleORSQL).DefaultView
                    ' SYSCODE serves as both display and value member, so EditValue holds the code
                    ' itself.
                    .Properties.Columns.Add(New LookUpColumnInfo("SYSCODE", 8, "SYSCODE"))
                    .Properties.DisplayMember = "SYSCODE"
                    .Properties.ValueMember = "SYSCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same load-once pattern as the handler above, for lensdlomitholdstmt.
    ''' </summary>
    Private Sub lensdlomitholdstmt_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lensdlomitholdstmt.HandleCreated
        Dim lsMsg As String = ""
        Dim sSQLQuery As String = ""
        Try
            With lensdlomitholdstmt
                If .Properties.DataSource Is Nothing Then
                    'Legend
                    sSQLQuery = sSQLQuery & ""
                    If (intCallFromOracleORSQL = 1) Then
                        G_pcVal = CStr(Rnd())
                        sSQLQuery = sSQLQuery & "G_pcVal= " & G_pcVal
                        Logger.WriteLog(LogCategory.D1, "" & sSQLQuery)
                        sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = G_Oradb.FillOradatasetAndLogError(sSQLQuery, G_Oraconstr, G_Orauserid, G_Orapassword(0), lsMsg, intCallFromOracleORSQL).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("SYSCODE", 8, "SYSCODE"))
                    .Properties.DisplayMember = "SYSCODE"
                    .Properties.ValueMember = "SYSCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same load-once pattern, for lensdlomittranstmt.
    ''' </summary>
    Private Sub lensdlomittranstmt_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lensdlomittranstmt.HandleCreated
        Dim lsMsg As String = ""
        Dim sSQLQuery As String = ""
        Try
            With lensdlomittranstmt
                If .Properties.DataSource Is Nothing Then
                    'Legend
                    sSQLQuery = sSQLQuery & ""
                    If (intCallFromOracleORSQL = 1) Then
                        G_pcVal = CStr(Rnd())
                        sSQLQuery = sSQLQuery & "G_pcVal= " & G_pcVal
                        Logger.WriteLog(LogCategory.D1, "" & sSQLQuery)
                        sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = G_Oradb.FillOradatasetAndLogError(sSQLQuery, G_Oraconstr, G_Orauserid, G_Orapassword(0), lsMsg, intCallFromOracleORSQL).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("SYSCODE", 8, "SYSCODE"))
                    .Properties.DisplayMember = "SYSCODE"
                    .Properties.ValueMember = "SYSCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same load-once pattern, for lensdlspeedesmartcarduser.
    ''' </summary>
    Private Sub lensdlspeedesmartcarduser_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lensdlspeedesmartcarduser.HandleCreated
        Dim lsMsg As String = ""
        Dim sSQLQuery As String = ""
        Try
            With lensdlspeedesmartcarduser
                If .Properties.DataSource Is Nothing Then
                    'Legend
                    sSQLQuery = sSQLQuery & ""
                    If (intCallFromOracleORSQL = 1) Then
                        G_pcVal = CStr(Rnd())
                        sSQLQuery = sSQLQuery & "G_pcVal= " & G_pcVal
                        Logger.WriteLog(LogCategory.D1, "" & sSQLQuery)
                        sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = G_Oradb.FillOradatasetAndLogError(sSQLQuery, G_Oraconstr, G_Orauserid, G_Orapassword(0), lsMsg, intCallFromOracleORSQL).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("SYSCODE", 8, "SYSCODE"))
                    .Properties.DisplayMember = "SYSCODE"
                    .Properties.ValueMember = "SYSCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same load-once pattern, for lensdlspeedeuserpsw.
    ''' </summary>
    Private Sub lensdlspeedeuserpsw_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lensdlspeedeuserpsw.HandleCreated
        Dim lsMsg As String = ""
        Dim sSQLQuery As String = ""
        Try
            With lensdlspeedeuserpsw
                If .Properties.DataSource Is Nothing Then
                    'Legend
                    sSQLQuery = sSQLQuery & ""
                    If (intCallFromOracleORSQL = 1) Then
                        G_pcVal = CStr(Rnd())
                        sSQLQuery = sSQLQuery & "G_pcVal= " & G_pcVal
                        Logger.WriteLog(LogCategory.D1, "" & sSQLQuery)
                        sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' Binds through AsDataView here, where the other four handlers use
                    ' DefaultView.
                    .Properties.DataSource = G_Oradb.FillOradatasetAndLogError(sSQLQuery, G_Oraconstr, G_Orauserid, G_Orapassword(0), lsMsg, intCallFromOracleORSQL).AsDataView
                    .Properties.Columns.Add(New LookUpColumnInfo("SYSCODE", 8, "SYSCODE"))
                    .Properties.DisplayMember = "SYSCODE"
                    .Properties.ValueMember = "SYSCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlbranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtnsdlbranch.KeyDown
        ' The search form is created on every key press but only shown for F2. The Finally block
        ' disposes it on every path, including the early Exit Sub.
        Dim frmSearch As New frmCommonSearch
        Try
            If FrmMain.G_Maindatasql = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' G_Searchdbcode is cleared before the modal dialog opens and again after it
                ' closes. G_Searchclosingcode carries the upper-cased branch text while the dialog
                ' runs.
                G_Searchdbcode = ""
                G_Searchclosingcode = UCase(ctxtnsdlbranch.Text)
                frmSearch.ShowDialog(Me)
                G_Searchdbcode = ""
                If frmSearch.pcSearchRetString <> "" Then
                    ' Only element 1 of the split result is used. A result with a single part
                    ' raises an index error, which LogError catches, and the text box keeps its
                    ' old value.
                    Dim arr As String() = Split(frmSearch.pcSearchRetString, "")
                    ctxtnsdlbranch.Text = arr(1).ToString
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            frmSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtnsdlfamily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtnsdlfamily.KeyDown
        Dim frmSearch As New frmCommonSearch
        Try
            If FrmMain.G_Maindatasql = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                G_Searchdbcode = ""
                ' The family search takes its context from the branch box, not the family box,
                ' together with the firm name selected on FrmMain.loUsrLDDetails.
                G_Searchclosingcode = UCase(ctxtnsdlbranch.Text)
                ' If leldfirmname has no EditValue, ToString throws; the dialog is then never
                ' shown and the error is logged.
                G_Searchbrokcode = FrmMain.loUsrLDDetails.leldfirmname.EditValue.ToString
                Dim result As DialogResult = frmSearch.ShowDialog(Me)

                G_Searchdbcode = ""
                If frmSearch.pcSearchRetString <> "" Then
                    Dim arr As String() = Split(frmSearch.pcSearchRetString, "")
                    ctxtnsdlfamily.Text = arr(1).ToString

                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            frmSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtnsdlbranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlbranch.Validating
        Try
            If FrmMain.G_Maindatasql = "" Then
                Exit Sub
            End If
            ' Setting e.Cancel keeps focus in the branch box until ValidateEntry accepts its text.
            If FrmMain.ValidateEntry("", ctxtnsdlbranch.Text, "") = False Then e.Cancel = True
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlfamily_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlfamily.Validating
        Try
            If FrmMain.G_Maindatasql = "" Then
                Exit Sub
            End If
            ' A family value is not checked while the branch box is blank, so the family box can
            ' be left freely in that case.
            If ctxtnsdlbranch.Text.Trim = "" Then Exit Sub

            ' Uses the two-argument form of ValidateEntry. On failure focus moves to the branch
            ' box instead of cancelling, so the family box itself never blocks leaving.
            If FrmMain.ValidateEntry("", ctxtnsdlfamily.Text) = False Then
                ctxtnsdlbranch.Focus()
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdladdress2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdladdress2.Validating
        Try
            If FrmMain.G_Maindatasql = "" Then Exit Sub
            If G_NewEntry = 4 Or G_NewEntry = 5 Or G_NewEntry = 6 Or G_NewEntry = 7 Then
                If FrmMain.ValidateEntry("", ctxtnsdladdress2.Text, "") = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

#End Region


End Class
