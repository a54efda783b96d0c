' Drives the slip-book details screen: it loads the full firm list into a check grid and ticks the
' firms already linked to the selected book, moves between saved records with a navigator or a
' list grid, and switches the form into read-only view mode. Each record change, whether from the
' navigator, the list grid or the switch to view mode, calls FillAllDetails and then
' FillFirmNumber with the same book type, code, depository and branch. The exchange lookup fills
' its data once, when its handle is created, filtered by firm number or branch depending on the
' mode. strViewmode is shared state: view mode is set here, and the Validating handlers require a
' firm number and exchange only in service-type or add mode. Option Compare Text makes every
' string comparison here case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Entity.CCMServiceRef
Imports TORVEDOR.clsEnumStatic

Partial Public Class FrmLDSlipBookDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variable / Constant Declaration"

    ''' <summary>
    ''' Service wrapper whose getALLFirmnumber and getLDSlipBookdetails return XML that
    ''' ServiceClient.XmltoDataTable turns into tables.
    ''' </summary>
    Private CLSLDMASTERDETAILS As clsLdmasterdetails
    Private CLSToolBar As LDToolBar
    Private CLSCommonFun As LDcommonFunctions
    ''' <summary>
    ''' Current screen mode, compared with gcView and gcVW constants; fnButtonVisibleForview sets it
    ''' to view mode, and the Validating handlers and the exchange lookup's filter read it.
    ''' </summary>
    Private strViewmode As String
    ''' <summary>
    ''' Branch used to build the exchange lookup filter outside service-type mode; inside
    ''' FillFirmNumber the parameter of the same name hides this field.
    ''' </summary>
    Private strBranchId As String
    ''' <summary>
    ''' Every firm as returned by getALLFirmnumber and bound to grConFirmNo; FillFirmNumber sets its
    ''' CheckName column to 1 on firms linked to the current book.
    ''' </summary>
    Private dtBind As DataTable
    ''' <summary>
    ''' Firms linked to the current slip book; its firmcode values decide which rows of dtBind get
    ''' ticked, and its first row supplies the name shown in CmbFirmNumber.
    ''' </summary>
    Private dtFirmDetails As DataTable
    ''' <summary>
    ''' Loaded record list: the navigator indexes into it by position and view mode reads its first
    ''' row, so both need it to hold at least one row.
    ''' </summary>
    Private dtAllDetails As DataTable
    Private CCMToolTpCtrl As CCMToolTipCtrl

    ''' <summary>
    ''' Check-box editor for the CheckName column, set up in FillFirmNumber so that 1 reads as
    ''' ticked, 0 as unticked, and a null cell draws grayed.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

#End Region

#Region "FillFirmNumber"

    ''' <summary>
    ''' Fill firm number
    ''' </summary>
    ''' <param name="strBookType">Book Type</param>
    ''' <param name="strCode">Code</param>
    ''' <param name="strDepository">Depository</param>
    ''' <param name="strBranchId">Branch Id</param>
    Private Sub FillFirmNumber(ByVal strBookType As String, ByVal strCode As String, ByVal strDepository As String, ByVal strBranchId As String, Optional ByVal strOtherCompanyId As String = Nothing)
        ' The whole method sits in one Try, so a failed service call or conversion is shown with
        ' this form as owner and the grid keeps whatever was bound before the failure.
        Try
            Dim dsResult As String = ""
            Dim strRelationshipWithParent As String = ""
            ' The full firm list is loaded and bound first, so the grid shows every firm even when
            ' strBookType is empty and nothing gets ticked.
            dsResult = CLSLDMASTERDETAILS.getALLFirmnumber(gcLDServices, gcComboEnum.Common, gcBranchCode)

            dtBind = ServiceClient.XmltoDataTable(dsResult, gcUserName, gcPassWord, gcDatabaseDetails(0), strRelationshipWithParent, gcBranchCode)
            grConFirmNo.DataSource = dtBind
            If strBookType <> "" Then
                Dim strRelationWithParent As String = ""
                ' A missing strOtherCompanyId reaches the service as an empty string rather than
                ' Nothing.
                If IsNothing(strOtherCompanyId) Then strOtherCompanyId = ""
                dsResult = CLSLDMASTERDETAILS.getLDSlipBookdetails(gcLDServices, gcLDEvent.BookType, strBookType, strCode, strDepository, strBranchId, strOtherCompanyId, gcBranchCode)
                dtFirmDetails = ServiceClient.XmltoDataTable(dsResult, gcUserName, gcPassWord, gcDatabaseDetails(0), strRelationWithParent, gcBranchCode)
                Dim intRwCount As Integer

                If Not dtFirmDetails Is Nothing Then
                    If dtFirmDetails.Rows.Count > 0 Then
                        intRwCount = dtFirmDetails.Rows.Count
                        For RowIndex As Integer = 0 To intRwCount
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                                .NullText = 0D
                            End With

                            ' The inner join on firmcode picks the dtBind rows whose firm also
                            ' appears in dtFirmDetails; with firms A, B and C listed and only B
                            ' linked, only B's CheckName becomes 1 and A and C keep the value the
                            ' service gave.
                            Dim itm = From dr As DataRow In dtBind.Rows
                                      Join RowDta In dtFirmDetails.AsEnumerable
                                      On dr(gcDbHead.firmcode) Equals RowDta(gcDbHead.firmcode)
                                      Select dr
                            ' ToList runs the join once, before any CheckName value is written.
                            For Each append In itm.ToList
                                append(gcDbHead.CheckName) = 1
                            Next
                            grConFirmNo.DataSource = dtBind
                            grVwFirmNo.Columns(gcDbHead.CheckName).ColumnEdit = RepositoryItemCheckEdit1
                        Next
                        CmbFirmNumber.Text = ""
                        ' Only the first linked firm's name goes into CmbFirmNumber, trimmed; any
                        ' other linked firms show only as ticks in the grid.
                        CmbFirmNumber.Text = dtFirmDetails.Rows(0)(gcDbHead.strFirmname).ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Function Name : fnButtonVisibleForview"
    ''' <summary>
    ''' Change the controls while save
    ''' </summary>
    Private Sub fnButtonVisibleForview()
        ' Switches to view mode: the firm grid becomes read-only, the navigator is enabled, the
        ' form's controls and toolbar are set for viewing, and then the first record of
        ' dtAllDetails is shown.
        Try
            strViewmode = gcVW.gcViewModeView

            grVwFirmNo.OptionsBehavior.Editable = False
            dnFillDisplay.Enabled = True
            CLSCommonFun.LD_EnableChange(Me, False)
            CLSToolBar.LD_EnableDisableToolBar(LDBarManager, gcVW.gcToolBarModeView)
            ' Both loads take the first record's book type, code, depository and branch; an empty
            ' dtAllDetails makes Rows(0) throw, and the Catch reports it.
            FillAllDetails(dtAllDetails.Rows(0)(gcDbHead.SlipBookType).ToString, dtAllDetails.Rows(0)(gcDbHead.SlipBnciCode).ToString, dtAllDetails.Rows(0)(gcDbHead.SlipDepository).ToString, dtAllDetails.Rows(0)(gcDbHead.SlipBranchId).ToString)
            FillFirmNumber(dtAllDetails.Rows(0)(gcDbHead.SlipBookType).ToString, dtAllDetails.Rows(0)(gcDbHead.SlipBnciCode).ToString, dtAllDetails.Rows(0)(gcDbHead.SlipDepository).ToString, dtAllDetails.Rows(0)(gcDbHead.SlipBranchId).ToString)

        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex)
        End Try
    End Sub
#End Region

#Region "User Defined Functions"

    ''' <summary>
    ''' Any change of the exchange value moves focus on to CmbDepository.
    ''' </summary>
    Private Sub leexchange_EditValueChanged(sender As Object, e As EventArgs) Handles leexchange.EditValueChanged
        CmbDepository.Focus()
    End Sub


    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' The target index starts from the navigator's current Position; button types other
            ' than First, Last, Next and Prev leave it unchanged.
            Dim inCounter As Int32 = dnFillDisplay.Position
            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                inCounter = 0
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                inCounter = dtAllDetails.Rows.Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                inCounter = inCounter + 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                inCounter = inCounter - 1
            End If
            ' Only an index inside dtAllDetails loads anything: with 5 rows and Position 4, Next
            ' gives 5, which fails the bound, so the shown record stays; Prev at 0 gives -1 and
            ' likewise does nothing.
            If inCounter >= 0 And inCounter < dtAllDetails.Rows.Count Then

                FillAllDetails(dtAllDetails.Rows(inCounter)(gcDbHead.bookType).ToString, dtAllDetails.Rows(inCounter)(gcDbHead.bnciCode).ToString, dtAllDetails.Rows(inCounter)(gcDbHead.depository).ToString, dtAllDetails.Rows(inCounter)(gcDbHead.branchId).ToString)
                FillFirmNumber(dtAllDetails.Rows(inCounter)(gcDbHead.bookType).ToString, dtAllDetails.Rows(inCounter)(gcDbHead.bnciCode).ToString, dtAllDetails.Rows(inCounter)(gcDbHead.depository).ToString, dtAllDetails.Rows(inCounter)(gcDbHead.branchId).ToString)
            End If
        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex)
        End Try
    End Sub

    Private Sub grVwSlipBookDetails_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSlipBookDetails.FocusedRowChanged
        Try
            ' The first row loads when the user moves to it from another row; a list just bound, whose first row the
            ' screen shows already, does not load it again.
            If grVwSlipBookDetails.FocusedRowHandle > 0 OrElse (grVwSlipBookDetails.FocusedRowHandle = 0 AndAlso e.PrevFocusedRowHandle > 0) Then
                ' Negative handles, such as group rows, load nothing; a cell holding Nothing makes
                ' ToString throw, which the Catch reports.
                FillAllDetails(grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.bookType).ToString, grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.bnciCode).ToString, grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.depository).ToString, grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.branchId).ToString)
                FillFirmNumber(grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.bookType).ToString, grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.bnciCode).ToString, grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.depository).ToString, grVwSlipBookDetails.GetFocusedRowCellValue(gcDbHead.branchId).ToString)
            End If
        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex)
        End Try
    End Sub

    Private Sub CmbFirmNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbFirmNumber.KeyDown
        Try
            ' Space opens the firm-number drop-down from the keyboard; leexchange, CmbDepository
            ' and CmbBookType follow the same pattern below.
            If e.KeyCode = Keys.Space Then
                CmbFirmNumber.ShowPopup()
            End If
        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex)
        End Try
    End Sub

