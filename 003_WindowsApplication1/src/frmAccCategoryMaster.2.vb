' Shows account category master records in read-only form. On load it builds the toolbar, binds a
' navigator to the full category list and fills the edit controls from the first row's key.
' DataNavigatorBinding fills dtMaster, and loadData then fetches one category by code and copies
' its columns into the text boxes, combo boxes and date editor. CloseActive_Window controls
' closing: FormClosing cancels every close request while it is False. Option Compare Text makes
' the string comparisons in this file case-insensitive.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Partial Public Class frmAccCategoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private objToolBar As LDToolBar
    Private dtMaster As DataTable
    Dim objcommonfun As LDcommonFunctions
    Dim ReturnMSG As String
    Private Event frmClose As frmCloseEventHandler     'Close the activeform
    Private Event SetFocus As SetFocusEventHandler    'Set the focus for the screen
    Private Event isFormClosing As isFormClosingEventHandler
    Private Event IsFormValidate As IsFormValidateEventHandler
    Private Event formAccept As formAcceptEventHandler
    Private Event formCancel As formCancelEventHandler
    ''' <summary>
    ''' While False, FormClosing cancels any attempt to close the form.
    ''' </summary>
    Private CloseActive_Window As Boolean
    Private objcompany As TORVEDOR.clsCompanySpecificMaster

    Private Sub frmAccCategoryMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CloseActive_Window = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmAccCategoryMaster_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape, which sets ReturnMSG and raises frmClose. Closing itself is left to
        ' whatever handles that event, and it still has to get past FormClosing.
        If e.KeyChar = Chr(27) Then
            ReturnMSG = "Exit functionality is successful"
            RaiseEvent frmClose()
        End If
    End Sub

    Private Sub frmAccCategoryMaster_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        objcommonfun.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim menubar As ArrayList
            menubar = New ArrayList
            With menubar
                .Add(LDToolBar.Authorize.Close)
                .Add(LDToolBar.Authorize.Find)
                .Add(LDToolBar.Authorize.Save)
                .Add(LDToolBar.Authorize.Update)
                .Add(LDToolBar.Authorize.Undo)
                .Add(LDToolBar.Authorize.Delete)
                .Add(LDToolBar.Authorize.Add)
                .Add(LDToolBar.Authorize.Print)
            End With
            objToolBar.LD_ToolBar(Me, brMainMenu, Bar1, menubar)
            DataNavigatorBinding()
            ' The key is the first row's column 0. When the list is empty the controls stay blank
            ' and display mode is not set.
            If dtMaster.Rows.Count > 0 Then
                loadData(dtMaster.Rows(0).Item(0).ToString)
                SetDisplayMode()
            End If
            ' After the controls are made read-only, only the Save item is hidden. Option Compare
            ' Text makes the caption match case-insensitive.
            objcommonfun.LD_EnableChange(Me, False)
            For Each objBarItems As Object In brMainMenu.Items
                If (objBarItems.Caption = LDToolBar.Authorize.Save.ToString) Then
                    objBarItems.Visible = False
                Else
                    objBarItems.Visible = True
                End If
            Next

            WaitForm.Instance.Visible = False
        Catch ex As Exception
            Dim line As Integer
            ' This reads a line number from the first ".frm" match in the stack trace, where the
            ' regex dot matches any character. For a match at index 40, Val parses from index 46
            ' and takes only the leading digits, so non-numeric text there leaves line at 0. A
            ' match at index 0 is skipped.
            If Regex.IsMatch(ex.StackTrace, ".frm", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, ".frm", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    line = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ".frm", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim result As DialogResult = XtraMessageBox.Show(Me, "Error Message : " + ex.Message + ControlChars.CrLf + "   Error Method  : " + System.Reflection.MethodInfo.GetCurrentMethod().Name + _
                ControlChars.CrLf + "   @ Line No:" & line & "", StrApp_Name)
        End Try
    End Sub

#Region "Functions"

    Private Sub DataNavigatorBinding()
        Try
            Dim strError As String
            Dim sqlstring As String = ""
            ' The string returned for an empty code is passed to LD_Display as its first argument.
            ' The resulting table's DefaultView feeds the navigator.
            strError = objcompany.getAccCategoryMaster(EmployeeGUID, 1, "", StrDBConnection)
            dtMaster = LD_Display(strError, StrCmpPno, StrUseGuid, DisplayModes(0), sqlstring, StrDBConnection)
            DNFillDisplay.DataSource = dtMaster.DefaultView
        Catch ex As Exception
            LD_ShowErrMsgBox(ex, Me)
        End Try
    End Sub

    Private Sub loadData(ByVal strcmpcode As String)
        Dim dtData As DataTable
        Dim sqlstring As String = ""
        Dim strError As String = ""
        Try
            ' In VB, comparing a string with Nothing is also True for "", so an empty code returns
            ' here too.
            If strcmpcode = Nothing Then
                Return
            End If
            sqlstring = objcompany.getAccCategoryMaster(EmployeeGUID, 1, strcmpcode.Trim, StrDBConnection)
            ' The argument order matches DataNavigatorBinding. Here the fifth argument, strError,
            ' is read afterwards as the status text.
            dtData = LD_Display(sqlstring, StrCmpPno, StrUseGuid, DisplayModes(0), strError, StrDBConnection)
            ' A status that does not start with "OK" (any case) has its first two characters
            ' dropped and the rest shown. Execution then goes on, so any returned rows are still
            ' loaded. A status shorter than two characters makes Substring throw and ends up in
            ' the Catch.
            If strError.Trim.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(strError.Substring(2).Trim, StrCmp_Name & Text, MessageBoxButtons.OK)

            End If
            ' Only the first row is used. When no rows come back, the controls keep their previous
            ' values.
            If dtData.Rows.Count > 0 Then
                ctxtCategoryCode.Text = Trim(dtData.Rows(0).Item("CategoryCode").ToString)
                ctxtCategoryDesc.Text = Trim(dtData.Rows(0).Item("CategoryDescription").ToString)
                ctxtRiskLevel.Text = Trim(dtData.Rows(0).Item("RiskLevel").ToString)
                ctxtIndReviewPeriod.Text = Trim(dtData.Rows(0).Item("IndReviewPeriod").ToString)
                ctxtNonIndReviewPeriod.Text = Trim(dtData.Rows(0).Item("NonIndReviewPeriod").ToString)
                ' A blank date gives Nothing, which becomes DateTime.MinValue. Any other text is
                ' converted implicitly, and text that cannot be parsed throws into the Catch.
                dtxtEffectivedate.DateTime = IIf(dtData.Rows(0).Item("Effectivedate").ToString.Trim = "", Nothing, dtData.Rows(0).Item("Effectivedate").ToString.Trim)
                ccboIndDocRequired.Text = Trim(dtData.Rows(0).Item("IndDocRequired").ToString)
                ccboNonIndDocRequired.Text = Trim(dtData.Rows(0).Item("NonIndDocRequired").ToString)
            End If
        Catch ex As Exception
            Dim line As Integer
            If Regex.IsMatch(ex.StackTrace, ".frm", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, ".frm", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    line = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ".frm", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim result As DialogResult = XtraMessageBox.Show(Me, "Error Message : " + ex.Message + ControlChars.CrLf + "   Error Method  : " + System.Reflection.MethodInfo.GetCurrentMethod().Name + _
                ControlChars.CrLf + "   @ Line No:" & line & "", StrApp_Name)
        End Try
    End Sub
#End Region

End Class
