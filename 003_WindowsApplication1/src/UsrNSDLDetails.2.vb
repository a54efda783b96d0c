' Fills two lookup editors, category type and bank account type, with rows read from an Oracle
' master-data table and checks the chosen category against the client's PAN. Each lookup is loaded
' once, when its window handle is first created, and stays loaded because the load only runs while
' the data source is Nothing. Changing or leaving the category lookup runs CAHandler. On leaving
' the category lookup, the category's record type is compared with the fourth character of the PAN
' held on the general-info control of MainForm. A mismatch sends the user back to re-enter the
' PAN. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports Microsoft.VisualBasic.PowerPacks
Imports Oracle.ManagedDataAccess.Client
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors

Imports CCMService.Entity
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Designer-created editors and layout items, declared WithEvents so that Handles clauses in
    ''' this class can bind to their events.
    ''' </summary>
    Friend WithEvents ctxtnsdlutiablimforincap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlBalablimforincap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem164 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents laynsdlBalablimforincap As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem45 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ddpnsdlincapdateto As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpnsdlincapdatefrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem150 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem156 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Btnnsdlverify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem157 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Ctxtnsdlpennydropflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Dtnsdlpennydropdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Ctxtnsdlpennydropname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem159 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem165 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem166 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lensdlBSDAConsentMode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdlSpecialPurposeflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblBSDAConsentMode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lensdlSpecialPurposeflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn

    Private Sub lensdlcategorytype_EditValueChanged(sender As Object, e As EventArgs) Handles lensdlcategorytype.EditValueChanged
        Try
            ' Passes the lookup itself as sender, while the Validated handler passes the lookup's
            ' EditValue instead.
            CAHandler(sender, e)
        Catch ex As Exception
            ProjectCommon.CatchExceptionAction(ex, Nothing)
        End Try
    End Sub
    Private Sub lensdlcategorytype_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcategorytype.HandleCreated
        Dim lostr As String = ""
        Dim lostrerr As String = ""
        Try
            With lensdlcategorytype
                ' The load only runs while there is no data source, so a recreated handle does not
                ' query again or add the columns a second time.
                If IsNothing(.Properties.DataSource) Then
                    ' Description holds the raw record type, which the Validated handler compares
                    ' by text, and Name joins it with the readable description for display. Only
                    ' active rows with Category_Type R and flag2 A are listed, ordered by SORT_ID,
                    ' then Description with nulls last, then flag1.
                    lostr = "Select  NSDL_RECORD_TYPE Description,NSDL_RECORD_TYPE || ' - ' || MCA_DESCRIPTION Name,flag1  from Zensatro.nsdl_master_data_rev "
                    lostr = lostr & "where  active_flag = '1'  and Category_Type = 'R' and flag2='A' "
                    lostr = lostr & " ORDER BY SORT_ID,Description NULLS LAST,flag1 "
                    ' When gnPersist is 1, a random number is appended as a trailing SQL comment
                    ' so each query's text differs. The query is logged and then encrypted before
                    ' it is run, and the same flag is passed to ExecuteDataTable.
                    If gnPersist = 1 Then
                        gostrEncryptValue = Rnd()
                        lostr = lostr & " -- " & gostrEncryptValue
                        Logger.WriteLog(LogCategory.Debug, "UsrNSDLDetails - HandleCreated -- Query - " & lostr)
                        lostr = CommonCryptoEngine.EncryptSql(lostr, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = General.ExecuteDataTable(lostr, gcOrcl, gIntCmdTime, gArrConnInfo(0), lostrerr, gnPersist).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Clicking in the text box does not open the list, and AutoComplete fills in
                    ' the closest match as the user types.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("NAME", 20, "Category Type Name"))
                    .Properties.Columns.Add(New LookUpColumnInfo("FLAG1", 20, "FLAG1"))
                    .Properties.DisplayMember = "NAME"
                    ' The stored value is the hidden FLAG1 column, not the record type that is
                    ' shown, so EditValue is a flag value.
                    .Properties.ValueMember = "FLAG1"
                    .Properties.Columns("FLAG1").Visible = False
                End If
            End With
        Catch ex As Exception
            ProjectCommon.CatchExceptionAction(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlcategorytype_Validated(sender As Object, e As EventArgs) Handles lensdlcategorytype.Validated
        Dim gstana As String = ""
        Dim lostrcattype As String = ""
        Try
            ' Nothing is checked until the current client has a PAN number.
            If ClsClientInfo.loCurrentClient.loPanInfo.PanNo = "" Then
                Exit Sub
            Else
                CAHandler(lensdlcategorytype.EditValue, e)
                ' EditValue, the FLAG1 value, is passed here in place of the sender.
                CategoryBasedValidation(lensdlcategorytype.EditValue, e)
                ' Only a 10-character PAN is read. Substring(3, 1) takes the fourth character,
                ' which is compared with P for Individual and H for HUF. For any other length
                ' gstana stays empty, so both checks fail.
                If MainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim.Length = 10 Then
                    gstana = MainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
                Else
                    gstana = ""
                End If
                ' Reads the record type from the selected row's Description column, not the
                ' displayed Name.
                lostrcattype = Convert.ToString(lensdlcategorytype.GetColumnValue("DESCRIPTION")).Trim
                If lostrcattype = "Individual" Then
                    If gstana <> "P" Then
                        XtraMessageBox.Show("Invalid APPLICANT CATEGORY TYPE, only Individual entity can select this Category,Please Recheck.", ClsGlobMod.XtraMsgTitle)
                        ' On a mismatch this clears the CDSL user-defined field, the PAN text and
                        ' its AccessibleDescription, then switches to the general tab and focuses
                        ' the PAN box. Exiting early skips the minor-flag reset below.
                        MainForm.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                        MainForm.TabControl.SelectedTabPage = MainForm.tabgeneralinfo
                        MainForm.loUsrGenInfo.ctxtGenpan.Text = ""
                        MainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                        MainForm.loUsrGenInfo.ctxtGenpan.Focus()
                        Exit Sub
                    End If
                Else
                    If lostrcattype = "HUF" Then
                        If gstana <> "H" Then
                            Dim result As DialogResult = XtraMessageBox.Show("Invalid APPLICANT CATEGORY TYPE, only HUF entity can select this Category,Please Recheck.", ClsGlobMod.XtraMsgTitle)
                            MainForm.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                            MainForm.TabControl.SelectedTabPage = MainForm.tabgeneralinfo
                            MainForm.loUsrGenInfo.ctxtGenpan.Text = ""
                            MainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                            MainForm.loUsrGenInfo.ctxtGenpan.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                ' These three categories can't be held by a minor, so a checked minor flag is
                ' cleared; any other category leaves the flag as it is.
                If lostrcattype = "HUF" Or lostrcattype = "Individual" Or lostrcattype = "Anonymous" Then
                    If MainForm.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                        MainForm.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
                    End If
                End If
            End If
        Catch ex As Exception
            ProjectCommon.CatchExceptionAction(ex, Nothing)
        End Try
    End Sub


    Private Sub lensdlbankactype_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lensdlbankactype.HandleCreated
        Dim lostr As String = ""
        Dim lostrerr As String = ""
        Try
            If IsNothing(lensdlbankactype.Properties.DataSource) Then
                ' Unlike the category query, this one does not filter on active_flag. Rows are
                ' limited to Category_Type BAT with flag2 A and ordered by Description with nulls
                ' last, then flag1.
                lostr = lostr & "Select  NSDL_RECORD_TYPE  Description,NSDL_RECORD_TYPE || ' -  ' || MCA_DESCRIPTION Name, FLAG1  Flag from Zensatro.nsdl_master_data_rev "
                lostr = lostr & "where  Category_Type = 'BAT' and flag2='A' order by Description NULLS LAST,flag1 "
                ' Same random SQL comment, logging and encryption step as the category lookup.
                If gnPersist = 1 Then
                    gostrEncryptValue = Rnd()
                    lostr = lostr & " -- " & gostrEncryptValue
                    Logger.WriteLog(LogCategory.Debug, "UsrNSDLDetails - HandleCreated -- Query - " & lostr)
                    lostr = CommonCryptoEngine.EncryptSql(lostr, "<SQL_ENCRYPTION_KEY>")
                End If
                lensdlbankactype.Properties.DataSource = General.ExecuteDataTable(lostr, gcOrcl, gIntCmdTime, gArrConnInfo(0), lostrerr, gnPersist).DefaultView
                ' Only Name is shown in the popup. The Flag alias is the hidden value column, so
                ' EditValue holds FLAG1 from the table.
                lensdlbankactype.Properties.Columns.Add(New LookUpColumnInfo("Name", 10, "Bank A/c Type Name"))
                lensdlbankactype.Properties.Columns.Add(New LookUpColumnInfo("FLAG", 10, "FLAG"))
                lensdlbankactype.Properties.Columns("FLAG").Visible = False
                lensdlbankactype.Properties.DisplayMember = "Name"
                lensdlbankactype.Properties.ValueMember = "FLAG"
                ' ShowDropDown is left unchanged here, so clicks open this list as they normally
                ' would, unlike the category lookup.
                lensdlbankactype.Properties.ShowPopupShadow = False
                lensdlbankactype.Properties.SearchMode = SearchMode.AutoComplete
            End If
        Catch ex As Exception
            ProjectCommon.CatchExceptionAction(ex, Nothing)
        End Try
    End Sub
End Class
