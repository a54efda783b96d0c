' Fills the firm-name lookup editor with firms from the database when its window handle is
' created, then runs the editor's GotFocus handler. Option Compare Text makes the string "="
' comparisons below case-insensitive. The query depends on the logged-in user's details. Any
' exception goes to VisualBasicErrorAppendDataTable.
Option Compare Text
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub leldfirmname_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.HandleCreated
        Dim qry As String = String.Empty
        Dim comErr As String = String.Empty
        Try
            With leldfirmname
                ' Populates only once; if a data source already exists, only the GotFocus call
                ' runs.
                If .Properties.DataSource Is Nothing Then
                    ' This user value lists all firms with istatus 1, sorted case-insensitively;
                    ' any other user gets firms joined through ldauthtdftop.
                    If LoginUserDetails(16) = "985802" Then
                        qry = "SELECT initcap(m.lsbtname) firm_name,m.lspbillcode firm_code "
                        qry += "FROM LDLSPBILLMST m "
                        qry += "WHERE m.istatus=1 "
                        qry += "ORDER BY UPPER(m.lsbtname)"
                    Else
                        qry = "SELECT initcap(m.lsbtname) firm_name, m.lspbillcode firm_code "
                        qry += "FROM LDLSPBILLMST m, ldauthtdftop a "
                        qry += "WHERE m.ifirmcode = a.firm_id AND LSPBILLCODE =  :1 "
                        qry += "  AND a.user_id = :2"
                    End If
                    ' When RowCount is 1, a random number is appended after "--" as an SQL
                    ' comment, so the query's logic is unchanged; the text is logged and then
                    ' passed through EncryptSql.
                    If RowCount = 1 Then
                        FOR_SP_NP_NB = CStr(Rnd())
                        qry += " --" & FOR_SP_NP_NB
                        Logger.WriteLog(LogCategory.Errors, "qry:" & qry)
                        qry = CommonCryptoEngine.EncryptSql(qry, "<sql-encryption-key>")
                    End If
                    .Properties.DataSource = ExecQueryReturnDataTable(qry, DBName, DBUserId, DBPassword(0), comErr, RowCount).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    Dim firmNameIndex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_NAME", 20, "FIRM_NAME"))
                    Dim firmCodeIndex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_CODE", 10, "FIRM_CODE"))
                    .Properties.DisplayMember = "FIRM_NAME"
                    .Properties.ValueMember = "FIRM_CODE"
                    ' FIRM_CODE stays as the ValueMember but is hidden from the user.
                    .Properties.Columns("FIRM_CODE").Visible = False
                    ' "And" evaluates both conditions; if both hold, the first firm is
                    ' preselected.
                    If usrperlist.usergroupid = "135876" And Not usrperlist.storepermission Then .ItemIndex = 0
                End If
            End With

            leldfirmname_GotFocus(sender, e)
        Catch ex As Exception
            VisualBasicErrorAppendDataTable(ex, Nothing)
        End Try
    End Sub
End Class
