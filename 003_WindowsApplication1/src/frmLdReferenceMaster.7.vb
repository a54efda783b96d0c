' Implements the form's toolbar operations and fills its lookup drop-downs. The save, add, edit,
' browse, find and delete handlers run when mnuBarAutomate calls them. Add and edit toggle which
' controls can be edited. Save and delete both go through save(recordID) and then reset the firm
' grid with CommonAfterOperation. Browse and find open a modal picker and hand the chosen key and
' condition to FindIndex. Each lookup edit loads its rows the first time its window handle is
' created, using SQL from clsMstLookup. Option Compare Text makes plain string comparisons here,
' such as the tax-reason checks in frmEdit, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Imports DevExpress.Utils
Imports TORVEDOR
Partial Public Class frmLdReferenceMaster
  Inherits FrmLdBase
  Implements IZensatroOperation, IOperationRole

  ''' <summary>
  ''' Builds the search SQL for frmFind, so it must be assigned before that method runs.
  ''' </summary>
  Private objclsdetails As TORVEDOR.clsLdmasterdetails
  ''' <summary>
  ''' Supplies the lookup SQL for the five HandleCreated handlers, so it must be assigned before any
  ''' of those controls gets a handle.
  ''' </summary>
  Private clsMstLookup As TORVEDOR.clsMasterLookup
  ''' <summary>
  ''' frmAdd and frmEdit both set this to the same caption value, so on its own it does not tell
  ''' adding and editing apart.
  ''' </summary>
  Private pcAction As String

  ''' <summary>
  ''' Acts on the answer already stored in mnuBarAutomate.msgBoxResult and asks nothing itself. Yes
  ''' validates and saves, No discards by resetting the grid, and Cancel or any other answer leaves
  ''' the form untouched.
  ''' </summary>
  Private Sub frmSave() Implements IZensatroOperation.frmSave
    If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
      If saveCheck() = False Then
        Return
      End If
      Dim recordID As String = String.Empty
      If save(recordID) = False Then
        Return
      End If
      ' save fills recordID with the text to report, and it is shown only after a successful save.
      Dim result As DialogResult = CcmMessageBox(recordID, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
      CommonAfterOperation(grVwFirmDetails)
    ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
      CommonAfterOperation(grVwFirmDetails)
    ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
      Return
    End If
  End Sub

  ''' <summary>
  ''' Opens every editable control through LD_EnableChange and unlocks the reference code and firm
  ''' selection, which frmEdit keeps locked. It then empties the firm grid, the checked firms and
  ''' both dates so the new record starts blank.
  ''' </summary>
  Private Sub frmAdd() Implements IZensatroOperation.frmAdd
    pcAction = CCMMsg.FormCaption(149407)
    mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
    ctxtReferenceCode.Enabled = True
    grconFirmDetails.DataSource = Nothing
    chkCboEditFirmNo.Enabled = True
    Call ClearCheckedListBox(chkCboEditFirmNo)
    chkCboEditFirmNo.Focus()
    dtxtIssuedDate.Text = ""
    dtxtDateOfBirth.Text = ""
  End Sub

  Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
    ' Display query 2 feeds the browse dialog, which allows several values to be picked.
    Dim sQuery As String = GetDisplayQuery(2)
    Dim oBrowse As New FrmCommonBrowse
    With oBrowse
      .pcBrowFormCap = CCMMsg.FormCaption(4194) & Me.Text
      .pcColWidth = CCMMsg.FormCaption(5438006)
      .pcBrowQuery = sQuery
      .pcBrowseInputString = CCMMsg.FormCaption(5438071)
      .mbmultivalue = True
      Dim oResult As DialogResult = .ShowDialog(Me)
      ' A dialog closed without a choice leaves the return string as Nothing, and nothing is
      ' looked up.
      If .pcBrowRetString Is Nothing Then Exit Sub
    End With
    ' Element 0 of the split is the key passed to FindIndex. Element 1 is placed between two
    ' caption fragments to build the search condition.
    Dim BrowseRet() As String = Strings.Split(oBrowse.pcBrowRetString, CCMMsg.FormCaption(4386), , CompareMethod.Text)
    If BrowseRet.Count > 0 Then
      Dim sCondition As String = CCMMsg.FormCaption(2812976) & BrowseRet(1) & CCMMsg.FormCaption(4414)
      FindIndex(sCondition, BrowseRet(0), True, False)
    End If
  End Sub

  ''' <summary>
  ''' When the connection type matches one caption value, the query comes back encrypted. It is
  ''' decrypted and cut at a separator, and only the first part is kept as the search SQL.
  ''' </summary>
  Private Sub frmFind() Implements IZensatroOperation.frmFind
    Dim sQry As String = objclsdetails.getLDReferenceMaster(pcDatabase, 2, "", "", pcCCMConnType)
    If pcCCMConnType = CCMMsg.FormCaption(38015) Then
      sQry = CCMService.Common.CommonCryptoEngine.DecryptSql(sQry, CCMMsg.FormCaption(69177))
      Dim sQryarr() As String = Strings.Split(sQry, CCMMsg.FormCaption(38018), , CompareMethod.Text)
      sQry = sQryarr(0)
    End If
    Dim oSearch As New frmCommonSearch
    oSearch.pcSearchFormCap = CCMMsg.FormCaption(5438397)
    With oSearch
      .pcColWidth = CCMMsg.FormCaption(5438450)
      .Height = 348
      .SearchSQL = sQry
      .OrderBy = GetOrderBy()
      .SearchFiledsList = CCMMsg.FormCaption(5438527)
      Dim oResult As DialogResult = .ShowDialog(Me)
    End With
    ' A return that holds the key, the separator and a value splits into two parts and is used. A
    ' return without the separator gives one part and is ignored.
    Dim SearchRet() As String = Strings.Split(oSearch.pcSearchRetString, CCMMsg.FormCaption(5304), , CompareMethod.Text)
    If SearchRet.Count > 1 Then
      Dim sCondition As String = CCMMsg.FormCaption(2812976) & SearchRet(1) & CCMMsg.FormCaption(4414)
      FindIndex(sCondition, SearchRet(0), True, False)
    End If
  End Sub

  ''' <summary>
  ''' Uses the same save routine as frmSave but skips saveCheck. The grid is reset only when save
  ''' succeeds. The message runs whenever save filled recordID, even when it failed.
  ''' </summary>
  Private Sub frmDelete() Implements IZensatroOperation.frmDelete
    Dim recordID As String = String.Empty
    If save(recordID) Then
      CommonAfterOperation(grVwFirmDetails)
    End If
    If recordID.Equals(String.Empty) = False Then
      CcmMessageBox(recordID, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End If
  End Sub

  ''' <summary>
  ''' Locks the reference code and firm selection so the record's key cannot change, and makes the
  ''' firm grid editable. ctxtReferenceName gets focus as the first field to change.
  ''' </summary>
  Private Sub frmEdit() Implements IZensatroOperation.frmEdit
    pcAction = CCMMsg.FormCaption(149407)
    ctxtReferenceCode.Enabled = False
    grVwFirmDetails.OptionsBehavior.Editable = True
    chkCboEditFirmNo.Enabled = False
    ctxtReferenceName.Focus()
    ' Each of the five remark boxes is disabled unless its reason's trimmed text equals one
    ' caption value. This block only ever disables, so a remark whose reason matches keeps
    ' whatever enabled state it already had.
    If leTaxPayReason1.Text.Trim <> CCMMsg.FormCaption(68902) Then
      ctxtFatcaTaxpay1remark.Enabled = False
    End If
    If leTaxPayReason2.Text.Trim <> CCMMsg.FormCaption(68902) Then
      ctxtFatcaTaxpay2remark.Enabled = False
    End If
    If leTaxPayReason3.Text.Trim <> CCMMsg.FormCaption(68902) Then
      ctxtFatcaTaxpay3remark.Enabled = False
    End If
    If leTaxPayReason4.Text.Trim <> CCMMsg.FormCaption(68902) Then
      ctxtFatcaTaxpay4remark.Enabled = False
    End If
    If leTaxPayReason5.Text.Trim <> CCMMsg.FormCaption(68902) Then
      ctxtFatcaTaxpay5remark.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' frmFax is bound to frmExcel. It, frmRefresh and frmExit have empty bodies, so those operations
  ''' do nothing on this form.
  ''' </summary>
  Private Sub frmFax() Implements IZensatroOperation.frmExcel

  End Sub

  Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

  End Sub

  Private Sub frmExit() Implements IZensatroOperation.frmExit

  End Sub

  Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
    ' A new role object is built from three caption values and this form on every call.
    GetOperationRole = New CCMRole(CCMMsg.FormCaption(5439801), CCMMsg.FormCaption(5439840), CCMMsg.FormCaption(5439881), Me)
  End Function


  Private Sub leGender_HandleCreated(sender As Object, e As System.EventArgs) Handles leGender.HandleCreated
    Dim strGender As String = ""
    Dim sOrderBy As String = ""
    Try
      ' Rows are fetched only while no data source is set, so a recreated handle does not reload
      ' them. If the fetch throws, DataSource stays Nothing and the next handle creation tries
      ' again.
      If leGender.Properties.DataSource Is Nothing Then
        '1=Gender
        strGender = clsMstLookup.getGender(pcDatabase, 1, pcCCMConnType)
        With leGender
          ' An empty sOrderBy is passed, so the order comes from the lookup SQL or from
          ' GetDataTable.
          .Properties.DataSource = DBAccess.GetDataTable(strGender, pcConnectionString, pcProviderName, paSchemaName(0), sOrderBy, pcCCMConnType).DefaultView
          .Properties.ShowPopupShadow = False
          .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
          ' The popup never opens by itself, and Space is set as the close-up key. Hiding the text
          ' editor means the user picks a value rather than typing free text. AutoComplete then
          ' matches entries as keys are pressed.
          .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
          .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
          .Properties.DisplayMember = CCMMsg.FormCaption(1245508)
          .Properties.ValueMember = CCMMsg.FormCaption(5154747)
          .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
      End If
    Catch ex As Exception
      ' Errors are reported through ErrorMsg and not rethrown, so the form still opens with an
      ' empty lookup.
      ErrorMsg(ex, Nothing)
    End Try
  End Sub

  Private Sub leMaritalStatus_HandleCreated(sender As Object, e As System.EventArgs) Handles leMaritalStatus.HandleCreated
    Dim strMarStaturs As String = ""
    Dim sOrderBy As String = ""
    Try
      If leMaritalStatus.Properties.DataSource Is Nothing Then
        '1=Marital Status
        strMarStaturs = clsMstLookup.getMaritalstatus(pcDatabase, 1, pcCCMConnType)
        With leMaritalStatus
          .Properties.DataSource = DBAccess.GetDataTable(strMarStaturs, pcConnectionString, pcProviderName, paSchemaName(0), sOrderBy, pcCCMConnType).DefaultView
          .Properties.ShowPopupShadow = False
          .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
          .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
          .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
          .Properties.DisplayMember = CCMMsg.FormCaption(5432268)
          .Properties.ValueMember = CCMMsg.FormCaption(5154712)
          .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With

      End If
    Catch ex As Exception
      ErrorMsg(ex, Nothing)
    End Try
  End Sub

  Private Sub leNationality_HandleCreated(sender As Object, e As System.EventArgs) Handles leNationality.HandleCreated
    Dim strNationality As String = ""
    Dim sOrderBy As String = ""
    Try
      If leNationality.Properties.DataSource Is Nothing Then
        '1=nationality
        strNationality = clsMstLookup.getNationality(pcDatabase, 1, "", pcCCMConnType)
        With leNationality
          .Properties.DataSource = DBAccess.GetDataTable(strNationality, pcConnectionString, pcProviderName, paSchemaName(0), sOrderBy, pcCCMConnType).DefaultView
          .Properties.ShowPopupShadow = False
          .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
          .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
          .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
          .Properties.DisplayMember = CCMMsg.FormCaption(1353145)
          .Properties.ValueMember = CCMMsg.FormCaption(5439920)
          .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
      End If
    Catch ex As Exception
      ErrorMsg(ex, Nothing)
    End Try
  End Sub

  Private Sub leOtherNationality_HandleCreated(sender As Object, e As System.EventArgs) Handles leOtherNationality.HandleCreated
    Dim strNationality As String = ""
    Dim sOrderBy As String = ""
    Try
      If leOtherNationality.Properties.DataSource Is Nothing Then
        '1=nationality
        '2 otherNationality
        strNationality = clsMstLookup.getNationality(pcDatabase, 2, "", pcCCMConnType)
        With leOtherNationality
          .Properties.DataSource = DBAccess.GetDataTable(strNationality, pcConnectionString, pcProviderName, paSchemaName(0), sOrderBy, pcCCMConnType).DefaultView
          .Properties.ShowPopupShadow = False
          .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
          .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
          .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

          'Adding a new column
          Dim intColumnIndex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CCMMsg.FormCaption(5153783), 20, CCMMsg.FormCaption(34742)))
          .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CCMMsg.FormCaption(1118679), 20, CCMMsg.FormCaption(1244141)))
          ' Display and value use the same column, so the stored value is exactly the text the
          ' user sees.
          .Properties.DisplayMember = CCMMsg.FormCaption(1118679)
          .Properties.ValueMember = CCMMsg.FormCaption(1118679)
          ' The first column stays in the lookup's column list but is hidden from the popup.
          .Properties.Columns.Item(CCMMsg.FormCaption(5153783)).Visible = False
          .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
      End If
    Catch ex As Exception
      ErrorMsg(ex, Nothing)
    End Try
  End Sub

  Private Sub leResidentialStatus_HandleCreated(sender As Object, e As System.EventArgs) Handles leResidentialStatus.HandleCreated
    Dim strmaritalStaturs As String = ""
    Dim sOrderBy As String = ""
    Try
      If leResidentialStatus.Properties.DataSource Is Nothing Then
        ' Same load-once pattern, with mode 1 of the residential-status query. The variable name
        ' does not match the data it holds.
        strmaritalStaturs = clsMstLookup.getResidentialstatus(pcDatabase, 1, pcCCMConnType)
        With leResidentialStatus
          .Properties.DataSource = DBAccess.GetDataTable(strmaritalStaturs, pcConnectionString, pcProviderName, paSchemaName(0), sOrderBy, pcCCMConnType).DefaultView
          .Properties.ShowPopupShadow = False
          .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
          .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
          .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
          .Properties.DisplayMember = CCMMsg.FormCaption(2589107)
          .Properties.ValueMember = CCMMsg.FormCaption(5439951)
          .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With


      End If
    Catch ex As Exception
      ErrorMsg(ex, Nothing)
    End Try
  End Sub

End Class
