' Binds the source-of-wealth and tax-exempt-code lookup editors of the FATCA detail control to
' reference rows from GNMT and GNMT_MAP the first time each editor's window handle is created.
' Both handlers follow the same path: build the SELECT, optionally tag, log and encrypt it, fetch
' it through GetData with the global connection settings, then set up the display and value
' columns. Each handler serves three editors, so the same query result shape feeds several
' controls. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.DXErrorProvider
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leFatcaSourceWealth_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHSourceWealth.HandleCreated, leFatcaTHSourceWealth.HandleCreated, leFatcaSourceWealth.HandleCreated
        ' In the no-lookup run mode the editors are left without a data source, so they show no
        ' choices.
        If gRunMode = RUN_MODE_NO_LOOKUP Then
        Else
            Dim cmd As String = ""
            Dim vfromdwh As String = ""
            Try
                ' sender is typed as Object, so the Properties members below are resolved at run
                ' time; an editor without them raises an exception that the Catch only logs.
                With sender
                    ' HandleCreated can fire again when a handle is recreated, and this check
                    ' stops a second query and duplicate columns on the same editor.
                    If (.Properties.DataSource Is Nothing) Then
                        cmd = "SELECT DESCRIPTION as Source_of_wealth, "
                        cmd = cmd & "val as R FROM GNMT a,GNMT_MAP b WHERE  1=1 "
                        cmd = cmd & "AND code= '0201' AND a.datastatus IN (5,8) AND b.datastatus IN (5,8)"
                        If gEncryptSql = 1 Then
                            ' A fresh random tag goes at the end of the SQL as a comment, so each
                            ' trace line differs even for the same query; the tag is kept in the
                            ' shared gSqlTag, and each call overwrites it.
                            gSqlTag = CStr(Rnd())
                            cmd = cmd & vbCrLf & "-- " & gSqlTag
                            Logger.WriteLog(LogCategory.Trace, "row: " & cmd)
                            cmd = CommonCryptoEngine.EncryptSql(cmd, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        ' The last argument tells GetData whether cmd is encrypted, and only the
                        ' first configured server is used.
                        .Properties.DataSource = GetData(cmd, gDbUser, gDbPassword, gDbServers(0), vfromdwh, gEncryptSql).DefaultView
                        .Properties.PopupFilterMode = False
                        .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                        .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                        ' With automatic dropdown turned off, the Space key is set to close the
                        ' popup.
                        .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Source_of_wealth", 8, "Source of Wealth"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("R", 8, "R"))
                        .Properties.DisplayMember = "Source_of_wealth"
                        ' The editor's value is the val column and the description is what the
                        ' user sees, so code that reads EditValue gets val and not the text.
                        .Properties.ValueMember = "R"
                        .Properties.Columns("R").Visible = False

                        '===========================================
                        ' agar value pada lookup editor ini tidak bisa diedit
                        '===========================================
                        .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End If
                End With
            Catch ex As Exception
                ' If the failure happens before DataSource is set, it stays Nothing and the next
                ' handle creation runs the query again.
                LogError(ex, Nothing)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Same steps as the source-of-wealth handler, but for reference code '0156', with NAME shown
    ''' and CODE stored as the value.
    ''' </summary>
    Private Sub leFatcaTaxexemptcode_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHTaxexemptcode.HandleCreated, leFatcaTHTaxexemptcode.HandleCreated, leFatcaTaxexemptcode.HandleCreated
        If gRunMode = RUN_MODE_NO_LOOKUP Then
        Else
            Dim cmd As String = ""
            Dim vfromdwh As String = ""
            Try
                With sender
                    If (.Properties.DataSource Is Nothing) Then
                        cmd = "SELECT DESCRIPTION as NAME, "
                        cmd = cmd & "val as CODE FROM GNMT a,GNMT_MAP b WHERE  1=1 "
                        cmd = cmd & "AND code = '0156' AND a.datastatus IN (5,8) AND b.datastatus IN (5,8)"
                        If gEncryptSql = 1 Then
                            gSqlTag = CStr(Rnd())
                            cmd = cmd & vbCrLf & "-- " & gSqlTag
                            Logger.WriteLog(LogCategory.Trace, "row: " & cmd)
                            cmd = CommonCryptoEngine.EncryptSql(cmd, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        ' Only the first configured server is used here as well.
                        .Properties.DataSource = GetData(cmd, gDbUser, gDbPassword, gDbServers(0), vfromdwh, gEncryptSql).DefaultView
                        .Properties.PopupFilterMode = False
                        .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                        .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                        .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", 8, "Description"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 8, "CODE"))
                        .Properties.DisplayMember = "NAME"
                        .Properties.ValueMember = "CODE"
                        .Properties.Columns("CODE").Visible = False

                        '===========================================
                        ' agar value pada lookup editor ini tidak bisa diedit
                        '===========================================
                        .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End If
                End With
            Catch ex As Exception
                ' Errors are logged without a message to the user, so the editor can simply appear
                ' empty.
                LogError(ex, Nothing)
            End Try
        End If
    End Sub

End Class
