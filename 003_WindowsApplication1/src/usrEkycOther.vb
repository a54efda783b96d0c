' Fills the drop-down editors on a user control from lookup values, and makes the control
' read-only when it loads. The education and fee-code editors are filled lazily, each when its
' window handle is created. Each handler takes a value string from the shared m_clsRekycdetails
' instance and converts it with LDClsUtils.ConvertToDtRedundant into a table whose view becomes
' the editor's data source. The fee-code list depends on frmREKYCdetails.mnrekycaccounttype, so
' that value must be set before the fee-code editor's handle is created.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout.Utils
Public Class usrEkycOther

    ''' <summary>
    ''' Shared by both HandleCreated handlers as the source of their lookup value strings.
    ''' </summary>
    Public m_clsRekycdetails As New TORVEDOR.clsRekycdetails

    Private Sub leEducation_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leEducation.HandleCreated
        Dim datavalstring As String = ""
        Dim updatedby As String = ""
        Try
            With leEducation
                ' Filling only while DataSource is empty means a recreated handle does not add the
                ' columns a second time.
                If .Properties.DataSource Is Nothing Then
                    datavalstring &= m_clsRekycdetails.getlookupvalues(9, gs_SysUserCde)
                    .Properties.DataSource = LDClsUtils.ConvertToDtRedundant(datavalstring, gs_SysRecordDelStt, gs_SysRecordDelSttFalse, gs_SysRecordDelSttList(0), updatedby, gs_SysUserCde).DefaultView
                    .Properties.Columns.Add(New Controls.LookUpColumnInfo("clii00005", 10, "Education"))
                    .Properties.Columns.Add(New Controls.LookUpColumnInfo("clii00002", 10, "Codes"))
                    ' The code column is hidden but stays the ValueMember, so the user sees the
                    ' education text while EditValue holds the code.
                    .Properties.Columns("clii00002").Visible = False
                    .Properties.DisplayMember = "clii00005"
                    .Properties.ValueMember = "clii00002"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the editor can be left without data.
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub usrEkycOther_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dict As New Dictionary(Of String, String)
        dict.Add("Y", "Y")
        dict.Add("N", "N")
        ' Both members use the key of the bound dictionary entries, so "Y" or "N" is shown and
        ' stored as-is.
        leInternetTrading.Properties.DisplayMember = "key"
        leInternetTrading.Properties.ValueMember = "key"
        leInternetTrading.Properties.DataSource = dict
        ' Applied after binding, so the whole control opens read-only.
        LogicControl.LD_ReadOnly_ekyc(Me, True)

    End Sub

    Private Sub leFeesCde_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFeesCde.HandleCreated
        Dim datavalstring As String = ""
        Dim updatedby As String = ""

        ' Account type 3 loads lookup set 10 and type 5 loads set 11.
        If frmREKYCdetails.mnrekycaccounttype = 3 Then
            datavalstring &= m_clsRekycdetails.getlookupvalues(10, gs_SysUserCde)
        ElseIf frmREKYCdetails.mnrekycaccounttype = 5 Then
            datavalstring &= m_clsRekycdetails.getlookupvalues(11, gs_SysUserCde)
        End If

        Try
            With leFeesCde
                If .Properties.DataSource Is Nothing Then

                    .Properties.DataSource = LDClsUtils.ConvertToDtRedundant(datavalstring, gs_SysRecordDelStt, gs_SysRecordDelSttFalse, gs_SysRecordDelSttList(0), updatedby, gs_SysUserCde).DefaultView
                    .Properties.Columns.Add(New Controls.LookUpColumnInfo("clii00006", 10, "Codes"))
                    .Properties.DisplayMember = "clii00006"
                    ' One column serves as both display and value, so the stored value is the code
                    ' the user sees.
                    .Properties.ValueMember = "clii00006"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leFeesCde_EditValueChanged(sender As Object, e As EventArgs) Handles leFeesCde.EditValueChanged

    End Sub
End Class