#End Region

#Region "Others/Events"


    Private Sub leexchange_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leexchange.HandleCreated
        Dim dsDetails As String = ""
        Dim strRelationshipWithParent As String = ""
        Try
            ' The DataSource check makes the lookup load and its column get added only once, even
            ' if the handle is created again.
            If leexchange.Properties.DataSource Is Nothing Then
                Dim whereCon As String = ""
                ' The filter is built only when a firm number is entered; otherwise whereCon stays
                ' empty and the service gets an empty condition.
                If CmbFirmNumber.Text <> "" Then
                    ' In service-type mode the filter uses the firm number's EditValue with
                    ' gcDB.OQ replaced by gcDB.CQ; in other modes it uses the strBranchId field
                    ' with gcDB.OQ replaced by gcDB.DQ, both formatted into
                    ' gcCond.servicePriority.
                    If strViewmode = gcView.ServiceTypeVM Then
                        whereCon = String.Format(gcCond.servicePriority, CmbFirmNumber.EditValue.ToString.Replace(gcDB.OQ, gcDB.CQ))
                    Else
                        whereCon = String.Format(gcCond.servicePriority, strBranchId.ToString.Replace(gcDB.OQ, gcDB.DQ))
                    End If
                End If
                ' The condition travels in the parameter slot that FillFirmNumber uses for the
                ' other company id, with book type, code, depository and branch left empty.
                dsDetails = CLSLDMASTERDETAILS.getLDSlipBookdetails(gcLDServices, gcLDEvent.other, "", "", "", "", whereCon, gcBranchCode)
                leexchange.Properties.DataSource = ServiceClient.XmltoDataTable(dsDetails, gcUserName, gcPassWord, gcDatabaseDetails(0), strRelationshipWithParent, gcBranchCode).DefaultView
                ' Auto-complete with ShowDropDown.Never fills in matches while typing without
                ' opening the list; the Space handler below opens it on demand.
                leexchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leexchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leexchange.Properties.ShowPopupShadow = False
                leexchange.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(gcDbHead.name, 20, gcDbHead.name))
                ' The name column serves as both display and value, so EditValue holds the name
                ' that the Validating check compares with an empty string.
                leexchange.Properties.DisplayMember = gcDbHead.name
                leexchange.Properties.ValueMember = gcDbHead.name
            End If
        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex, Me)
        End Try
    End Sub

    Private Sub leexchange_KeyDown(sender As Object, e As KeyEventArgs) Handles leexchange.KeyDown
        If e.KeyCode = Keys.Space Then
            leexchange.ShowPopup()
        End If
    End Sub

    Private Sub CmbDepository_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbDepository.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbDepository.ShowPopup()
        End If
    End Sub

    Private Sub CmbBookType_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbBookType.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbBookType.ShowPopup()
        End If
    End Sub


    Private Sub cTxtEndNumber_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtEndNumber.EditValueChanged
        ' Only a tooltip is shown when the end number is greater than gcDB.One; the value is
        ' neither reset nor blocked.
        If cTxtEndNumber.Text > gcDB.One Then
            CCMToolTpCtrl.ShowToolTip(cTxtEndNumber, gcMessages.DuplicateNumbers, Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub

    Private Sub CmbFirmNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbFirmNumber.Validating
        Try
            ' The firm number is required only in service-type or add mode; e.Cancel keeps focus
            ' in the combo until a value is chosen, and a Nothing EditValue also equals an empty
            ' string in VB, so an unset combo fails too.
            If strViewmode = gcView.ServiceTypeVM Or strViewmode = gcView.AddVM Then
                If CmbFirmNumber.EditValue = "" Then
                    CCMToolTpCtrl.ShowToolTip(CmbFirmNumber, gcMessages.BookType, Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex)
        End Try
    End Sub

    Private Sub leexchange_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leexchange.Validating
        Try
            ' Same rule for the exchange lookup, shown with the bookPrint message.
            If strViewmode = gcView.ServiceTypeVM Or strViewmode = gcView.AddVM Then
                If leexchange.EditValue = "" Then
                    CCMToolTpCtrl.ShowToolTip(leexchange, gcMessages.bookPrint, Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CLSCommonvariable.FunShowError(ex)
        End Try
    End Sub

#End Region


End Class
