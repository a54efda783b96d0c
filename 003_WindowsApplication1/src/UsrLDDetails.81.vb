' Keeps this panel's client details in step with other parts of the client master form and fills
' its lookups and grids. Depending on the mode string at xcghead(16), edits to the authorised
' person's mobile and email, and the family checkbox, are copied into rows of the multi-firm grid,
' or IBT checkboxes are set from other IBT fields. The commodity category lookup loads its list
' from comm_mast once, when its handle is created. Two helpers combine grid contents into a
' DataTable and load a query result into a grid. Option Compare Text makes every string comparison
' here case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Skins
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Authentication
Imports DevExpress.Utils
Imports ScanLibrary
Imports System.Windows.Media.Animation
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.SearchEditBox
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.Utils.Drawing
Imports DevExpress.DXperience.Demos
Imports MsgBoxBtype
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors.LabelControlAppearance


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Validating runs when focus leaves the box, so the mobile number is copied once per edit, not
    ''' on each keystroke.
    ''' </summary>
    Private Sub ctxtmobileauthperson_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtmobileauthperson.Validating
        If xcghead(16) = "nTraderMteAccHolders" Then
            If Not gfrmClientMaster.loUsrMultiFirm.grconmfotherdet.DataSource Is Nothing Then
                If gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                    For i As Integer = 0 To gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                        ' Only rows with a non-blank mscd_sub_cd get the value, and a DBNull cell
                        ' also becomes "" through ToString, so rows without a sub code are
                        ' skipped.
                        If gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(
                           i, "mscd_sub_cd").ToString().Trim() <> "" Then
                            gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(
                                 i, NTP.ehMob, ctxtmobileauthperson.Text)
                        End If

                    Next
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same copy as the mobile handler, but the authorised person's email goes into the NTP.ehEmail
    ''' column.
    ''' </summary>
    Private Sub ctxtemailauthperson_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtemailauthperson.Validating
        If xcghead(16) = "nTraderMteAccHolders" Then
            If Not gfrmClientMaster.loUsrMultiFirm.grconmfotherdet.DataSource Is Nothing Then
                If gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                    For i As Integer = 0 To gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                        If gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(
                          i, "mscd_sub_cd").ToString().Trim() <> "" Then
                            gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(
                                i, NTP.ehEmail, ctxtemailauthperson.Text)
                        End If

                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two independent effects: the CDSL family flag mirrors this checkbox only for the TAC.accmt
    ''' account type, and in the multi-holder mode every row with a sub code gets "Y" or "N".
    ''' </summary>
    Private Sub chkldfamily_CheckedChanged(sender As Object, e As EventArgs) Handles chkldfamily.CheckedChanged

        If gfrmClientMaster.leAcType.EditValue.ToString.Trim = TAC.accmt Then
            If chkldfamily.Checked = True Then

                gfrmClientMaster.loUsrCDSLDetails.chkcdslFamilyFlag.Checked = True

            Else

                gfrmClientMaster.loUsrCDSLDetails.chkcdslFamilyFlag.Checked = False

            End If

        End If

        If xcghead(16) = "nTraderMteAccHolders" Then
            If (gfrmClientMaster.loUsrMultiFirm.grconmfotherdet).DataSource IsNot Nothing Then
                If gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                    For i As Integer = 0 To gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                        If gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(
                           i, "mscd_sub_cd").ToString().Trim() <> "" Then
                            gfrmClientMaster.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(
                                i, NTP.ehFamilyFlag, IIf(chkldfamily.Checked = True, "Y", "N"))

                        End If
                    Next

                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' HandleCreated can fire again if the handle is recreated; the DataSource check ensures the
    ''' query runs and the columns are added only once, so they are never duplicated.
    ''' </summary>
    Private Sub leldcommoditycategory_HandleCreated(sender As Object, e As EventArgs) Handles leldcommoditycategory.HandleCreated
        Dim tmpGetsql As String = String.Empty

        Dim strmccd As String = String.Empty
        Try
            With leldcommoditycategory
                If .Properties.DataSource Is Nothing Then

                    tmpGetsql = "select trim(mcom_ccd) mcom_ccd,mcom_desc mcom_desc from comm_mast "

                    ' NVL turns a null status into 0, so only categories whose status is exactly 1
                    ' are listed.
                    tmpGetsql = tmpGetsql & " where NVL(MCOM_STAT,0) = 1 "
                    If ge_exch_segment_cd = 1 Then
                        gs_rndm_numer = Rnd()
                        tmpGetsql = tmpGetsql & " and '" & gs_rndm_numer
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL: " & tmpGetsql)
                        tmpGetsql = CCMService.Common.CommonCryptoEngine.EncryptSql(tmpGetsql, "<sql-encryption-key>")
                    End If
                    ' gf_fill receives the segment code along with the query text, so the same
                    ' call serves both branches above.
                    .Properties.DataSource = gf_fill(tmpGetsql, ge_exch_segment_cd)

                    ' The code column is added first and hidden below, so the user sees and
                    ' searches descriptions while EditValue holds the trimmed mcom_ccd.
                    .Properties.Columns.Add(New LookUpColumnInfo("mcom_ccd", 10, "Basic"))
                    .Properties.Columns.Add(New LookUpColumnInfo("mcom_desc", 100, "Basic"))
                    .Properties.DisplayMember = "mcom_desc"
                    .Properties.ValueMember = "mcom_ccd"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            ' Any failure while building the list goes to errchr and is not rethrown, so the
            ' lookup can stay empty.
            errchr(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' In IBT client mode both Wave checkboxes follow the IBT mobile checkbox, checked or unchecked
    ''' together.
    ''' </summary>
    Private Sub chkldIBTMOBILE_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkldIBTMOBILE.Validating
        If xcghead(16) = "nIbtClient" Then
            If chkldIBTMOBILE.Checked = True Then
                chkWaveMobile.CheckState = System.Windows.Forms.CheckState.Checked
                chkWavetablet.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkWaveMobile.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkWavetablet.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If

    End Sub

    Private Sub leldinternetsoftwareprovider_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldinternetsoftwareprovider.Validating
        If xcghead(16) = "nIbtClient" Then
            ' For example, trading client "y" and provider "ibtmobilecurrent" still check the box,
            ' because comparisons ignore case; any other pair clears it.
            If (ctxtldinternettradingclient.Text = "Y" And leldinternetsoftwareprovider.Text = "IBTMobileCurrent") Then
                chknIbtdotnethtmob.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chknIbtdotnethtmob.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid's current view rows into Dt1; preserveChanges True keeps Dt1's existing
    ''' values on key clashes, and Ignore drops columns Dt1 does not have.
    ''' </summary>
    Private Sub Dt1_Merge_Dt2(xcGrid As GridControl, ByRef Dt1 As DataTable)
        If (Not xcGrid.DataSource Is Nothing) Then
            If ((TryCast(xcGrid.DataSource, DataView).ToTable.Rows.Count > 0)) Then
                Dim dttemp As DataTable = TryCast(xcGrid.DataSource, DataView).ToTable
                Dt1.Merge(dttemp, True, MissingSchemaAction.Ignore)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the query and shows the result in the given grid only when rows come back; an empty or
    ''' null result leaves the grid's old data untouched.
    ''' </summary>
    Private Sub set_gridtables_for_new(c_cmnd_strng As String, ByRef c_ret_panm As String,
                        gcTrdGrid As GridControl, xcmnd_src As String,
                        Optional ByVal merge2grid As Boolean = False, Optional ByVal isItBasicPan As Boolean = False, Optional Trd_xcnm As String = Nothing)

        Dim dtNomGrid As DataTable
        ' c_ret_panm is passed ByRef through to fill_dt, so any value fill_dt sets is what the
        ' caller sees afterwards.
        dtNomGrid = CommonUse.fill_dt(c_cmnd_strng, glogin_dt, gs_db_server_name, gs_db_schema_name(0), c_ret_panm, Nothing)
        If (dtNomGrid IsNot Nothing) Then
            If dtNomGrid.Rows.Count() > 0 Then


                If (merge2grid = True) Then
                    ' MergeData is called before DataSource is replaced, so it still gets the
                    ' grid's old contents together with the new table.
                    gfrmClientMaster.MergeData(gcTrdGrid, dtNomGrid)
                End If
                gcTrdGrid.DataSource = dtNomGrid.DefaultView

                ' Grid features are applied after the new source is bound, so they act on the view
                ' showing the new data.
                gfrmClientMaster.SetCLmastGridFeatures(gcTrdGrid.DefaultView)

                Dim gv As GridView = TryCast(gcTrdGrid.MainView, GridView)
                ' The Contains check keeps the column lookup from failing when the query has no
                ' mscd_sub_cd; when present, it is moved to the first position.
                If (dtNomGrid.Columns.Contains("mscd_sub_cd")) Then gv.Columns("mscd_sub_cd").VisibleIndex = 0
            End If
        End If
    End Sub

End Class
