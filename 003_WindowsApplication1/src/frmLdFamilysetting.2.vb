' Runs the Family Setting form, whose toolbar drives the screen through events that this class
' raises and then handles itself. Load places the form, builds the toolbar and shows the first
' family-setting component if there is one. After that, the Save action switches the form into
' new-entry mode. F2 lookups on the family and branch code boxes fill those boxes from a shared
' search dialog. Shared flags tie the steps together: blnModify gates the lookups and blnCloseFlag
' gates closing. Option Compare Text makes every "=" string test below case-insensitive, including
' the toolbar button names.
Option Compare Text
Imports System.Runtime.InteropServices
Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Raised by brMainMenu_ItemClick when the refresh button is clicked.
    ''' </summary>
    Private Event btnRefreshmain As btnRefreshmainEventHandler

    Private Sub frmLdFamilysetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Every close attempt, including the title-bar X, is cancelled until
            ' frmLdFamilysetting_btnClosemain sets blnCloseFlag after the user confirms.
            If blnCloseFlag = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmLdFamilysetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim tmpArrylst As New ArrayList
            Dim strcheckcomp As String = ""
            Dim strSQLQuery As String = ""
            Dim strMandatory As String = ""
            Dim i As Integer
            Me.Top = 0
            Me.Left = 0
            blnModify = ""  'when first loading set the modified value is empty
            Dim dt As DataTable = Nothing
            ' The rows come back with an IS_HDR_VAL column, which is checked against two header
            ' names.
            strSQLQuery = ClsFamilysetting.getCheckupdate(gstrCO_ID, 1, UCase(BRANCH_CODE.Trim()), gstrUserID)
            dt = CommonClass.ExecuteQueryDataTable(strSQLQuery, BRANCH_CODE, CO_ID, gstrSqlConnectionString(0), strcheckcomp, gstrUserID)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        ' The comparison is case-insensitive because of Option Compare Text. When
                        ' both names appear, the one in the later row stays in strMandatory,
                        ' because each match overwrites it.
                        If dt.Rows(i)("IS_HDR_VAL") = "sett_LDFAMILYSETTINGENTRY_hdr" Then
                            strMandatory = "sett_LDFAMILYSETTINGENTRY_hdr"
                        ElseIf dt.Rows(i)("IS_HDR_VAL") = "FAMILYSETTINGENTRY_LINK" Then
                            strMandatory = "FAMILYSETTINGENTRY_LINK"
                        End If
                    Next
                End If
            End If
            'attach toolbar
            tmpArrylst.Add("sf_btnSave")
            tmpArrylst.Add("sf_btnRefresh")
            tmpArrylst.Add("sf_btnModify")
            tmpArrylst.Add("sf_btnDelete")
            tmpArrylst.Add("sf_btnConfirm")
            tmpArrylst.Add("sf_btnCancel")
            tmpArrylst.Add("sf_btnclose")
            ' LD_ToolBar builds the bar items from the names in tmpArrylst. The loop below then
            ' sets their starting state.
            ldToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, tmpArrylst)
            For Each item As Object In brMainMenu.Items()
                If Not item.Name.ToString = "" Then
                    ' Delete starts disabled and every other named item starts enabled. Items with
                    ' an empty name keep their state.
                    If item.Name = "sf_btnDelete" Then
                        item.Enabled = False
                    Else
                        item.Enabled = True
                    End If
                End If
                ' Every item, named or not, gets its Name copied into Tag.
                item.Tag = item.Name
            Next
            EnableDisableControls()
            ' When component rows exist, the first column of the first row is passed to
            ' displaydetails and the subbroker 1 and 2 tab is selected. With no rows, the
            ' lookup-name labels stay hidden.
            If dtFamilysettingComponents.Rows.Count > 0 Then
                displaydetails(dtFamilysettingComponents.Rows(0).Item(0).ToString, "")
                tabsubbrokdetails.SelectedTabPage = tbpagesubbrok1and2
            Else
                lblfamilyname.Visible = False
                lblbranchname.Visible = False
                lblintroducername.Visible = False
                lbltlname.Visible = False
                lblregionname.Visible = False
                lblzonalname.Visible = False
                lbldealername.Visible = False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' The clicked item is matched by name, and the matching event is raised. Each event is
            ' handled by a method of this same form.
            If e.Item.Name = "sf_btnclose" Then 'close button

                RaiseEvent btnClosemain()

            ElseIf e.Item.Name = "sf_btnConfirm" Then 'save button

                RaiseEvent btnConfirmmain()

            ElseIf e.Item.Name = "sf_btnDelete" Then 'delete button

                RaiseEvent btnDeletemain()

            ElseIf e.Item.Name = "sf_btnModify" Then 'modify button

                RaiseEvent btnModifymain()

            ElseIf e.Item.Name = "sf_btnSave" Then 'save button

                RaiseEvent btnSavemain()

            ElseIf e.Item.Name = "sf_btnCancel" Then 'cancel button

                RaiseEvent btnCancelmain()

            ElseIf e.Item.Name = "sf_btnRefresh" Then 'refresh button

                RaiseEvent btnRefreshmain()

            End If


        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub frmLdFamilysetting_btnClosemain() Handles Me.btnClosemain
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close this screen?", "Close - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The flag must be set before Me.Close, otherwise frmLdFamilysetting_FormClosing
                ' cancels the close.
                blnCloseFlag = True
                ' These main-menu entries are re-enabled as the screen closes.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnulddefaultfamilysetting.Enabled = True
                End With
                ' Both helpers are released before the form closes, so nothing on this form may
                ' use them afterwards.
                ldControls = Nothing
                ldToolBar = Nothing
                Me.Close()
                FlushMemory()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub frmLdFamilysetting_btnSavemain() Handles Me.btnSavemain
        Dim strMessage As String = "Do you want to continue?"
        Dim strTitle As String = "Family Setting"
        If ConfirmMessage(strMessage, strTitle) Then
            ' Despite its name, this action starts a new entry. It clears the controls, unbinds
            ' the three grids and makes them editable again.
            ldControls.LD_ClearControls(Me)
            grConexchbase.DataSource = Nothing
            grconldsubbrk1and2.DataSource = Nothing
            grConldsubbrk3and4.DataSource = Nothing
            ' "NEW" is a non-empty value, so it unlocks the F2 lookups in the code-box KeyDown
            ' handlers.
            blnModify = "NEW"
            ldControls.LD_EnableChange(Me, True)
            grVwexchbase.OptionsBehavior.Editable = True
            grVwldsubbrk1and2.OptionsBehavior.Editable = True
            grVwldsubbrk3and4.OptionsBehavior.Editable = True
            ' Afterwards Modify is disabled explicitly, so a record cannot be both new and being
            ' modified.
            ldToolBar.LD_EnableDisableToolBar(brMainMenu, "sf_btnclose")
            For Each item As Object In brMainMenu.Items()
                If item.Name = "sf_btnModify" Then
                    item.Enabled = False
                End If
            Next
            lblfamilyname.Visible = False
            lblbranchname.Visible = False
            lblintroducername.Visible = False
            lbltlname.Visible = False
            lblregionname.Visible = False
            lblzonalname.Visible = False
            lbldealername.Visible = False
            ' The four checked flags are reset so that no validation state carries over from a
            ' previously displayed record.
            blnFamilyChecked = False
            blnBranchChecked = False
            blnIntroducerChecked = False
            blnDealerChecked = False
            leldfirmname.Focus()
        End If
    End Sub
    Private Sub leldfirmname_HandleCreated(sender As Object, e As EventArgs) Handles leldfirmname.HandleCreated
        Dim strSqlQuery As String = ""
        Dim STR_FIN_YEAR As String = ""
        Try
            ' This guard fills the list and adds the columns only once, even if the control's
            ' handle is created again.
            If leldfirmname.Properties.DataSource Is Nothing Then
                strSqlQuery = ClsCommon.getALLFirmnumber(gstrCO_ID, 4, gstrUserID)
                leldfirmname.Properties.DataSource = CommonClass.ExecuteQueryDataTable(strSqlQuery, BRANCH_CODE, CO_ID, gstrSqlConnectionString(0), STR_FIN_YEAR, gstrUserID).DefaultView
                leldfirmname.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Typing auto-completes against FIRM_NAME and the list never drops down.
                leldfirmname.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leldfirmname.Properties.ShowPopupShadow = False
                Dim indx As Integer = leldfirmname.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_NAME", 20, "Firm Name"))
                Dim indx1 As Integer = leldfirmname.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_NO", 10, "Firm No"))
                leldfirmname.Properties.DisplayMember = "FIRM_NAME"
                ' EditValue holds FIRM_NO, and the F2 lookups pass it to the search through
                ' gstrField.
                leldfirmname.Properties.ValueMember = "FIRM_NO"
                leldfirmname.Properties.Columns("FIRM_NO").Visible = False
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub ctxtfamilycode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtfamilycode.KeyDown
        Dim mHelpasperdebytr As New frmCommonSearch
        Try
            ' While blnModify is still empty, as it is right after Load, keys are ignored. The
            ' Finally block still disposes the search form on this early exit.
            If blnModify = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' The globals are set before the dialog opens, and gstrFrmName is cleared right
                ' after it closes. gstrField and gstrCommon keep their values.
                gstrFrmName = "Familycode"
                gstrField = leldfirmname.EditValue.ToString
                gstrCommon = UCase(ctxtbranchcode.Text)

                Dim dlgResult As DialogResult = mHelpasperdebytr.ShowDialog(Me)
                gstrFrmName = ""
                If mHelpasperdebytr.pcSearchRetString <> "" Then
                    ' The result is "name~code". For example, "ABC FAMILY~F001" puts F001 in the
                    ' box and shows ABC FAMILY in the label.
                    Dim arr() As String = Split(mHelpasperdebytr.pcSearchRetString, "~")
                    ctxtfamilycode.Text = arr(1).ToString
                    lblfamilyname.Visible = True
                    lblfamilyname.Text = arr(0).ToString
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
            ' The search form is created on every key press, so it is disposed here whether or not
            ' F2 was pressed.
            mHelpasperdebytr.Dispose()
        End Try
    End Sub
    Private Sub ctxtbranchcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtbranchcode.KeyDown
        Dim mHelpasperdebytr As New frmCommonSearch
        Try
            If blnModify = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gstrFrmName = "Branchcode"
                gstrField = leldfirmname.EditValue.ToString
                ' As in the family lookup, gstrCommon carries the branch box text in upper case.
                ' Here it is the box being filled.
                gstrCommon = UCase(ctxtbranchcode.Text)

                Dim dlgResult As DialogResult = mHelpasperdebytr.ShowDialog(Me)
                gstrFrmName = ""
                If mHelpasperdebytr.pcSearchRetString <> "" Then
                    ' The split follows the same "name~code" layout: arr(1) is the branch code and
                    ' arr(0) is its name.
                    Dim arr() As String = Split(mHelpasperdebytr.pcSearchRetString, "~")
                    ctxtbranchcode.Text = arr(1).ToString
                    lblbranchname.Visible = True
                    ' The name is padded with spaces to at least 20 characters. For example,
                    ' "MAIN" becomes "MAIN" plus 16 spaces, while longer names are left unchanged.
                    lblbranchname.Text = arr(0).ToString.PadRight(20)
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
            mHelpasperdebytr.Dispose()
        End Try
    End Sub

End Class
