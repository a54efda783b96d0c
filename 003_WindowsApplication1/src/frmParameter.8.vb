' Part of a parameter form that fills a lookup editor with parameter rows the first time its value
' changes. It also switches the NSDL PAN verification inputs on or off as a group when their
' checkbox changes, but only while _tag is "NSDL". Option Compare Text makes that tag comparison
' case-insensitive.
Option Compare Text

Partial Public Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compared against "NSDL" to decide whether the checkbox drives the controls; while it is
    ''' Nothing the comparison is false.
    ''' </summary>
    Dim _tag As String
    Private clsUtility As TORVEDOR.clsUtility

    Private Delegate Sub RefreshDelegate()

    Private Sub leSubBrokSetting_EditValueChanged(sender As Object, e As EventArgs) Handles leSubBrokSetting.EditValueChanged
        Dim sSql = ""
        Dim inGridDatasetName = ""
        Try
            With sender
                ' Loads the list only once, so later value changes keep the bound rows and the
                ' added column.
                If .Properties.DataSource Is Nothing Then
                    sSql = clsUtility.getParameter(gCompCode, 10, "", "", gConn)
                    .Properties.DataSource = FillDataSet(sSql, gUserId, gFinYear, gBranchCodes(0), inGridDatasetName, gConn).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Display", 10, "Display"))
                    ' Value and display both use the Display column, so the stored value is the
                    ' shown text.
                    .Properties.ValueMember = "Display"
                    .Properties.DisplayMember = "Display"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    .Properties.AllowDropDownWhenReadOnly = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' If the query or fill throws, the data source stays Nothing and the next value change
            ' tries again.
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub chkNSDLPanVerify_CheckedChanged(sender As Object, e As EventArgs) Handles chkNSDLPanVerify.CheckedChanged
        If _tag = "NSDL" Then setNSDLControlEnable()
    End Sub

    ''' <summary>
    ''' Gives all seven PAN verification controls the checkbox's state.
    ''' </summary>
    Private Sub setNSDLControlEnable()
        If chkNSDLPanVerify.Checked = True Then
            txtCerSerialNo.Enabled = True
            txtPanVerfiyUrl.Enabled = True
            txtUserId.Enabled = True
            txtPassword.Enabled = True
            txtPanAPIVersion.Enabled = True
            cmbPANRestrict.Enabled = True
            chkcboPANRestrictStatus.Enabled = True
        Else
            txtCerSerialNo.Enabled = False
            txtPanVerfiyUrl.Enabled = False
            txtUserId.Enabled = False
            txtPassword.Enabled = False
            txtPanAPIVersion.Enabled = False
            cmbPANRestrict.Enabled = False
            chkcboPANRestrictStatus.Enabled = False
        End If
    End Sub
End Class
