' Company master screen for the CDSL depository, built on FrmCDSLBase. SQL for the grid, lookups
' and search comes from getCDSLCompany on lobjCDSLMasterDetails, which picks the query by a
' CDSLCompanyEnum value. Toolbar operations arrive through the IZensatroOperation methods, and
' each hands off to an On* routine that sets up controls, opens a browse or search dialog, or
' saves and deletes through mcSaveOne. Browse, search and grid focus changes all move the form to
' a record by calling FindIndex with a filter on the pcGridColdpComp column. Option Compare Text
' makes text comparisons in the file case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports CCMService.Common
Partial Public Class FrmCDSLCompany
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole

    ''' <summary>
    ''' Source of every SQL string used here. Each call passes pcDbConnection, a CDSLCompanyEnum
    ''' selector and CcmOpMode.
    ''' </summary>
    Private lobjCDSLMasterDetails As TORVEDOR.clsCDSLMasterdetails

    ''' <summary>
    ''' GetDisplayQuery Function Override For FilddiplayString
    ''' if Get For DocNo Then Pass lnQuerySeq =3
    '''  </summary>
    ''' <param name="lnQuerySeq"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' Only 3 selects the DocNo query, which OnFind uses. Every other value, including the
        ' default 2 that OnBrowse passes, falls through to the Display query.
        If lnQuerySeq = 3 Then
            Return lobjCDSLMasterDetails.getCDSLCompany(pcDbConnection, CDSLCompanyEnum.DocNo, "", CcmOpMode)
        End If
        Return lobjCDSLMasterDetails.getCDSLCompany(pcDbConnection, CDSLCompanyEnum.Display, "", CcmOpMode)
    End Function

    Public Overrides Function GetOrderBy() As String

    End Function

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim FirmFocusedROw As DataRow
        ' Returns Nothing when no row has focus, for example on an empty grid, so the sync below
        ' is skipped.
        FirmFocusedROw = grVWAllData.GetFocusedDataRow()
        If FirmFocusedROw Is Nothing Then
            Exit Sub
        End If
        Dim FirmID As String = FirmFocusedROw.Item(pcGridColdpComp).ToString()
        ' The company id is put into the filter without quotes. The browse and search routines
        ' wrap it in single quotes.
        FindIndex(String.Format(pcGridColdpComp + "={0}", FirmID), Nothing, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcSqlString As String
        ' Fetches the FillDcDesc query and passes it to the base overload, keyed on the company
        ' column, so description fields fill from it.
        lcSqlString = lobjCDSLMasterDetails.getCDSLCompany(pcDbConnection, CDSLCompanyEnum.FillDcDesc, "", CcmOpMode)
        FillDNFillDisplay(lcSqlString, New String() {pcGridColdpComp}, Nothing, CcmOpMode)

    End Sub


    ''' <summary>
    ''' ClearForm Sub Override For Adding Tab in GrpcontCurrent
    ''' its override only tabbedcontrolgroup tab1 selected index =0 if not covercondition 
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="grVwFirmDetails"></param>
    ''' <remarks></remarks>
    Public Overrides Sub ClearForm(e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Passes Nothing to the base instead of the grid view it received.
        MyBase.ClearForm(e, Nothing)
        ' The cast requires e to be a CcmKeyEventArgs. Any other KeyEventArgs throws here. The tab
        ' resets only when the clear flag is set.
        If CType(e, CcmKeyEventArgs).lnClearFlag = True Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' to clear Form after delete 
    ''' </summary>
    ''' <remarks>
    ''' reset the TabbedCtrlOtherInfo.selected tab index=0
    ''' </remarks>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        ' Returns the detail tabs to the first page after save, delete or discard, so the next
        ' record opens on the first tab.
        TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
    End Sub

    Public Sub OnAdd()
        ' A new record defaults its registration date to today.
        dteRegistrationDate.EditValue = Today.Date
        ntxtDpId.Focus()

    End Sub
    Public Sub OnEdit()
        ' The DP id is locked during edit so the record's key cannot change, and focus moves to
        ' the name field.
        ntxtDpId.Enabled = False
        ctxtCompName.Focus()
    End Sub
    Public Sub OnBrowse()
        Dim lcarr As String()
        Dim lcQuery As String
        lcQuery = GetDisplayQuery(2)

        With New FrmCommonBrowse
            .pcBrowFormCap = "Browse For Company Master " + Me.Text
            .pcColWidth = "dpCompId"
            .Width = 1000
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "Company Name,Session,Group"
            .mbmultivalue = True
            ' The handler is attached before the modal dialog opens. It is removed on both exit
            ' paths below, so the form keeps no reference to the disposed dialog.
            AddHandler .grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)

            'if data source is not different after browse
            If .pcBrowRetString Is Nothing Then
                RemoveHandler .grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If

            ' Only the first delimited value is used, as the company id. For a return of 123,X,
            ' FindIndex gets the filter column='123'.
            lcarr = Split(.pcBrowRetString, vcCommadelemeter)


            If lcarr.Count > 0 Then
                FindIndex("" + pcGridColdpComp + "='" + lcarr(0) + "'", Nothing, True, False)
            End If
            RemoveHandler .grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .Dispose()
        End With
    End Sub
    Public Sub OnFind()
        Dim lcarr As String()
        Dim lcQuery As String
        lcQuery = GetDisplayQuery(3)
        ' In mode "T" the query is decrypted, then cut at the first "From" (any case), so only its
        ' leading select part goes to the search dialog.
        If CcmOpMode = "T" Then

            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "YOUR_SQL_DECRYPT_KEY")
            Dim lcArr1() As String
            lcArr1 = Split(lcQuery, "From", , CompareMethod.Text)
            lcQuery = lcArr1(0)


        End If
        With New frmCommonSearch
            .pcSearchFormCap = "Browse For Company Search " + Me.Text
            .pcColWidth = "desc"
            .Height = 348
            .Width = 850
            .SearchSQL = lcQuery
            .SearchFiledsList = "Company Name,Session,Group"
            AddHandler .grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)

            ' A result such as 123|||ABC splits into two parts, and 123 becomes the filter value.
            ' A return with no separator gives a single element, so no repositioning happens.
            lcarr = Split(.pcSearchRetString, "|||", , CompareMethod.Text)

            If lcarr.Count > 1 Then
                FindIndex("" + pcGridColdpComp + "='" + lcarr(0) + "'", Nothing, True, False)
            End If

            RemoveHandler .grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .Dispose()
        End With
    End Sub

    Public Sub OnDelete()
        Dim pcRetStr As String = String.Empty
        ' Delete goes through the same mcSaveOne as save. The form resets only when it reports
        ' success.
        If mcSaveOne(pcRetStr) = True Then
            CommonAfterOperation(Nothing)
        End If

        ' Any message returned is shown, whether the delete succeeded or not.
        If Not pcRetStr.Equals(String.Empty) Then
            MessageBoxShow(pcRetStr, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If

    End Sub
    Public Sub OnSave()
        Dim pcRetStr As String
        ' Yes validates and saves, and No discards by resetting the form. Any other dialog result
        ' leaves the form untouched.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If CheckForNull() = False Then
                Exit Sub
            End If
            pcRetStr = String.Empty
            If mcSaveOne(pcRetStr) = False Then
                Exit Sub
            End If
            ' With no message returned from the save, a fixed success text is shown instead.
            MessageBoxShow(IIf(pcRetStr.Equals(String.Empty), "Record Saved Successfully........", pcRetStr), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(Nothing)
        End If
    End Sub
    Public Sub OnExcel()

    End Sub
    Public Sub OnRefresh()

    End Sub
#Region "OperationMethods"
#Region "OperationIFaceMeathods"

    ''' <summary>
    ''' Operation Add
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        Me.OnAdd()
    End Sub
    ''' <summary>
    ''' Operation Browse
    ''' </summary>
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Me.OnBrowse()
    End Sub
    ''' <summary>
    ''' Operation Delete
    ''' </summary>
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        Me.OnDelete()
    End Sub
    ''' <summary>
    ''' Operation Edit
    ''' </summary>
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        Me.OnEdit()
    End Sub
    ''' <summary>
    ''' Operation Excel
    ''' </summary>
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        Me.OnExcel()
    End Sub
    ''' <summary>
    ''' Operation Exit
    ''' </summary>
    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
    ''' <summary>
    ''' Operation Find
    ''' </summary>
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        Me.OnFind()
    End Sub
    ''' <summary>
    ''' Operation Refresh
    ''' </summary>
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    ''' <summary>
    ''' Operation Save
    ''' </summary>
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        Me.OnSave()
    End Sub


#End Region


    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp

        'Will default Bardepository to Cdsl
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmNSDLCompany))
    End Sub

    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        pcChangeCurrentDp()
    End Sub


#End Region

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Builds the role with three empty strings and this form as its owner.
        Return New CCMRole("", "", "", Me)
    End Function

    Private Sub ctxtCompName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtCompName.KeyPress
        Try
            Dim lcbj As New clsValidate.CustomValidationRule
            ' Checks each typed character, together with the current text, against the named
            ' character-class rule before it reaches the editor.
            Dim lbIsValid As Boolean = lcbj.Validate(Me, e.KeyChar, sender.Text.ToString, "ALPHABETS_WITH_UNDERSCORE_COMMA_DOT_AMPERSAND_PAREN", False)
            If lbIsValid = False Then
                ' Setting KeyChar to ChrW(0) drops the rejected keystroke.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ' Errors from validation are reported through ErrorMessage rather than raised out of
            ' the key event.
            ErrorMessage(ex, Me)
        End Try
    End Sub
End Class
