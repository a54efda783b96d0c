' Runs the family-setting screen: an F2 lookup and a validation check for the TL code, loading one
' family record into text boxes, name labels and three grids, filling the record navigator, and
' the edit, view and search toolbar handlers. Every query string comes from getLDFamilysetting
' with a different numeric selector plus the owner id and gnLDDealerID. The form-level mMode gates
' the lookup and validation handlers, which do nothing in edit mode. LdailyrewardADB is filled by
' Fillstdailyreview and must hold rows before edit or view are allowed. Option Compare Text makes
' this file's string comparisons, such as the menu caption and status prefix checks,
' case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Pressing F2 in the TL code box opens the common search dialog and copies the chosen code and
    ''' name back into the box and its label.
    ''' </summary>
    Private Sub ctxttlcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxttlcode.KeyDown
        Dim frmCommnSearch As New frmCommonSearch
        Try
            ' The TL code cannot be changed in edit mode. Returning inside the Try still runs the
            ' Finally block, so the unused search form is disposed.
            If mMode = fEditmode Then
                Return
            End If
            If e.KeyCode = Keys.F2 Then
                ' gsSQL and gsref are shared globals set before the dialog opens. gsSQL is cleared
                ' as soon as the dialog closes so a later search does not pick up this query.
                gsSQL = gobjZENSATRORegional.GetConstantValue(PC_RegionalParentG)
                gsref = leldfirmname.EditValue.ToString
                Dim dlgResult As DialogResult = frmCommnSearch.ShowDialog(Me)
                gsSQL = ""
                ' An empty return string leaves the box and label unchanged.
                If frmCommnSearch.pcSearchRetString <> "" Then
                    ' The dialog returns fields joined by "!~^". Field 0 is the name and field 1
                    ' is the code.
                    Dim retSerchString() As String = Split(frmCommnSearch.pcSearchRetString, "!~^")
                    ctxttlcode.Text = retSerchString(1).ToString
                    lbltlname.Text = retSerchString(0).ToString
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            frmCommnSearch.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' After the TL code is entered, it is checked with the selector 6 query against the selected
    ''' firm, the TL code and the introducer code. GetRecord's single string result is the TL name,
    ''' and an empty result means no match.
    ''' </summary>
    Private Sub ctxttlcode_Validated(sender As Object, e As EventArgs) Handles ctxttlcode.Validated
        Dim objval As New clsValidate
        Dim sql As String = ""
        Dim strtlname As String = ""
        ' Edit mode and an empty box both skip the check. sender is typed Object, so sender.Text
        ' is resolved late-bound.
        If mMode = fEditmode Then
            Exit Sub
        ElseIf sender.Text = "" Then
            Exit Sub
        Else
            Try
                sql = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 6, "", leldfirmname.EditValue.ToString.Trim, "", ctxttlcode.Text, "", "", ctxtintroducercode.Text, "", gnLDDealerID)
                strtlname = objval.GetRecord(sql, gnLDDealerID)
                If strtlname <> "" Then
                    lbltlname.Visible = True
                    lbltlname.Text = strtlname

                Else
                    ' On no match the code and label are cleared and focus returns to the box, so
                    ' the user must enter a valid code or leave it blank.
                    Dim resulttwo As DialogResult = XtraMessageBox.Show(MsgText, gAppName + Me.Text)

                    ctxttlcode.Text = ""
                    lbltlname.Text = ""
                    ctxttlcode.Focus()
                End If
                objval = Nothing
            Catch ex As Exception
                HandleException(ex, Me)

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Loads one family by id. The selector 7 header query fills the text boxes and labels from its
    ''' first row, then queries 8, 9 and 10 fill the three grids. The grids end read-only with the
    ''' first sub-broker tab selected.
    ''' </summary>
    Private Sub FnSearchFamilySetting(ByVal psccmfamilyID As String, Optional ByVal psbranchcode As String = "")
        Try
            Dim dt_ldfamilysetting, dt_ldfamilysetting2 As DataTable
            Dim strLdmsg As String = ""
            Dim sql As String = ""
            ' For a String, comparing with Nothing is also true for "", so an empty id exits here
            ' as well.
            If psccmfamilyID = Nothing Then
                Exit Sub
            End If
            sql = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 7, "", psbranchcode, "", "", psccmfamilyID, "", "", "", gnLDDealerID)
            dt_ldfamilysetting = Fillsetup(sql, gnLDDealerID)
            ' With no header row, the name labels are hidden and the method exits before the grids
            ' are touched, so they keep their previous contents.
            If dt_ldfamilysetting.Rows.Count.ToString() = 0 Then
                lblfamilyname.Visible = False
                lblbranchname.Visible = False
                lblintroducername.Visible = False
                lbltlname.Visible = False
                lblregionname.Visible = False
                lblzonalname.Visible = False
                lbldealername.Visible = False
                Exit Sub
            Else
                ' Only row 0 is read. Any further rows are ignored.
                ctxtfamilycode.Text = dt_ldfamilysetting.Rows(0)("ccmfamilyid").ToString()
                ' The firm name lookup gets the description as both its EditValue and its Text.
                leldfirmname.EditValue = dt_ldfamilysetting.Rows(0)("ccmfamilydescrption").ToString()
                leldfirmname.Text = dt_ldfamilysetting.Rows(0)("ccmfamilydescrption").ToString()
                ctxtbranchcode.Text = dt_ldfamilysetting.Rows(0)("bankcode").ToString()
                ctxtintroducercode.Text = dt_ldfamilysetting.Rows(0)("ccmintroducerid").ToString()
                ctxttlcode.Text = dt_ldfamilysetting.Rows(0)("tlcode").ToString()
                ctxtzonalcode.Text = dt_ldfamilysetting.Rows(0)("zonalcode").ToString()
                ctxtregionalcode.Text = dt_ldfamilysetting.Rows(0)("regionalcode").ToString()
                ctxtdealercode.Text = dt_ldfamilysetting.Rows(0)("ccmenterpriseid").ToString()
                lblfamilyname.Text = dt_ldfamilysetting.Rows(0)("familyname").ToString()
                lblbranchname.Text = dt_ldfamilysetting.Rows(0)("bankname").ToString()
                lblintroducername.Text = dt_ldfamilysetting.Rows(0)("introducername").ToString()
                lbltlname.Text = dt_ldfamilysetting.Rows(0)("tlname").ToString()
                lblregionname.Text = dt_ldfamilysetting.Rows(0)("regionalname").ToString()
                lblzonalname.Text = dt_ldfamilysetting.Rows(0)("zonalname").ToString()
                lbldealername.Text = dt_ldfamilysetting.Rows(0)("enterprisename").ToString()
                lblfamilyname.Visible = True
                lblbranchname.Visible = True
                lblintroducername.Visible = True
                lbltlname.Visible = True
                lblregionname.Visible = True
                lblzonalname.Visible = True
                lbldealername.Visible = True
            End If
            dt_ldfamilysetting2 = Nothing
            'for dedicated and shared firms fill the details
            grconldsubbrk1and2.DataSource = Nothing
            grConldsubbrk3and4.DataSource = Nothing
            grConexchbase.DataSource = Nothing
            sql = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 8, "", psbranchcode, "", "", psccmfamilyID.Trim, "", "", "", gnLDDealerID)
            ' The status message in strLdmsg is shared by the three grid calls and is not checked.
            ' A Nothing or empty result simply leaves that grid unbound.
            dt_ldfamilysetting2 = gobjLdCCMITR.FillgridView(sql, gSsCmpCode, gsCustID, gSaFyear(0), strLdmsg, gnLDDealerID)
            If dt_ldfamilysetting2 IsNot Nothing Then
                If dt_ldfamilysetting2.Rows.Count > 0 Then
                    grconldsubbrk1and2.DataSource = dt_ldfamilysetting2.DefaultView
                    FormatFlexGrid(grVwldsubbrk1and2)
                End If
            End If
            dt_ldfamilysetting2 = Nothing
            sql = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 9, "", psbranchcode, "", "", psccmfamilyID.Trim, "", "", "", gnLDDealerID)
            dt_ldfamilysetting2 = gobjLdCCMITR.FillgridView(sql, gSsCmpCode, gsCustID, gSaFyear(0), strLdmsg, gnLDDealerID)
            If dt_ldfamilysetting2 IsNot Nothing Then
                If dt_ldfamilysetting2.Rows.Count > 0 Then
                    grConldsubbrk3and4.DataSource = dt_ldfamilysetting2.DefaultView
                    FormatFlexGrid(grVwldsubbrk3and4)
                End If
            End If
            dt_ldfamilysetting2 = Nothing
            sql = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 10, "", psbranchcode, "", "", psccmfamilyID.Trim, "", "", "", gnLDDealerID)
            dt_ldfamilysetting2 = gobjLdCCMITR.FillgridView(sql, gSsCmpCode, gsCustID, gSaFyear(0), strLdmsg, gnLDDealerID)
            If dt_ldfamilysetting2 IsNot Nothing Then
                If dt_ldfamilysetting2.Rows.Count > 0 Then
                    grConexchbase.DataSource = dt_ldfamilysetting2.DefaultView
                    FormatFlexGrid(grVwexchbase)
                End If
            End If
            dt_ldfamilysetting2 = Nothing
            ' The grids stay read-only until the edit handler re-enables them.
            grVwexchbase.OptionsBehavior.Editable = False
            grVwldsubbrk1and2.OptionsBehavior.Editable = False
            grVwldsubbrk3and4.OptionsBehavior.Editable = False
            tabsubbrokdetails.SelectedTabPage = tbpagesubbrok1and2
        Catch ex As Exception
            HandleException(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Fills the form-level LdailyrewardADB with the selector 7 list query (selector 11, no
    ''' filters) and binds it to the DNFillDisplay navigator. The edit and view handlers test this
    ''' table's row count.
    ''' </summary>
    Private Sub Fillstdailyreview()
        Try
            Dim sta As String
            Dim strerrmsg As String = ""
            sta = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 11, "", "", "", "", "", "", "", "", gnLDDealerID)
            LdailyrewardADB = gobjLDCCMITR.FillgridView(sta, gSsCmpCode, gsCustID, gSaFyear(0), strerrmsg, gnLDDealerID)
            ' The first two characters of the returned message are a status code compared with
            ' ITRSavedMsg. On any other code, the rest of the message after those two characters
            ' is shown and nothing is bound.
            If strerrmsg.Trim().Substring(0, 2) <> ITRSavedMsg Then
                Dim resultone As DialogResult = XtraMessageBox.Show(strerrmsg.Substring(2).Trim(), gAppName + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' The navigator is bound only when the list has rows.
                If LdailyrewardADB.Rows.Count > 0 Then
                    DNFillDisplay.DataSource = LdailyrewardADB.DefaultView
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Switches to edit mode, which needs modify access and at least one loaded row. Setting mMode
    ''' to fEditmode also disables the TL lookup, TL validation and firm validation handlers in this
    ''' file.
    ''' </summary>
    Private Sub NavBarItem21_LinkClicked() Handles Me.EditClicked
        If Not formAccessible1(Me.Text, AccessModify) Then
            Exit Sub
        End If
        Try
            If LdailyrewardADB.Rows.Count > 0 Then
                mMode = fEditmode
                LdFormUtility.LD_EnableChange(Me, True)
                grVwexchbase.OptionsBehavior.Editable = True
                grVwldsubbrk1and2.OptionsBehavior.Editable = True
                grVwldsubbrk3and4.OptionsBehavior.Editable = True
                LdToolBarUtility.LD_EnableDisableToolBar(brMainMenu, mcmd_Edit)
                Dim MenuItem As Object
                ' The Cancel item is found by comparing each toolbar item's caption,
                ' case-insensitively under Option Compare Text, and is disabled after the toolbar
                ' is set to edit state.
                For Each MenuItem In brMainMenu.Items
                    If (MenuItem.Caption = mcmd_Cancel) Then
                        MenuItem.Enabled = False
                    End If
                Next
                ' The family code, firm name and navigator are locked so the record being edited
                ' cannot be switched mid-edit.
                ctxtfamilycode.Enabled = False
                leldfirmname.Enabled = False
                DNFillDisplay.Enabled = False
                ' The four form-level flags are reset to False at the start of every edit.
                mbinterchase = False
                mbexchange = False
                mbsdealer = False
                mbfitemync = False
                ctxtbranchcode.Focus()
            Else
                Dim result As DialogResult = XtraMessageBox.Show(MsgPreventEditMode, gAppName + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' View also requires modify access, the same check edit uses. With rows present, it sets view
    ''' mode and calls ViewRecords.
    ''' </summary>
    Private Sub NavBarItem22_LinkClicked() Handles Me.ViewClicked
        If Not formAccessible1(Me.Text, AccessModify) Then
            Exit Sub
        End If
        Try
            If LdailyrewardADB.Rows.Count = 0 Then
                Dim res As DialogResult = XtraMessageBox.Show(MsgDataNotAvailable, gAppName + Me.Text, MessageBoxButtons.OK)
            Else
                mMode = fViewmode
                ViewRecords()

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a family search through the common search dialog, using the query from SearchFam_LD_ID
    ''' passed in the shared gssql. The first returned field is loaded as the family id, and the
    ''' navigator moves to the position the dialog reports.
    ''' </summary>
    Private Sub Nvaction_LinkClicked1() Handles Me.SearchClicked
        Dim frmsearch = New frmCommonSearch
        Try

            gssql = gobjLDCCMITR.SearchFam_LD_ID(Me.Text, gSaFyear(0), gsccmownerid)
            frmsearch.ShowDialog(Me)
            ' If nothing is chosen and the return string is empty, Split yields one empty element.
            ' FnSearchFamilySetting then exits at its empty-id check, and only the navigator
            ' position is applied.
            Dim unSearchRetString() As String = Split(frmsearch.pcSearchRetString, "!~^")
            FnSearchFamilySetting(unSearchRetString(0), "")
            DNFillDisplay.Position = frmsearch.pnNetPosition
        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            frmsearch.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' When the firm name is left, its EditValue drives queries 12, 13 and 14 into the three grids.
    ''' The firm box is then locked and focus moves to the branch code.
    ''' </summary>
    Private Sub leldfirmname_Validating(sender As Object, e As CancelEventArgs) Handles leldfirmname.Validating
        If mMode = fEditmode Then
            Exit Sub
        End If
        Dim dtfirm As DataTable
        Dim strerrmsg As String = ""
        Dim strFamilycode As String = ""
        ' An empty firm name shows a message and refocuses the box without running the queries.
        If sender.Text = "" Then
            Dim result As DialogResult = XtraMessageBox.Show(MsgText, gAppName + Me.Text)
            leldfirmname.Focus()
        Else
            Try
                strFamilycode = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 12, "", leldfirmname.EditValue, "", "", "", "", "", "", gnLDDealerID)
                dtfirm = gobjLdCCMITR.FillgridView(strFamilycode, gSsCmpCode, gsCustID, gSaFyear(0), strerrmsg, gnLDDealerID)
                If (Not dtfirm Is Nothing) Then
                    If (dtfirm.Rows.Count > 0) Then
                        ' Unlike FnSearchFamilySetting, the grids are not cleared here. A query
                        ' returning no rows leaves that grid showing whatever it had before.
                        grconldsubbrk1and2.DataSource = dtfirm.DefaultView
                    End If
                End If
                dtfirm = Nothing
                strFamilycode = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 13, "", leldfirmname.EditValue, "", "", "", "", "", "", gnLDDealerID)
                dtfirm = gobjLdCCMITR.FillgridView(strFamilycode, gSsCmpCode, gsCustID, gSaFyear(0), strerrmsg, gnLDDealerID)
                If (Not dtfirm Is Nothing) Then
                    If (dtfirm.Rows.Count > 0) Then
                        grConldsubbrk3and4.DataSource = dtfirm.DefaultView
                    End If
                End If
                dtfirm = Nothing
                strFamilycode = gobjZENSATROPincode.getLDFamilysetting(gsccmownerid, 14, "", leldfirmname.EditValue, "", "", "", "", "", "", gnLDDealerID)
                dtfirm = gobjLdCCMITR.FillgridView(strFamilycode, gSsCmpCode, gsCustID, gSaFyear(0), strerrmsg, gnLDDealerID)
                If (Not dtfirm Is Nothing) Then
                    If (dtfirm.Rows.Count > 0) Then
                        grConexchbase.DataSource = dtfirm.DefaultView
                    End If
                End If
                ' Locking the firm name after one successful pass stops the grids from being
                ' reloaded for a different firm.
                leldfirmname.Enabled = False
                dtfirm = Nothing
                ctxtbranchcode.Focus()
            Catch ex As Exception
                HandleException(ex, Me)
            End Try
        End If
    End Sub
End Class
