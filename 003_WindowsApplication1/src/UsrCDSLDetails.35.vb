' Fills DevExpress lookup editors from database tables the first time each control's window handle
' is created, and prompts when a residual-flag editor is left blank. Each loader builds a SELECT,
' encrypts it with a fresh random seed when CrypAllowed is 1, runs it through LoadData against the
' first server in DbServers, and binds the resulting DefaultView. The handlers receive sender as
' Object and reach Properties and EditValue through late binding, so one handler can serve several
' editors.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports CCMService.Common

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lepmstitle_HandleCreated(sender As Object, e As EventArgs) Handles lepmstitle.HandleCreated
        Dim lf_mysql As String = ""
        Dim lf_password As String = ""
        Try
            With sender
                ' HandleCreated can fire again if the handle is recreated; skipping editors that
                ' already have a DataSource avoids a second query and a duplicate lookup column.
                If .Properties.DataSource Is Nothing Then
                    lf_mysql = lf_mysql & " " & "SELECT  pmstitle PMSTITLE_DATA,title PMSTDISC_Data"
                    lf_mysql = lf_mysql & " " & "FROM ldcommpfpmaster"
                    If CrypAllowed = 1 Then
                        ' Seed is shared state, overwritten on every encrypted query, so each
                        ' query's suffix comes from a new Rnd() value.
                        Seed = Rnd()
                        ' The double-quote character and seed are appended to the plain SQL before
                        ' encryption, and the logged text includes them.
                        lf_mysql = lf_mysql & Chr(34) & Seed
                        Logger.WriteLog(LogCategory.INFO, "WriteLog: sql for decrypt " & lf_mysql)
                        lf_mysql = CommonCryptoEngine.EncryptSql(lf_mysql, "<CALLING_NODE>")
                    End If
                    ' The local lf_password is passed unchanged; LoadData also receives
                    ' CrypAllowed, the same flag that decided whether the SQL was encrypted.
                    .Properties.DataSource = LoadData(lf_mysql, DbUserId, DbPassword, DbServers(0), lf_password, CrypAllowed).DefaultView
                    ' Only the code column is added to the dropdown, and the code is also the
                    ' display member, so the title text from the query is not shown.
                    .Properties.Columns.Add(New LookUpColumnInfo("PMSTITLE_DATA", 10, "PMSTITLE_DATA"))
                    .Properties.ValueMember = "PMSTITLE_DATA"
                    .Properties.DisplayMember = "PMSTITLE_DATA"
                    ' With the text box hidden, the user picks from the list instead of typing
                    ' free text.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.IncrementalSearch = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ErrorHandler_N(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslcommupfreference_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcommupfreference.HandleCreated
        Dim lf_mysql As String = ""
        Dim lf_password As String = ""
        Try
            ' The guard comes before the SQL is built, so an already bound editor costs nothing.
            If sender.Properties.DataSource IsNot Nothing Then Exit Sub
            lf_mysql = " " & "SELECT  "
            lf_mysql = lf_mysql & " " & "commupfreference COMMUPFREFERENCE_DATA, cudesc CUDISC_Data"
            lf_mysql = lf_mysql & " " & "FROM lcommupfrctl"
            If CrypAllowed = 1 Then
                Seed = Rnd()
                lf_mysql = lf_mysql & Chr(34) & Seed
                Logger.WriteLog(LogCategory.INFO, "WriteLog: sql for decrypt " & lf_mysql)
                lf_mysql = CommonCryptoEngine.EncryptSql(lf_mysql, "<CALLING_NODE>")
            End If
            With sender
                .Properties.DataSource = LoadData(lf_mysql, DbUserId, DbPassword, DbServers(0), lf_password, CrypAllowed).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("COMMUPFREFERENCE_DATA", 10, "COMMUPFREFERENCE_DATA"))
                .Properties.ValueMember = "COMMUPFREFERENCE_DATA"
                ' Unlike the title lookup, this one stores the reference code but shows its
                ' description.
                .Properties.DisplayMember = "CUDISC_Data"
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.IncrementalSearch = False
                .Properties.SearchMode = SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ErrorHandler_N(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Three editors share this handler, and the DataSource check runs per editor, so each is
    ''' queried once on its own handle creation.
    ''' </summary>
    Private Sub leUIDFlag_HandleCreated(sender As Object, e As EventArgs) Handles leUIDFlag.HandleCreated, leSHUIDFlag.HandleCreated, leTHUIDFlag.HandleCreated
        Dim lf_mysql As String = ""
        Dim lf_password As String = ""
        Try
            If sender.Properties.DataSource IsNot Nothing Then Exit Sub
            lf_mysql = " SELECT   uidflag UIDFLAG_DATA, uidflagdesc UIDDISC_Data FROM lcddlaccinform"
            If CrypAllowed = 1 Then
                Seed = Rnd()
                lf_mysql = lf_mysql & Chr(34) & Seed
                Logger.WriteLog(LogCategory.INFO, "WriteLog: sql for decrypt " & lf_mysql)
                lf_mysql = CommonCryptoEngine.EncryptSql(lf_mysql, "<CALLING_NODE>")
            End If
            With sender
                .Properties.DataSource = LoadData(lf_mysql, DbUserId, DbPassword, DbServers(0), lf_password, CrypAllowed).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("UIDFLAG_DATA", 10, "UIDFLAG_DATA"))
                .Properties.ValueMember = "UIDFLAG_DATA"
                .Properties.DisplayMember = "UIDDISC_Data"
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.IncrementalSearch = False
                .Properties.SearchMode = SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ErrorHandler_N(ex, Nothing)
        End Try
    End Sub


    Private Sub lecdslnomresidualflag_Validating(sender As Object, e As CancelEventArgs) Handles lecdslnomresidualflag.Validating, lecdslshnomresidualflag.Validating, lecdslthnomresidualflag.Validating, lecdslgurresidualflag.Validating, lecdslshgurresidualflag.Validating, lecdslthgurresidualflag.Validating
        ' A value that is only spaces counts as blank, the same as Nothing.
        If sender.EditValue Is Nothing OrElse sender.EditValue.ToString.Trim = "" Then
            Dim ans As DialogResult = XtraMessageBox.Show("Enter Mem Data ?", "Information")
            ' Focus is sent back to the blank editor after the message closes.
            sender.Focus()
            Exit Sub
        End If

    End Sub

End Class
