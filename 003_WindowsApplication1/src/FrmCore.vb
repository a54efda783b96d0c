Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports CCMService.Common
Public Class FrmCore

#Region "declaration"

    ''' <summary>
    ''' Declare class level variables
    ''' </summary>
    ''' <remarks></remarks>
    Public moCcmValidation As clsValidate = Nothing
    Public moCcmTooltip As CCMToolTipCtrl = Nothing
    Public moClsControlInfo As ClsControlInfo = Nothing
    Private moChkSelectTools As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
    Public moCodeExistStruct As CodeExistStructure = Nothing
    Public IsExiting As Boolean

    Public mCucat As String = String.Empty
    Public moDataTable As System.Data.DataTable = Nothing
    Public moNavDataTable As System.Data.DataTable = Nothing
    ''' <summary>
    ''' This variable suppresses the focused row change handling while the all data grid is refreshed
    ''' </summary>
    ''' <remarks></remarks>
    Private mbRefreshAllDataGrid As Boolean = False
    ''' <summary>
    ''' for alphanumeric only keypress event
    ''' </summary>
    ''' <remarks></remarks>
    Public TxtCode As DevExpress.XtraEditors.TextEdit = Nothing
    Public TxtName As DevExpress.XtraEditors.TextEdit = Nothing
    Public RepChkEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = Nothing
    Public mcSpecialChars As String = LcWc.Item(2267454)

    ''' <summary>
    ''' Flag for allowing special characters to be used into the textbox.
    ''' This variable decides whether to use the collection of special characters used into the textbox
    ''' as invalid or valid characters - if  TRUE then these special characters are treated as valid characters
    ''' else invalid
    ''' </summary>
    ''' <remarks></remarks>
    Public mbTreatCharAsValid As Boolean = False

    ''' <summary>
    ''' This variable decides whether to apply the CDSL/NSDL summary column index
    ''' </summary>
    ''' <remarks></remarks>
    Public mbApplyCDSLColIndex As Boolean = True
    Public mnPosition As Integer = 0
    Private moHeaderFont As Font = Nothing

#End Region

    Public Sub New()
        FocusGrvAllDataRow = True
        WaitForm.Instance(, Me) = True
        InitializeComponent()
        CommonControlsDeclaration()
    End Sub

#Region "Property"

    ''' <summary>
    ''' Set Focus on Grvidw all Data or not 
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FocusGrvAllDataRow() As Boolean
    ''' <summary>
    ''' set Status of Label of form 
    ''' </summary>
    ''' <remarks></remarks>
    Public Property StatusLblCaption() As String
        Get
            Return Me.itemStatusLbl.Caption
        End Get
        Set(ByVal value As String)
            Me.tmLblClear.Enabled = True
            Me.itemStatusLbl.Caption = value
        End Set
    End Property
    ''' <summary>
    ''' Return true if user is in add or edit mode 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsInAddOrEditMode() As Boolean
        Get
            If mCucat.Equals(LcWc.Item(2201158)) Or mCucat.Equals(LcWc.Item(2262102)) Then
                Return True
            End If
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Return true if user is in edit mode 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsInEditMode() As Boolean
        Get
            If mCucat.Equals(LcWc.Item(2262102)) Then
                Return True
            End If
            Return False
        End Get
    End Property
    Public ReadOnly Property IsInDeleteMode() As Boolean
        Get
            If mCucat.Equals(LcWc.Item(1564452)) Or mCucat.Equals(LcWc.Item(2842990)) Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' returns record count where firm check is true
    ''' </summary>
    ''' <value>grid object and column name for firm check</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FirmCount(ByVal pGrv As GridView, Optional ByVal pcSelColName As String = "Select") As Integer
        Get
            Dim loDt As DataTable
            loDt = TryCast(pGrv.DataSource, DataView).Table
            Return loDt.Rows.Cast(Of Object).Where(Function(loRwIter) loRwIter(pcSelColName).Equals(LcWc.Item(154702))).Count()
        End Get
    End Property
    Public ReadOnly Property MenuName() As String
        Get
            If mnuBarAutomate.mnuParentFrm Is Nothing Then
                Return Nothing
            End If
            Return mnuBarAutomate.mnuParentFrm.Name
        End Get
    End Property
#End Region


#Region "Event Declarations"



#Region "Declare Events"

    Public Event FormCleared()

#End Region
#End Region

#Region "Methods in Base Form"

    ''' <summary>
    ''' To clear the checked items of the checklist
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearCheckedListBox(ByVal chkLstBox As DevExpress.XtraEditors.CheckedComboBoxEdit)
        For Each loItem In chkLstBox.Properties.Items
            loItem.CheckState = CheckState.Unchecked
        Next
        chkLstBox.Refresh()
        chkLstBox.Text = String.Empty
    End Sub    

#End Region

#Region "Methods"

    ''' <summary>
    ''' Find selected row according to Select Query's criteria 
    ''' </summary>
    ''' <param name="pcRowFilter">query criteria for row to select into grid like 1=1</param>
    ''' <param name="pFirmNo">update data display to related firm no</param>
    ''' <param name="pBSelect">make radio button selected </param>
    ''' <remarks> </remarks>
    Public Sub FindIndex(ByVal pcRowFilter As String, Optional ByVal pFirmNo As String = Nothing, Optional ByVal pBSelect As Boolean = True, Optional ByVal pbFirePosChange As Boolean = True)
        Dim lnPosInGrid As Integer
        Dim LoRows() As DataRow = moDataTable.Select(pcRowFilter)
        'Position or obeject in grid
        If LoRows.Count > 0 Then
            lnPosInGrid = moDataTable.Rows.IndexOf(LoRows(0))
            'Setting flag for firing rowchange event
            mnuBarAutomate.mbFirePosChanged = pbFirePosChange
            'Setposition to ancestor class 
            CObj(Me).SetPosition(lnPosInGrid, pFirmNo)
        End If
        LoRows = Nothing

    End Sub

    ''' <summary>
    '''      Fills the all data grid with the home screen query when the grid is visible
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub GetAllData()
        If grConAllData.Visible = False Then Return
        Dim lcQuery As String
        lcQuery = GetDisplayQuery(3)
        SetGridFeatures_Base(grVWAllData)
    End Sub

    ''' <summary>
    '''  This operation will perform after save or delete operation
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub CommonAfterOperation(ByRef grVwFirmDetails As GridView)
        'Common
        Common_GridClear(grVwFirmDetails)

        'Set menubar false
        mnuBarAutomate.moLDToolBar.LD_EnableDisableToolBar(mnuBarAutomate.brMainMenu, LcWc.Item(557909))
        'Disable Controls 
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, False)
        mnuBarAutomate.DNFillDisplay.Enabled = True
        FocusGrvAllDataRow = True
        GetAllData()
        FillDNFillDisplay()
        mCucat = LcWc.Item(2201154)
    End Sub

    ''' <summary>
    '''   If User press ESC key on any of control when any operation is active then 
    ''' Ask to user for cancel the operation
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub ClearForm(e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As GridView)
        'mCucat will True when Any operation is active 
        If mCucat = LcWc.Item(2201158) OrElse mCucat = LcWc.Item(2262102) OrElse mCucat = LcWc.Item(2842990) Then
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then
                If ShowMessage_Base(LcWc.Item(2717976), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = Windows.Forms.DialogResult.No Then Return
                WaitForm.Instance = True


                Try

                    If mCucat = LcWc.Item(2842990) Then
                        mnuBarAutomate.mnuParentFrmToalbarPro.SelectedViewIndex = ClsToolbarInfo.ViewIndex.NotEqual
                    End If
                    mCucat = LcWc.Item(2201154)
                    If TypeOf e Is CcmKeyEventArgs Then TryCast(e, CcmKeyEventArgs).mbIsClearForm = True
                    mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                    mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, False)
                    'Clear controls 
                    If grVwFirmDetails IsNot Nothing Then
                        grVwFirmDetails.OptionsBehavior.Editable = False
                    End If
                    mnuBarAutomate.DNFillDisplay.Enabled = True
                    FocusGrvAllDataRow = True
                    moCcmValidation.EnableMenu(mnuBarAutomate.brMainMenu, True, LcWc.Item(557909), False)
                    RaiseEvent FormCleared()
                    FillDNFillDisplay()
                    StatusLblCaption = String.Empty
                Catch ex As Exception
                    ExceptionHandler_Base(ex, Me)
                End Try
                WaitForm.Instance = False
            End If
        End If
    End Sub


    ''' <summary>
    '''        When we change the focus of Grvlookup or other then this method will call for asign related data 
    ''' into status bar of form
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)
    End Sub
    ''' <summary>
    ''' Fill the detail of current row 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub FillDNFillDisplay()
    End Sub
    Public Overridable Sub RepSelectValueChanging(ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
    End Sub

    ''' <summary>
    ''' Home screen query should be return by this method 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return String.Empty
    End Function
    ''' <summary>
    ''' Order by settings for Display Query
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function GetOrderBy() As String
        Return String.Empty
    End Function


#End Region

#Region "Events"
    Private Sub FrmCore_KeyPress(ByVal sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        CheckPercentagePressInBaseKeyPress(e)
        CheckPanCharsPressInBaseKeyPress(e)
    End Sub
    'Escape key press and cancel all operation from base Form
    Private Sub FrmCore_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            ClearForm(New CcmKeyEventArgs(e.KeyCode), Nothing)
            CheckFirmCtrlsFastEntry(e)
        Catch ex As Exception
            ExceptionHandler_Base(ex, Me)
        End Try
    End Sub


    Private Sub tmLblClear_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmLblClear.Tick
        StatusLblCaption = String.Empty
        Me.itemStatusLbl.Visibility = BarItemVisibility.Never
        tmLblClear.Enabled = False
    End Sub

    Private Sub grVWAllData_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grVWAllData.MouseDown
        If Not mCucat.Equals(LcWc.Item(2201158)) AndAlso Not mCucat.Equals(LcWc.Item(2262102)) Then Return
        StatusLblCaption = LcWc.Item(2973478)
        TryCast(e, DevExpress.Utils.DXMouseEventArgs).Handled = True
    End Sub
    Private Sub FrmCore_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        CheckFirmControl()
        SetBaseProperty()
        itemRowCntGrvAllData.Visibility = IIf(grConAllData.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
        If grConAllData.Visible = False Then
            WaitForm.Instance = False
        Else
            mbRefreshAllDataGrid = True
            GetAllData()
            mbRefreshAllDataGrid = False

            Dim loClsCcmMemoryRelease As New ClsMemoryRelease
            loClsCcmMemoryRelease = Nothing
            WaitForm.Instance = False
        End If
    End Sub
    Private Sub RepositoryItemCheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode.Equals(Keys.Space) Then
            TryCast(sender, CheckedComboBoxEdit).ShowPopup()
        End If
    End Sub
    Private Sub grVWAllData_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grVWAllData.RowCountChanged
        itemRowCntGrvAllData.Caption = String.Format(LcWc.Item(2183770), grVWAllData.RowCount)
    End Sub
    Private Sub grVWAllData_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grVWAllData.CustomDrawCell
        ShowHideVScrollBar()
    End Sub
    Private Sub FrmCore_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
    End Sub
    Private Sub FrmCore_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        If moHeaderFont IsNot Nothing Then
            moHeaderFont.Dispose()
            moHeaderFont = Nothing
        End If
    End Sub
#End Region

#Region "Repository Event"
    ''' <summary>
    ''' Check edit of the select column changed
    ''' </summary>
    ''' <remarks></remarks>
    Sub RepChkSelect_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        grVWAllData.PostEditor()
        grVWAllData.UpdateCurrentRow()
    End Sub
    ''' <summary>
    ''' Grv child Checkedit Changed
    ''' </summary>
    ''' <remarks></remarks>
    Sub RepChkSelect_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        ValidateSelectValueChanging(e)
    End Sub

#End Region

#Region "TextBox Edit Events"
    ''' <summary>
    ''' Validation of Special charactor of Name Field
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub CodeAndName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (Not moCcmValidation.ValidateCharacter(e) AndAlso Not moCcmValidation.ValidateNumber(e) AndAlso Not moCcmValidation.ValidateSpecialChars(e, mcSpecialChars, False, mbTreatCharAsValid)) Then
            moCcmTooltip.ShowToolTip(sender, LcWc.Item(2195450))
            e.Handled = True
        End If
    End Sub

#End Region

#Region "LookUpEdit Events"

#End Region

#Region "GridLookupEdit Events"
    ''' <summary>
    ''' Protected method to set grid's features and layout.
    ''' </summary>
    ''' <param name="grv">Master grid</param>
    ''' <param name="pbBestFitCols">parameter to check the bestfit property of columns</param>
    ''' <param name="pnColIndexSummary">parameter to mention the column whose summary to show in footer panel</param>
    ''' <param name="pbSummColBetsFit">parameter to check whether bestfit return desired result or not</param>
    ''' <remarks></remarks>
    Public Sub SetGridFeatures_Base(ByVal grv As GridView, Optional ByVal pbBestFitCols As Boolean = True, Optional ByVal pnColIndexSummary As Integer = -1, Optional ByVal pbSummColBetsFit As Boolean = True)
        SetGridStyle_Base(grv)
        'setting font care
        grv.Appearance.FooterPanel.Font = New Font(LcWc.Item(2653730), 7.8!)
        'calling common function to set grid features
        SetGridFeatures(grv, pbBestFitCols, pnColIndexSummary, pbSummColBetsFit)
    End Sub
#End Region


#Region "Method"
    ''' <summary>
    ''' Enable Grid with data and selects Firm Code in it.
    ''' </summary>
    ''' <param name="pcFieldName">Fieldname to filter Dtaw row</param>
    ''' <param name="pcCode">Value to filter Dtaw row</param>
    ''' <param name="lcFirmNo">FirmNo filter to filter Dtaw row </param>
    ''' <remarks>
    '''  This method will enable the grid and populate it with setting the firms as well.
    ''' </remarks>
    Public Sub FocusProperRow_GrvAlldata(ByVal pcFieldName As String, ByVal pcCode As String, Optional ByVal lcFirmNo As String = Nothing, Optional ByVal pcFieldName1 As String = Nothing, Optional ByVal pcCode1 As String = Nothing)
        'condition to check if grid is visible and holds any data, then set focus on mentioned row of the grid.
        If grConAllData.Visible = False Then Return
        If grVWAllData.DataSource Is Nothing Then Return

        Dim loDtGrv As DataTable = TryCast(grVWAllData.DataSource, DataView).Table
        Dim loRow As DataRow
        'condition to check the filter fields for the row and assign row value to the filter row variable
        If lcFirmNo Is Nothing Then
            If pcFieldName1 Is Nothing Then
                loRow = loDtGrv.AsEnumerable.Where(Function(loRowIter) loRowIter(pcFieldName) = pcCode).FirstOrDefault
            Else
                loRow = loDtGrv.Rows.Cast(Of Object).Select(Function(loRwIter) CType(loRwIter, DataRow)).Where(Function(loRowIter) (loRowIter(pcFieldName) = pcCode) And (loRowIter(pcFieldName1) = pcCode1)).FirstOrDefault

            End If
        Else
            If pcFieldName1 Is Nothing Then
                loRow = loDtGrv.Rows.Cast(Of Object).Select(Function(loRwIter) CType(loRwIter, DataRow)).Where(Function(loRowIter) (loRowIter(pcFieldName) = pcCode) And (loRowIter("FirmNo") = lcFirmNo)).FirstOrDefault
            Else
                loRow = loDtGrv.Rows.Cast(Of Object).Select(Function(loRwIter) CType(loRwIter, DataRow)).Where(Function(loRowIter) (loRowIter(pcFieldName) = pcCode) And (loRowIter(pcFieldName1) = pcCode1) And (loRowIter("FirmNo") = lcFirmNo)).FirstOrDefault

            End If
        End If

        'to remove focused row changed event of grid
        RemoveHandler grVWAllData.FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged
        'to set focus with the specified row
        Dim lnIndex As Integer = grVWAllData.GetRowHandle(loDtGrv.Rows.IndexOf(loRow))
        grVWAllData.FocusedRowHandle = lnIndex
        grVWAllData.TopRowIndex = grVWAllData.FocusedRowHandle
        'to add focused row changed event of grid
        AddHandler grVWAllData.FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged
        loDtGrv.Dispose()
        loDtGrv = Nothing
    End Sub
    ''' <summary>
    ''' Overload this method if needed  with proper formula 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetNavigatorPostion(Optional ByRef poDtPrev As DataTable = Nothing, Optional ByRef poDtCurrent As DataTable = Nothing)
        If Not IsInAddOrEditMode() Then Return
        mnPosition = 0
        If mCucat.Equals(LcWc.Item(2201158)) Then
            mnPosition = FindDiffrenceDataOfDT(poDtPrev, poDtCurrent)
        ElseIf mCucat.Equals(LcWc.Item(2262102)) Then
            mnPosition = mnuBarAutomate.DNFillDisplay.Position
        End If
    End Sub
    ''' <summary>
    ''' To handle focus row change of grid
    ''' </summary>
    ''' <param name="sender">object source</param>
    ''' <param name="e">If the focused row has changed this event occurs.</param>
    ''' <remarks></remarks>
    Sub grVWAllData_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        'condotion to check whether the all data grid is being refreshed
        If mbRefreshAllDataGrid Then Exit Sub
        'condition to check row index and filled datarow value of grid which cannot be zero and null respectively
        If e.FocusedRowHandle < 0 Then Exit Sub
        If grVWAllData.GetFocusedDataRow Is Nothing Then Exit Sub
        If Not FocusEnableDisable() Then Exit Sub
        'remove Display navigator positionchange event
        RemoveHandler mnuBarAutomate.DNFillDisplay.PositionChanged, AddressOf mnuBarAutomate.DNFillDisplay_PositionChanged
        FocusRowChanged(e)
        'add Display navigator positionchange event
        AddHandler mnuBarAutomate.DNFillDisplay.PositionChanged, AddressOf mnuBarAutomate.DNFillDisplay_PositionChanged
    End Sub
    Private Sub CommonControlsDeclaration()

        moCcmValidation = New clsValidate
        moCcmTooltip = New CCMToolTipCtrl
        moClsControlInfo = New ClsControlInfo
        moCodeExistStruct = New CodeExistStructure
        'Filling new structure
        moDataTable = New DataTable

    End Sub

    ''' <summary>
    ''' Calculation amount should be between percentage 
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckPercentagePressInBaseKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim lcTxtBox As DevExpress.XtraEditors.TextEdit
        Dim lbResult As Boolean

        'Exclude validation if press 'Escape' key
        If e.KeyChar.Equals(Convert.ToChar(System.Windows.Forms.Keys.Escape)) Then Return

        'Check Device is Text box
        If Not IsTextBoxMaskBoxDevice(lcTxtBox) Then Return

        lbResult = moCcmValidation.ValidateNumber(e, False, True)

        'If not result then ShowToolTip accross the met condition
        If Not lbResult Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(lcTxtBox, LcWc.Item(2195526))
        End If
    End Sub

    ''' <summary>
    ''' Pancard Validation should be match the allowe Pan characters
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckPanCharsPressInBaseKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim lcTxtBox As DevExpress.XtraEditors.TextEdit
        Dim lbResult As Boolean

        'Exclude validation if press 'Escape' key
        If e.KeyChar.Equals(Convert.ToChar(System.Windows.Forms.Keys.Escape)) Then Return

        'Check Device is Text box
        If Not IsTextBox(lcTxtBox) Then Return

        'Check PAN No press is taken by lcTxtBox's Mask or nor. Show ToolTip according to that
        lbResult = moCcmValidation.ValidateAddress(e)

        'If not result then ShowToolTip accross the met condition
        If Not lbResult Then
            e.Handled = True

            moCcmTooltip.ShowToolTip(lcTxtBox, LcWc.Item(2195754))
        End If
    End Sub
    ''' <summary>
    ''' Check Firm Control key press acc. to user need like Special Character of number
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckFirmCtrlsFastEntry(ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim loCtrl As Object

        If e.KeyCode.Equals(Keys.Escape) Then Return

        If Not IsTextBoxMaskBoxDevice(loCtrl) Then Return

        'Paste Case
        If (e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control) OrElse (e.KeyCode = Keys.Insert AndAlso e.Modifiers = Keys.Shift) Then
            Dim lcValue As String = System.Windows.Forms.Clipboard.GetText.Trim
            'Check Text is with digits only
            Dim lbTextWithAllowedChar As Boolean = lcValue.All(Function(chr) Char.IsDigit(chr))
            e.Handled = Not lbTextWithAllowedChar
            e.SuppressKeyPress = Not lbTextWithAllowedChar
        End If
    End Sub

    Private Sub SetBaseProperty()

        'Grid Events

        AddHandler grVWAllData.FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged

        If Not RepChkEdit Is Nothing Then AddHandler RepChkEdit.CheckedChanged, AddressOf RepChkSelect_CheckedChanged
        If Not RepChkEdit Is Nothing Then AddHandler RepChkEdit.EditValueChanging, AddressOf RepChkSelect_EditValueChanging

        If Not moChkSelectTools Is Nothing Then AddHandler moChkSelectTools.KeyDown, AddressOf RepositoryItemCheckEdit1_KeyDown


        'Code, Name textbox Key press event
        If Not TxtCode Is Nothing Then AddHandler TxtCode.KeyPress, AddressOf CodeAndName_KeyPress
        If Not TxtCode Is Nothing Then AddHandler TxtCode.Validating, AddressOf TxtCode_Validating
        If Not TxtCode Is Nothing Then AddHandler TxtCode.InvalidValue, AddressOf TxtCode_InvalidValue
        If Not TxtName Is Nothing Then AddHandler TxtName.KeyPress, AddressOf CodeAndName_KeyPress

    End Sub
    Private Sub RemoveBaseProperty()

        'Grid Events

        RemoveHandler grVWAllData.FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged

        If Not RepChkEdit Is Nothing Then RemoveHandler RepChkEdit.CheckedChanged, AddressOf RepChkSelect_CheckedChanged
        If Not RepChkEdit Is Nothing Then RemoveHandler RepChkEdit.EditValueChanging, AddressOf RepChkSelect_EditValueChanging

        If Not moChkSelectTools Is Nothing Then RemoveHandler moChkSelectTools.KeyDown, AddressOf RepositoryItemCheckEdit1_KeyDown


        'Code, Name textbox Key press event
        If Not TxtCode Is Nothing Then RemoveHandler TxtCode.KeyPress, AddressOf CodeAndName_KeyPress
        If Not TxtCode Is Nothing Then RemoveHandler TxtCode.Validating, AddressOf TxtCode_Validating
        If Not TxtCode Is Nothing Then RemoveHandler TxtCode.InvalidValue, AddressOf TxtCode_InvalidValue
        If Not TxtName Is Nothing Then RemoveHandler TxtName.KeyPress, AddressOf CodeAndName_KeyPress

    End Sub
    Private Sub TxtCode_Validating(sender As Object, e As CancelEventArgs)
        e.Cancel = Not CheckCodeExist(SystemIcons.Information.ToBitmap())
    End Sub

    Private Sub TxtCode_InvalidValue(sender As Object, e As InvalidValueExceptionEventArgs)
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub
    Private Sub Common_GridClear(Optional ByRef grVwFirmDetails As GridView = Nothing)
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me.ParentForm)

        'Clear Chked ListBox
        Dim pcontrol As Control = MyBase.Controls.Find(LcWc.Item(2649424), True).FirstOrDefault
        If Not pcontrol Is Nothing Then
            ClearCheckedListBox(pcontrol)
        End If

        If grVwFirmDetails Is Nothing Then Return
        'Disable editing on grid ,sort info clear and filter rule clear
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwFirmDetails.ClearColumnsFilter()
        grVwFirmDetails.SortInfo.Clear()

    End Sub
    ''' <summary>
    ''' Set all columns fo given grid at the best fit supporting custome code
    ''' </summary>
    ''' <param name="grv">given grid</param>
    ''' <param name="pbBestFitCols">boolean to mention whether to use best fit feature</param>
    ''' <param name="pnColIndexSummary">integer to define the summary index</param>
    ''' <param name="pbSummColBetsFit">boolean to defined the closest to best fit value</param>
    ''' <remarks></remarks>
    Private Sub SetGridFeatures(ByRef grv As DevExpress.XtraGrid.Views.Grid.GridView, _
  ByVal pbBestFitCols As Boolean, _
  ByVal pnColIndexSummary As Integer, _
  ByVal pbSummColBetsFit As Boolean)

        If grv.Columns.Count = 0 Then Return

        Dim lcEffColIndexSummary = IIf(pnColIndexSummary.Equals(-1), grv.Columns.Count - 1, pnColIndexSummary)

        If TypeOf Me Is FrmCDSLBase Or TypeOf Me Is FrmNSDLBase Then
            'This logic is only for CDSL/NSDL
            'For CDSL/NSDL the second last column is used for the summary

            If mbApplyCDSLColIndex Then lcEffColIndexSummary = grv.Columns.Count() - 2

        End If

        If pbBestFitCols Then grv.BestFitColumns()

        'If ColumnIndex is 0 or Positive then Calculate FooterPanel 
        If lcEffColIndexSummary >= 0 Then
            If pbSummColBetsFit Then
                grv.Columns(grv.Columns(lcEffColIndexSummary).ToString).BestFit()
            End If
        End If

        If moHeaderFont Is Nothing Then moHeaderFont = New Font(LcWc.Item(2653730), 7.8!, FontStyle.Bold)
        For Each loCol As GridColumn In grv.Columns
            loCol.AppearanceHeader.Font = moHeaderFont
            loCol.AppearanceHeader.Options.UseFont = True
            loCol.AppearanceHeader.Options.UseTextOptions = True
            loCol.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        Next
    End Sub
    Private Sub CheckFirmControl()
        'Declare Variable
        Dim pcontrol As Control = MyBase.Controls.Find(LcWc.Item(2649424), True).FirstOrDefault
        If Not pcontrol Is Nothing Then
            moChkSelectTools = pcontrol
        End If
    End Sub
    Private Sub ValidateSelectValueChanging(ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        'FIrst Condition to checks firm control is ENABLED or DISABLED, If ENABLED then only process
        If Not IsInAddOrEditMode() Then Return

        Dim loGrv As GridView = Me.grVWAllData
        Dim lnRowHandle As Integer = loGrv.FocusedRowHandle

        If lnRowHandle < 0 Then Return
        RepSelectValueChanging(e)
        If e.Cancel Then Return

        'SE condition to check the current value, then exit Validating event, else proceed
        If loGrv.GetRowCellValue(lnRowHandle, "Select").Equals(LcWc.Item(38878)) Then Return
        'TE condition to checks all control's Check value IS FALSE, then update tag's value and exit Validating event
        'This condition is must todo,so as to avoid all controls as UNCHECKED state on UI
        If FirmCount(Me.grVWAllData, "Select") = 1 Then
            Dim lcTooltipText As String = String.Empty
            If TypeOf Me Is FrmLdBase Then
                lcTooltipText = LcWc.Item(2289349)
            ElseIf TypeOf Me Is FrmCDSLBase Or TypeOf Me Is FrmNSDLBase Then
                lcTooltipText = LcWc.Item(2195782)
            End If
            'ShowToolTip accross the grid column chked
            moCcmTooltip.ShowToolTip(lcTooltipText, loGrv, lnRowHandle, loGrv.Columns("Select"), Nothing)

            'Show Message on StatusBar
            itemStatusLbl.Visibility = BarItemVisibility.Always
            StatusLblCaption = lcTooltipText
            e.Cancel = True
        End If
    End Sub
    Private Sub ShowHideVScrollBar()

        Dim gvi As GridViewInfo = CType(grVWAllData.GetViewInfo(), GridViewInfo)
        If gvi.VScrollBarPresence.Equals(ScrollBarPresence.Visible) Then
            BarButtonItem1.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem1.Visibility = BarItemVisibility.Never
        End If
    End Sub
    Public Function ChkContainFirm(ByVal pValue As Object, ByVal pChkComboEdit As DevExpress.XtraEditors.CheckedComboBoxEdit)
        Dim loItem = pChkComboEdit.Properties.Items.Where(Function(loItemIter) CType(loItemIter, CheckedListBoxItem).Value.Equals(pValue)).FirstOrDefault

        If (loItem Is Nothing) Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' overwrite Ccontrol box value only true when override condition is to check uncommon type value
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckCodeExist(Optional ByVal pImgToolTip As Bitmap = Nothing) As Boolean
        'condition to check if use is in add mode and code control is not null, then proceed with validation.
        If Not mCucat.Equals(LcWc.Item(2201158)) Then Return True
        If TxtCode Is Nothing Then Return True
        If moCodeExistStruct.CodeColumnName.Equals(String.Empty) Then Return True
        If TxtCode.Text.Trim.Equals(String.Empty) Then Return True
        Dim loDt As DataTable
        Dim lcQuery As String = String.Empty
        lcQuery = LcWc.Item(2201073) + moCodeExistStruct.CodeColumnName + LcWc.Item(1178386) + moCodeExistStruct.TableName + LcWc.Item(2652286) + moCodeExistStruct.CodeColumnName + LcWc.Item(2201161) + TxtCode.Text.Replace("'", "''") + LcWc.Item(2201200)
        If DatabaseType = LcWc.Item(154702) Then
            QueryToken = CStr(Rnd())
            lcQuery = lcQuery + LcWc.Item(38018) + QueryToken
            Logger.WriteLog(LogCategory.Debug, LcWc.Item(38023) + lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, LcWc.Item(38056))
            Logger.WriteLog(LogCategory.Debug, LcWc.Item(38089) + lcQuery)
        End If
        loDt = ExecuteDataTable(lcQuery, DatabaseType)
        'To change ToolTip image on override property 
        If pImgToolTip Is Nothing Then
            pImgToolTip = SystemIcons.Exclamation.ToBitmap
        End If

        If Not loDt Is Nothing Then
            'Condition to check if row exist then show tool tip and return false.
            If loDt.Rows.Count > 0 Then
                moCcmTooltip.ShowToolTip(TxtCode, moCodeExistStruct.NameShown + LcWc.Item(2201204), pImgToolTip)
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Common Address  1,2,3 must be entered in series
    ''' </summary>
    ''' <param name="pcTxtAdd1"></param>
    ''' <param name="pcTxtAdd2"></param>
    ''' <param name="pcTxtAdd3"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckForAddressIndex(ByRef pcTxtAdd1 As DevExpress.XtraEditors.TextEdit, ByRef pcTxtAdd2 As DevExpress.XtraEditors.TextEdit, ByRef pcTxtAdd3 As DevExpress.XtraEditors.TextEdit) As Boolean
        'condition to check add2 or add3 not null and add1 null
        If Not pcTxtAdd2.Text.Trim.Equals(String.Empty) Or Not pcTxtAdd3.Text.Trim.Equals(String.Empty) Then
            If pcTxtAdd1.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(pcTxtAdd1, LcWc.Item(1092602), SystemIcons.Exclamation.ToBitmap())
                Return False
            End If
        End If
        'condition to chec add3 not null and add2 null
        If Not pcTxtAdd3.Text.Trim.Equals(String.Empty) Then
            If pcTxtAdd2.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(pcTxtAdd2, LcWc.Item(1093275), SystemIcons.Exclamation.ToBitmap())
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Find out difference between two table's data
    ''' </summary>
    ''' <param name="poDtFirst"></param>
    ''' <param name="poDtSecond"></param>
    ''' <param name="pnDiffTable">Merge table or Diff table </param>
    ''' <param name="pbReturnOnlyOneRow"></param>
    ''' <returns>Data row of New table</returns>
    ''' <remarks>First time Add primary Key of poDtFirst is more authorized then poDtSecond</remarks>
    Public Function FindDataTableDiff(Optional ByRef poDtFirst As DataTable = Nothing, Optional ByRef poDtSecond As DataTable = Nothing,
                                      Optional ByVal pnDiffTable As Integer = 2,
                                      Optional ByVal pbReturnOnlyOneRow As Boolean = True) As DataRow

        'Check poNavDtPrev AND poNavDtCurrent is Nothing OR Not
        If poDtFirst Is Nothing Or poDtSecond Is Nothing Then Return Nothing
        If Not (pnDiffTable = 1 OrElse pnDiffTable = 2) Then Return Nothing

        Dim loDTReader As DataTableReader = Nothing
        Dim loDtDiffTable As DataTable = Nothing

        Try
            'Using DataTable Load Mode - Upsert, Difference record was added in poNavDtPrev 
            'So, have to change DataRowState from Current to ADDED
            If pnDiffTable = 2 Then
                If LoginType = LoginTypes.Firm Then
                    For Each lodr As DataRow In poDtSecond.Rows
                        lodr.SetAdded()
                    Next
                End If

                poDtFirst.AcceptChanges()
                'To remove ambiguous behaviour accour due to first time add condition

                poDtFirst.Merge(poDtSecond, False)
                loDtDiffTable = poDtFirst.GetChanges(DataRowState.Added)
            Else
                loDTReader = New DataTableReader(poDtFirst)
                poDtSecond.Load(loDTReader, LoadOption.Upsert)
                loDtDiffTable = poDtSecond.GetChanges(DataRowState.Added)
            End If
            If pbReturnOnlyOneRow Then
                If loDtDiffTable Is Nothing Then Return Nothing
                Return loDtDiffTable.Rows(0)
            End If


        Finally
            loDTReader = Nothing
            loDtDiffTable = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Pincode Should be 6 digit
    ''' </summary>
    ''' <param name="poTxtPinCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PinCodeValidation(ByVal poTxtPinCode As DevExpress.XtraEditors.TextEdit) As Boolean

        If poTxtPinCode.Text.Length = 0 Then Return True

        If poTxtPinCode.Text.Length < 6 Then
            moCcmTooltip.ShowToolTip(poTxtPinCode, LcWc.Item(1093306), SystemIcons.Exclamation.ToBitmap())
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' To enable or disable Grid VWALLdata
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FocusEnableDisable() As Boolean
        If mCucat <> LcWc.Item(2201158) AndAlso mCucat <> LcWc.Item(2262102) Then

            grVWAllData.OptionsSelection.EnableAppearanceFocusedRow = True
            FocusGrvAllDataRow = True
            Return True
        Else

            StatusLblCaption = LcWc.Item(2973478)
            grVWAllData.OptionsSelection.EnableAppearanceFocusedRow = False
            FocusGrvAllDataRow = False
            Return False

        End If
    End Function

    Private Function ActiveControlIsLayoutControl() As Boolean

        'Atstart, active control may not be LayoutControl
        If Me.ActiveControl Is Nothing Then Return False
        Dim lcAcbtiveCtrlName As String = Me.ActiveControl.GetType.FullName
        If Not lcAcbtiveCtrlName.Equals(LcWc.Item(2196021)) Then Return False

        'ActiveControl of LayoutControl may not be Textbox
        If TryCast(Me.ActiveControl, LayoutControl).ActiveControl Is Nothing Then Return False
        lcAcbtiveCtrlName = TryCast(Me.ActiveControl, LayoutControl).ActiveControl.GetType.FullName

        If Not lcAcbtiveCtrlName.Equals(LcWc.Item(2196067)) Then Return False

        Return True

    End Function
    ''' <summary>
    ''' Checks Any Textbox device on form Grv find textbox
    ''' </summary>
    ''' <param name="pTextbox">textbox object to get which cntrol device has been selected</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsTextBoxMaskBoxDevice(Optional ByRef pTextbox As Object = Nothing) As Boolean

        'Test World Of LayoutControl Or Not
        If Not ActiveControlIsLayoutControl() Then Return False

        Dim lcTxt As Control = TryCast(TryCast(Me.ActiveControl, LayoutControl).ActiveControl, TextBoxMaskBox).Parent
        If Not lcTxt.Name.ToUpper.StartsWith(LcWc.Item(2137875)) Then Return False

        'Setting contrl value
        If pTextbox Is Nothing Then pTextbox = lcTxt
        Return True
    End Function
    ''' <summary>
    ''' Finds textbox on form
    ''' </summary>
    ''' <param name="pTextbox">textbox object to get which cntrol device has been selected</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsTextBox(Optional ByRef pTextbox As Object = Nothing) As Boolean

        'Test World Of LayoutControl Or Not
        If Not ActiveControlIsLayoutControl() Then Return False

        Dim lcTxt As Control = TryCast(TryCast(Me.ActiveControl, LayoutControl).ActiveControl, TextBoxMaskBox).Parent
        If Not lcTxt.Name.ToUpper.StartsWith(LcWc.Item(2658185)) Then Return False

        'Setting contrl value
        If pTextbox Is Nothing Then pTextbox = lcTxt
        Return True
    End Function
    Private Function FindDiffrenceDataOfDT(Optional ByRef pNavDtPrev As DataTable = Nothing, Optional ByRef pNavDtCurrent As DataTable = Nothing) As Integer
        Dim lodrDiff As DataRow

        'To Find Difference record
        lodrDiff = FindDataTableDiff(pNavDtPrev, pNavDtCurrent, 2)
        If lodrDiff Is Nothing Then Return 0

        Dim loObjarr(lodrDiff.ItemArray.Count - 1) As Object

        For lnCount As Integer = 0 To lodrDiff.ItemArray.Count - 1
            loObjarr(lnCount) = lodrDiff.ItemArray(lnCount)
        Next

        Dim loDrOfCurentData As DataRow = pNavDtCurrent.Rows.Find(loObjarr)
        'Find And Return Index position of Difference row from poNavDtCurrent
        Return pNavDtCurrent.Rows.IndexOf(loDrOfCurentData)
    End Function

#End Region

End Class
