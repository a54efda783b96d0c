' Fills three lookup editors from database lookup tables and validates the client category and the
' DAR number fields. Each lookup is bound lazily in its HandleCreated handler, and only while it
' has no DataSource. When the client category is validated, the code "1" disables
' leStockNriCategory and "2" enables it. Any other code is replaced with the value from the first
' row of frmClmastModification.moOtherdetailsdatatable. The DAR number is prefixed with "DAR-"
' when it lacks "dar", then checked for length and for being made of one repeated character.
Option Compare Text

Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports CCMService

Partial Class UsrOtherDetails2
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Runs when the editor's window handle is created, which can happen again if the handle is
    ''' recreated, so the DataSource guard below does the real work.
    ''' </summary>
    Private Sub lelduccclientcategory_HandleCreated(sender As Object, e As EventArgs) Handles lelduccclientcategory.HandleCreated
        Dim wSql As String = ""
        Dim wErr As String = ""

        Try

            ' Skipping an editor that is already bound avoids repeating the query and adding a
            ' duplicate category column each time the handle is recreated.
            If lelduccclientcategory.Properties.DataSource Is Nothing Then
                wSql = wSql & "select ldclientcategorycode, ldclientcategorydescription from lkpldclientcategory Where isactive = 'Y' "

                ' Display and value members are the same code column, so EditValue holds the
                ' category code string that the Validating handler compares with "1" and "2".
                lelduccclientcategory.Properties.DataSource = gf_GetDataTable(wSql, gc_strAppPath, gc_strModule, gc_strSecurity(0), wErr, Nothing).DefaultView
                lelduccclientcategory.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ldclientcategorycode", 10, "category"))
                lelduccclientcategory.Properties.DisplayMember = "ldclientcategorycode"
                lelduccclientcategory.Properties.ValueMember = "ldclientcategorycode"
                lelduccclientcategory.Properties.ShowPopupShadow = False
                lelduccclientcategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
        Catch ex As Exception
            ' The exception is logged and not rethrown, so a failed query leaves the editor
            ' without a data source and the form still loads.
            gf_WriteToLogFile_StackTrace(ex, Nothing)
        End Try
    End Sub

    Private Sub leStockNriCategory_HandleCreated(sender As Object, e As EventArgs) Handles leStockNriCategory.HandleCreated
        Dim wSql As String = ""
        Dim wErr As String = ""
        Try
            If leStockNriCategory.Properties.DataSource Is Nothing Then
                wSql = wSql & "Select stocknricategory from lkpstocknricategory"
                leStockNriCategory.Properties.DataSource = gf_GetDataTable(wSql, gc_strAppPath, gc_strModule, gc_strSecurity(0), wErr, Nothing).DefaultView
                leStockNriCategory.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("stocknricategory", 15, "stocknricategory"))
                leStockNriCategory.Properties.DisplayMember = "stocknricategory"
                leStockNriCategory.Properties.ValueMember = "stocknricategory"
                leStockNriCategory.Properties.ShowPopupShadow = False
                leStockNriCategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' With the text editor hidden the user can only pick from the list, and the Space
                ' key set below closes the popup.
                leStockNriCategory.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                leStockNriCategory.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            End If
        Catch ex As Exception
            gf_WriteToLogFile_StackTrace(ex, Nothing)
        End Try
    End Sub

    Private Sub leldinternetsoftwareprovider_HandleCreated(sender As Object, e As EventArgs) Handles leldinternetsoftwareprovider.HandleCreated
        Dim wSql As String = ""
        Dim wErr As String = ""

        Try
            If leldinternetsoftwareprovider.Properties.DataSource Is Nothing Then
                If modVariable.gs_UserInfo(16) = "" Then wSql = wSql & ""

                wSql = wSql & "select ldinternetsoftwareprovider "
                wSql = wSql & "from lkpinternetsoftwareprovider "
                wSql = wSql & ""
                wSql = wSql & ""
                wSql = wSql & ""
                wSql = wSql & ""
                wSql = wSql & ""
                wSql = wSql & ""
                wSql = wSql & ""
                If modVariable.gs_UserInfo(16) = "" Then
                    wSql = wSql & ""
                End If

                ' The column caption "ISP" is only the popup header; lookups and the stored value
                ' both use the provider column.
                leldinternetsoftwareprovider.Properties.DataSource = gf_GetDataTable(wSql, gc_strAppPath, gc_strModule, gc_strSecurity(0), wErr, Nothing).DefaultView
                leldinternetsoftwareprovider.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ldinternetsoftwareprovider", 10, "ISP"))
                leldinternetsoftwareprovider.Properties.DisplayMember = "ldinternetsoftwareprovider"
                leldinternetsoftwareprovider.Properties.ValueMember = "ldinternetsoftwareprovider"
                leldinternetsoftwareprovider.Properties.ShowPopupShadow = False
                leldinternetsoftwareprovider.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
        Catch ex As Exception
            gf_WriteToLogFile_StackTrace(ex, Nothing)
        End Try
    End Sub

    Private Sub lelduccclientcategory_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lelduccclientcategory.Validating
        ' A blank category is left alone, so leStockNriCategory keeps whatever enabled state it
        ' already had.
        If sender.text.Trim = "" Then Exit Sub
        If lelduccclientcategory.EditValue = "1" Then
            leStockNriCategory.Enabled = False
        ElseIf lelduccclientcategory.EditValue = "2" Then
            leStockNriCategory.Enabled = True
        Else

            ' Any code other than "1" or "2" ends up here, including a code that is in the lookup
            ' list.
            DevExpress.XtraEditors.XtraMessageBox.Show("Client Category " + lelduccclientcategory.EditValue.ToString.Trim + " not found. Cannot continue transaction.",
                                                "Error: Client Category")

            sender.focus()
            ' e.Cancel is not set here, so validation completes with the category restored from
            ' the first row of the loaded other-details table.
            lelduccclientcategory.EditValue = frmClmastModification.moOtherdetailsdatatable.Rows(0)("ldclientcategorycode").ToString.Trim
            lelduccclientcategory.Text = frmClmastModification.moOtherdetailsdatatable.Rows(0)("ldclientcategorycode").ToString.Trim
        End If

    End Sub

    Private Sub ctxtldadarnumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldadarnumber.Validating
        ' An empty entry is accepted without a prefix or length check.
        If sender.text.ToUpper.Trim = "" Then Exit Sub
        If ctxtldadarnumber.Text.IndexOf("dar", StringComparison.OrdinalIgnoreCase) < 0 Then
            ' The typed text is kept in AccessibleDescription and then passed with "DAR-" to
            ' gf_StuffIntoString, whose result replaces the text.
            ctxtldadarnumber.Properties.AccessibleDescription = ctxtldadarnumber.Text
            ctxtldadarnumber.Text = gf_StuffIntoString("DAR-", ctxtldadarnumber.Properties.AccessibleDescription)
        End If
        ' Under Option Compare Text this InStr match ignores case, as does the String.IndexOf call
        ' above, which uses an ordinal case-insensitive comparison. InStr returns 0 when there is no match.
        Dim wPos As Integer = InStr(sender.text.ToUpper, "dar")
        If wPos = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid DAR Format", "Validation")
            e.Cancel = True
            sender.focus()
            Exit Sub
        End If

        ' Trimmed length decides the outcome: under 12 is rejected, exactly 12 gets one more
        ' check, and over 12 is accepted.
        If sender.text.Trim.ToString.Length < 12 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid DAR Number. Please correct entry.",
                               "Validation")
            e.Cancel = True
            sender.focus()
            Exit Sub
        ElseIf sender.text.Trim.ToString.Length = 12 Then
            ' Removing every occurrence of the first character empties a string made of one
            ' repeated character, so twelve identical characters are rejected. For example,
            ' "DAR-12345678" is left with 11 characters after its "D" is removed and passes.
            If Replace(sender.text, sender.text.Substring(0, 1), "").Trim.Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid DAR Number. Please correct entry.",
                                   "Validation")
                e.Cancel = True
                sender.focus()
                Exit Sub
            End If
        Else
            ' Entries longer than 12 characters pass with no check of the characters themselves.
            Exit Sub
        End If
    End Sub


End Class
