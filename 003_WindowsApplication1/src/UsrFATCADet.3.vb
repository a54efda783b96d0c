' Fills DevExpress lookup editors for the FATCA exchange-list and FFI-flag fields from reporting
' tables the first time each control's window handle is created. Both handlers do nothing when
' dbtipe is "MSSQL", and Option Compare Text makes that test case-insensitive. Each handler builds
' a query, optionally tags it with a random scope id and encrypts it, runs it through
' GetDTRowScope, and binds the result's DefaultView. Both then configure the editor for typed
' autocomplete with the dropdown hidden.
Option Compare Text
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraBars
Imports CCMService.Common
Imports DevExpress.XtraGrid
Imports LdSchil.Models
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

Private Sub leFatcaExchangeList_HandleCreated(sender As Object, e As System.EventArgs) Handles leFatcaSHExchangeList.HandleCreated, leFatcaTHExchangeList.HandleCreated, leFatcaExchangeList.HandleCreated
        ' One handler serves all three exchange-list editors, so sender is bound late and its
        ' Properties are resolved at run time.
        If dbtipe = "MSSQL" Then Exit Sub
        Dim strSQL As String = "", TS As String = ""
        Try
            With sender
                ' HandleCreated can fire again if the handle is recreated; this guard stops a
                ' second query and duplicate columns.
                If .Properties.DataSource Is Nothing Then
                    ' The display text joins code and description, so Kode "A" with deskripsi "X"
                    ' shows as "A-X".
                    strSQL &= "select Kode, (Kode ||'-'|| deskripsi) as Deskripsi, LJK_Code "
                    strSQL &= " from EXCHANGELISTREPORTING"
                    strSQL &= " order by Kode" & vbCrLf
                    If scopeMode = 1 Then
                        ' Rnd() yields a Single in [0, 1), so the scope id is text such as
                        ' "0.7055475".
                        scopeId = CStr(Rnd())
                        strSQL &= "/*dataAccessScope:" & scopeId
                        ' The query is logged before encryption, so the log holds readable SQL.
                        Logger.WriteLog(LogCategory.APPLICATION_INFORMATION_LOG, "query leFatcaExchangeList_HandleCreated : " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SCRAMBLE_KEY_PLACEHOLDER")
                    End If
                    ' If the query throws, DataSource stays Nothing, so a later handle creation
                    ' retries the load.
                    .Properties.DataSource = GetDTRowScope(strSQL, db01, db02, dbUser(0), TS, scopeMode).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KODE", 8, "Kode"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESKRIPSI", 8, "DESKRIPSI"))
                    ' The editor stores the bare code while showing the combined text.
                    .Properties.ValueMember = "KODE"
                    .Properties.DisplayMember = "DESKRIPSI"
                    .Properties.Columns("DESKRIPSI").Visible = False
                End If
            End With
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

Private Sub leFatcaFFIFlag_HandleCreated(sender As Object, e As System.EventArgs) Handles leFatcaSHFFIFlag.HandleCreated, leFatcaTHFFIFlag.HandleCreated, leFatcaFFIFlag.HandleCreated
        ' MSSQL connections leave these editors unbound.
        If dbtipe = "MSSQL" Then
        Else
            Dim strSQL As String = "", TS As String = ""
            Try
                With sender
                    If .Properties.DataSource Is Nothing Then
                        strSQL &= "select Kode, (Kode ||'-'|| deskripsi) as Deskripsi "
                        strSQL &= " from FFIFLAGREPORTING"
                        strSQL &= " order by Kode" & vbCrLf
                        If scopeMode = 1 Then
                            scopeId = CStr(Rnd())
                            strSQL &= "/*dataAccessScope:" & scopeId
                            Logger.WriteLog(LogCategory.APPLICATION_INFORMATION_LOG, "query leFatcaExchangeList_HandleCreated : " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SCRAMBLE_KEY_PLACEHOLDER")
                        End If
                        .Properties.DataSource = GetDTRowScope(strSQL, db01, db02, dbUser(0), TS, scopeMode).DefaultView
                        .Properties.ShowHeader = False
                        .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                        .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                        .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESKRIPSI", 8, "FFI Flag"))
                        ' Value and display are both the combined "Kode-deskripsi" text, so the
                        ' stored value is not the bare code.
                        .Properties.ValueMember = "DESKRIPSI"
                        .Properties.DisplayMember = "DESKRIPSI"
                    End If
                End With
            Catch ex As Exception
                ' Errors are only logged, which leaves the editor empty but usable.
                LogException(ex, Nothing)
            End Try
        End If
    End Sub
End Class
