' Option Compare Text makes the string comparisons below, such as the deployment-mode check,
' ignore case. This part of the user control declares its layout, label, text, lookup and grid
' controls and holds two handlers for the lecdslcuststatus lookup. The first handler fills the
' lookup from a database query when its handle is created. The second calls LoadCustomerSubStatus
' whenever the lookup's text changes. Setting the first item after binding changes the text, so
' the two handlers run in sequence.
Option Compare Text
Imports CCMService.Common
Imports TORVEDOR.SAL
Imports clientlevel.Models
Imports TORVEDOR.LDSchilAPI
Imports DevExpress.XtraEditors
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The controls are declared WithEvents so that Handles clauses in this class can attach to
    ''' their events.
    ''' </summary>
    Friend WithEvents PanelControl50 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblLabelIdentifire38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLabelIdentifire37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslmodLabelIdentifier38 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslmodLabelIdentifier39 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem235 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem236 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem237 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem238 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PanelControl53 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblLabelIdentifire40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslmodLabelIdentifier40 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem239 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem240 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblLabelIdentifire39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlGroup9 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' The grid control and the grid view that displays its rows are declared as a pair.
    ''' </summary>
    Friend WithEvents grconcdslholderdt As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslholderdt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Root1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem241 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem16 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem20 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem27 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents leBSDAConsentMode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblBSDAConsentMode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Ctxtcdslnomotherrelation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCDSLNomOtherRelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem28 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxt2ndNomOtherRelation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxt3rdNomOtherRelation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl3rdNomOtherRelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbl2ndNomOtherRelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem39 As DevExpress.XtraLayout.EmptySpaceItem

#Region "Control Events"
    ''' <summary>
    ''' Binds the lookup only once. The query runs only when ntxtcdslproduct has text and no
    ''' DataSource is set yet. Rows show lov_name and return lov_id as the value.
    ''' </summary>
    Private Sub lecdslcuststatus_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcuststatus.HandleCreated
        Dim StrQuery = ""
        Dim QueryName = ""
        Try
            With lecdslcuststatus
                ' With no product text the lookup is left unbound and nothing is queried.
                If ntxtcdslproduct.Text.ToString = "" Then
                    Exit Sub
                End If
                If .Properties.DataSource Is Nothing Then
                    ' DISTINCT removes repeated statuses, because several mapping rows can share
                    ' the same parent_status_id.
                    StrQuery += "SELECT DISTINCT ctlc.master_key AS lov_id, ctlc.label AS lov_name, ctlc.short_code" + vbCrLf
                    ' LIKE without wildcards matches the label as a whole string.
                    StrQuery += "FROM md_cust_status_mapping cstm" + vbCrLf + "INNER JOIN ct_list_code ctlc ON ctlc.master_key = cstm.parent_status_id AND ctlc.label LIKE 'Customer sub status'" + vbCrLf

                    ' In UAT mode a random token is stored in the shared strQueryToken field and
                    ' appended to the query. The query is logged before and after EncryptSql.
                    If Security.Security.strDeploymentMode = "UAT" Then
                        Security.Security.strQueryToken = CStr(Rnd())
                        StrQuery = StrQuery + "" + Security.Security.strQueryToken
                        Logger.WriteLog(LogCategory.Debug, "" + StrQuery)
                        StrQuery = CommonCryptoEngine.EncryptSql(StrQuery, "")
                        Logger.WriteLog(LogCategory.Debug, "" + StrQuery)
                    End If

                    ' Only the first entry of strServerPassword is used. The lookup binds to the
                    ' DefaultView of the returned table.
                    .Properties.DataSource = getListValue(StrQuery, Security.Security.strServerName, Security.Security.strDBName, Security.Security.strServerPassword(0), QueryName, Security.Security.strDeploymentMode).DefaultView
                    ' The user types and the editor completes the entry, because the drop-down
                    ' never opens.
                    .Properties.SearchMode = Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' Columns are added only if none exist, which avoids duplicates. The lov_id
                    ' column must exist for the next line to hide it.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lov_name", 10, "Descriptions"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lov_id", 10, "lov_id"))
                    End If
                    .Properties.Columns("lov_id").Visible = False
                    .Properties.DisplayMember = "lov_name"
                    .Properties.ValueMember = "lov_id"

                    ' Choosing the first row changes the displayed text, which can raise
                    ' TextChanged and load the sub statuses.
                    .ItemIndex = 0
                End If
            End With
        Catch ex As Exception
            ' Errors are passed to the shared handler instead of escaping the event.
            Security.Security.HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Each change of the lookup text reloads the sub statuses, passing the original sender and
    ''' event arguments.
    ''' </summary>
    Private Sub lecdslcuststatus_TextChanged(sender As Object, e As EventArgs) Handles lecdslcuststatus.TextChanged
        Try
            LoadCustomerSubStatus(sender, e)
        Catch ex As Exception
            Security.Security.HandleException(ex, Nothing)
        End Try
    End Sub
#End Region
End Class
