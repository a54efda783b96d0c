' The client master's A/c type look-up, moved from FrmClientMaster_New.79 (whose checkDuplicateRecord waits with the
' other pieces): it lists the account types of serial 2 of cmstbllaccountdet, which db/163_screen_joins.sql gives from
' this program's account types (tblaccounttype, as Client Verify lists them), through the other program's query
' helper and settings in ClientMasterForm.Members.vb.
Option Compare Text

Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Private Sub leAcType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcType.HandleCreated
        Dim lskey As String = ""
        Dim lsError As String = ""
        Try
            With leAcType
                If .Properties.DataSource Is Nothing Then
                    lskey &= "SELECT cAcName,actcode from cmstbllaccountdet Where nslno IN (2) ORDER BY actcode"
                    If gInt_ENcryp = 1 Then
                        gStr_ADON_SqlQuery = CStr(Rnd())
                        lskey = lskey & "--" & gStr_ADON_SqlQuery
                        Logger.WriteLog(LogCategory.DBEvent, "Check Dup Rec" & lskey)
                        lskey = CommonCryptoEngine.EncryptSql(lskey, "<SQL_QUERY_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = GetAdapter(lskey, gCon_Create, gTrn_Trans, gCint_CommonTimeOut(0), lsError, gInt_ENcryp).DefaultView

                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    Dim intAccodeFC = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cAcName", 20, "Account Type"))
                    Dim intActcode = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("actcode", 10, "Actcode"))
                    .Properties.DisplayMember = "cAcName"
                    .Properties.ValueMember = "actcode"
                    .Properties.Columns.Item("actcode").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.NullText = ""
                End If

            End With
        Catch ex As Exception
            dispExcepMsg(ex, Nothing)
        End Try


    End Sub
End Class
