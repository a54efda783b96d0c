' Loads the list of categories into a lookup editor, filtered through the group tables by the
' upper-cased value chosen in loUsrLDDetails.lelduccclientcategory, and skips the load when
' cFlagFatcaRegulatory is "Y". The query is optionally tagged and encrypted before it goes to
' GetDataTable. The editor is then set to autocomplete text search with the popup hidden, DESC1
' shown and CODE stored.
Option Compare Text

Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports TORVEDOR.DAL
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

''' <summary>
''' Fill the FatcaUCCCategory information to the lookup edit
''' </summary>
Public Sub FillFatcaUCCCategory(ByVal sender As DevExpress.XtraEditors.LookUpEdit)
    ' Option Compare Text makes this comparison case-insensitive, so "y" also skips the load.
    If cFlagFatcaRegulatory = "Y" Then
        Exit Sub
    End If
    Dim sSQLQuery As String = ""
    Dim sStatus As String = ""
    Try
        ' Clearing the source first means a failed query leaves the editor empty instead of
        ' showing the previous list.
        sender.Properties.DataSource = Nothing
        sSQLQuery = "SELECT distinct a.CODE,a.DESC1" & vbTab & "from CMS_UCC_CATEGORY a,UCCCATEGORY_GROUP b,UCCCATEGORY_GROUPFATCA c where a.code=b.uccc_code and b.ucg_code=c.ufc_ucg_code" & vbTab
        ' Single quotes in the selected value are doubled so it stays inside the SQL string
        ' literal.
        sSQLQuery = sSQLQuery & " and c.ufc_fc_code='" & Replace(UCase(loUsrLDDetails.lelduccclientcategory.EditValue), "'", "''") & "' "
        sSQLQuery += " order by a.DESC1" & vbTab
        With sender
            ' When the flag is 1, a random number from Rnd is appended, the plain text is logged,
            ' and the encrypted text goes to GetDataTable along with the same flag.
            If CDbl(EncryptSqlFlag) = 1 Then
                SqlRandomKey = CStr(Rnd())
                sSQLQuery = sSQLQuery & "" & SqlRandomKey
                Logger.WriteLog(LogCategory.Query, "" & sSQLQuery)
                sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, "")
            End If
            .Properties.DataSource = GetDataTable(sSQLQuery, KNConnectionString, KNDatabaseType, KNSchemaNames(0), sStatus, EncryptSqlFlag).DefaultView

            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

            ' Columns are added only on the first call, so calling this again after the selection
            ' changes does not duplicate them.
            If .Properties.Columns.Count = 0 Then
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESC1", 20, "FATCA Category"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "Code"))
            End If
            .Properties.DisplayMember = "DESC1"
            .Properties.ValueMember = "CODE"

            ' CODE stays hidden in the popup but is still the stored value.
            .Properties.Columns("CODE").Visible = False
            .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
    Catch ex As Exception
        ShowException(ex, Nothing)
    End Try
End Sub
End Class
