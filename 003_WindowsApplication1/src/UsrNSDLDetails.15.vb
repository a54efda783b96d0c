' Handlers for the NSDL details control: lookup editors bind themselves to database rows when
' their window handle is created, the GST number box checks its length after losing focus, and the
' category lookups show their current text as a tooltip on hover. The lookup handlers share the
' query-encryption state Encryptquery and Randomval, and the connection settings used by
' LDEngine.FillDS.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves both state lookups, so sender is used late-bound and each editor gets its
    ''' own identical binding.
    ''' </summary>
    Private Sub lensdlstate_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lensdlstate.HandleCreated, lensdlforeignstate.HandleCreated
        Dim sSql As String = ""
        Dim OpId As String = ""
        Try
            With sender
                ' Binding happens only while DataSource is unset, so a recreated handle does not
                ' query again; if FillDS throws first, a later handle creation retries.
                If .Properties.DataSource Is Nothing Then
                    sSql += "Select * From vwcountry where countrycode = 73 and iscompleteisactive = 1"
                    ' When Encryptquery is 1, a suffix built from Rnd() is appended, the plain
                    ' query is logged, and the encrypted text is sent to FillDS along with the
                    ' same flag.
                    If Encryptquery = 1 Then
                        Randomval = CStr(Rnd())
                        sSql += "ld" + Randomval
                        Logger.WriteLog(LogCategory.Method, "EncryptSQL: " + sSql)
                        sSql = CommonCryptoEngine.EncryptSql(sSql, False)
                    End If
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 40, "Description"))
                    .Properties.DataSource = LDEngine.FillDS(sSql, ConnectionString, DatabaseType, ServiceUrls(0), OpId, Encryptquery).DefaultView
                    ' Value and display both use description, so EditValue holds the description
                    ' text rather than a code.
                    .Properties.ValueMember = "description"
                    .Properties.DisplayMember = "description"
                    .Properties.ShowHeader = False
                    .Properties.PopulateColumns()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch Ex As Exception
            ' Errors go to HandleException and the editor is left without rows.
            HandleException(Ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Validated runs after focus has already moved, so the check cannot cancel the move; it only
    ''' warns and pulls focus back. For example, 14 characters show the message, while 15 characters
    ''' padded with spaces pass.
    ''' </summary>
    Private Sub ctxtnsdlgstnumber_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtnsdlgstnumber.Validated
        If sender.Text.Trim <> "" Then
            ' Any length other than 15, ignoring leading and trailing spaces, is rejected. Inner
            ' spaces count toward the length. Empty or blank
            ' input is accepted.
            If sender.Text.Trim.Length <> 15 Then
                Dim dr = XtraMessageBox.Show("Invalid GST number length!" + vbNewLine + "GST number is 15-digit alpha-numeric number", "clsmsg", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The Boolean returned by Focus is not used.
                Dim oggstnumber = sender.Focus()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same lazy binding as the state lookups, but against the service-branch view filtered to
    ''' active rows.
    ''' </summary>
    Private Sub lensdlservicebranch_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lensdlservicebranch.HandleCreated
        Dim sSql As String = ""
        Dim OpId As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    sSql += "Select * From vwbridbdetails where bridbcode = 'D' and isactive='Y'"
                    If Encryptquery = 1 Then
                        Randomval = CStr(Rnd())
                        sSql += "ld" + Randomval
                        Logger.WriteLog(LogCategory.Method, "EncryptSQL: " + sSql)
                        sSql = CommonCryptoEngine.EncryptSql(sSql, False)
                    End If
                    Dim addedColumn = .Properties.Columns.Add(New LookUpColumnInfo("description", 40, "Description"))
                    .Properties.DataSource = LDEngine.FillDS(sSql, ConnectionString, DatabaseType, ServiceUrls(0), OpId, Encryptquery).DefaultView
                    .Properties.ValueMember = "description"
                    .Properties.DisplayMember = "description"
                    .Properties.ShowHeader = False
                    Dim populateResult = .Properties.PopulateColumns()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch Ex As Exception
            HandleException(Ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlcategorytype_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles lensdlcategorytype.MouseHover
        ' The tooltip is reset on every hover, so it follows the current selection, which may be
        ' too long for the box to show.
        ToolTip1.SetToolTip(lensdlcategorytype, lensdlcategorytype.Text.ToString.Trim)
    End Sub

    Private Sub lensdlcategorysubtype_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles lensdlcategorysubtype.MouseHover
        ToolTip1.SetToolTip(lensdlcategorysubtype, lensdlcategorysubtype.Text.ToString.Trim)
    End Sub

    Private Sub lensdlcategory_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles lensdlcategory.MouseHover
        ToolTip1.SetToolTip(lensdlcategory, lensdlcategory.Text.ToString.Trim)
    End Sub
End Class
