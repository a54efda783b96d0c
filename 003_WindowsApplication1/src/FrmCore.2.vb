' Provides the shared base behaviour for the application's data-entry forms, driven by the mode
' string mCucat: "I" and "U" count as add and edit, "D" and "DF" count as delete, and "R" is set
' after an operation completes or the form is cleared. The constructor shows a wait form, and
' FrmCore_Shown wires the control handlers, fills the all-data grid through the overridable
' GetDisplayQuery and GetOrderBy, and then hides the wait form. Key presses go through number,
' address and paste checks, chosen by the prefix of the focused editor's name, and Esc clears the
' form through ClearForm. Derived forms fill in the overridable hooks and call helpers such as
' FocusProperRow_GrvAlldata, SetNavigatorPostion and CommonAfterOperation. Option Compare Text
' makes the = and late-bound comparisons below case-insensitive, while the .Equals calls remain
' case-sensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FrmCore

    ''' <summary>
    ''' Set by AddHandlerChkFirmCombo when FrmCore_Shown finds a control named "chkCboEditFirmNo";
    ''' while it stays Nothing, AddHandler_Core attaches no KeyDown handler to it.
    ''' </summary>
    Private CheckedComboFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
    ''' <summary>
    ''' True only while FrmCore_Shown runs the first GetAllData.
    ''' </summary>
    Private IsDataLoading As Boolean = False

    ' Joined from the other FrmCore version (FrmCore.vb): the fields, the event and the grid handler this
    ' version uses.
    Public moCcmValidation As clsValidate = Nothing
    Public moCcmTooltip As CCMToolTipCtrl = Nothing
    Public moClsControlInfo As ClsControlInfo = Nothing
    ''' <summary>
    ''' Supplies the table, the column and the display name for CheckCodeExist; an empty
    ''' CodeColumnName turns that check off.
    ''' </summary>
    Public moCodeExistStruct As CodeExistStructure = Nothing
    ''' <summary>
    ''' Mode code read by ClearForm, the grid mouse handler, CheckCodeExist and the Is...Mode
    ''' properties; CommonAfterOperation and ClearForm set it back to "R".
    ''' </summary>
    Public mCucat As String = String.Empty
    ''' <summary>
    ''' Created empty in OnInitialise; FindIndex searches it, so it must hold the displayed records
    ''' before FindIndex is called.
    ''' </summary>
    Public moDataTable As System.Data.DataTable = Nothing
    Public moNavDataTable As System.Data.DataTable = Nothing
    ''' <summary>
    ''' While True, grVWAllData_FocusedRowChanged returns at once without notifying the derived
    ''' form.
    ''' </summary>
    Private mbRefreshAllDataGrid As Boolean = False
    ''' <summary>
    ''' Must be assigned before the form is shown, because AddHandler_Core wires its key, Validating
    ''' and InvalidValue handlers only during FrmCore_Shown.
    ''' </summary>
    Public TxtCode As DevExpress.XtraEditors.TextEdit = Nothing
    Public TxtName As DevExpress.XtraEditors.TextEdit = Nothing
    Public RepChkEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = Nothing
    ''' <summary>
    ''' Passed through to ValidateSpecialChars in CodeAndName_KeyPress.
    ''' </summary>
    Public mbTreatCharAsValid As Boolean = False
    ''' <summary>
    ''' When True, ApplyColumnFeatures on FrmCDSLBase and FrmNSDLBase forms best-fits the
    ''' second-to-last column instead of the requested one.
    ''' </summary>
    Public mbApplyCDSLColIndex As Boolean = True
    ''' <summary>
    ''' Written by SetNavigatorPostion: the new row's index after an insert, or the navigator
    ''' position during an edit.
    ''' </summary>
    Public mnPosition As Integer = 0
    Public IsExiting As Boolean

    ''' <summary>
    ''' Raised by ClearForm after the controls are cleared and before FillDNFillDisplay runs.
    ''' </summary>
    Public Event FormCleared()

    ''' <summary>
    ''' Ignores negative row handles and rows without a DataRow. It detaches the navigator's
    ''' PositionChanged handler while the derived FocusRowChanged runs, so that any navigator move
    ''' made there does not call DNFillDisplay_PositionChanged back.
    ''' </summary>
    Sub grVWAllData_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        If mbRefreshAllDataGrid Then Exit Sub
        If e.FocusedRowHandle < 0 Then Exit Sub
        If grVWAllData.GetFocusedDataRow Is Nothing Then Exit Sub
        RemoveHandler mnuBarAutomate.DNFillDisplay.PositionChanged, AddressOf mnuBarAutomate.DNFillDisplay_PositionChanged
        FocusRowChanged(e)
        AddHandler mnuBarAutomate.DNFillDisplay.PositionChanged, AddressOf mnuBarAutomate.DNFillDisplay_PositionChanged
    End Sub

    ''' <summary>
    ''' The wait form is raised before InitializeComponent so that it covers designer setup, and
    ''' FrmCore_Shown lowers it. OnInitialise must run after InitializeComponent because the helpers
    ''' it creates are used by the control handlers.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()

    End Sub
    ''' <summary>
    ''' Because tmLblClear_Tick clears the caption through this setter, the timer is re-enabled
    ''' there, and the tick handler has to disable it afterwards.
    ''' </summary>
    Public Property StatusLblCaption As String
        Set(ByVal value As String)
            tmLblClear.Enabled = True   'If clear timer Enable then it will Disable and Start again 
            itemStatusLbl.Caption = value
        End Set
        Get
            Return itemStatusLbl.Caption
        End Get
    End Property
    ''' <summary>
    ''' The extra characters that CodeAndName_KeyPress accepts in the code and name boxes, according
    ''' to mbTreatCharAsValid.
    ''' </summary>
    Public mcSpecialChars As String = "!@#$%^&*()+=,<>/?'"";:[]{}|\`~"
    ''' <summary>
    ''' Shared, so a single Font object serves the column headers of every form instance.
    ''' </summary>
    Private Shared ReadOnly moHeaderFont As New Font("Bookman Old Style", 7.8, FontStyle.Bold)
#Region " All Base Data Property & Procedure "
    ''' <summary>
    ''' Unchecks every item, then clears the text so the edit box no longer shows the old selection.
    ''' </summary>
    Public Sub ClearCheckedListBox(ByVal chkLstBox As DevExpress.XtraEditors.CheckedComboBoxEdit)
        For Each item In chkLstBox.Properties.Items
            item.CheckState = CheckState.Unchecked
        Next
        chkLstBox.Refresh()
        chkLstBox.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Takes the first row returned by the DataTable.Select filter and finds its position in
    ''' moDataTable.Rows. It passes that index to DisplayRecord through late binding, so the runtime
    ''' form must define DisplayRecord. When no row matches, nothing is displayed and the navigator
    ''' flag is left unchanged.
    ''' </summary>
    Public Sub FindIndex(ByVal pcRowFilter As String, Optional ByVal pFirmNo As String = Nothing, Optional ByVal pBSelect As Boolean = True, Optional pbFirePosChange As Boolean = True)


        Dim lnRowIndex As Integer
        Dim loDataRow() As DataRow

        loDataRow = moDataTable.Select(pcRowFilter)


        If loDataRow.Count > 0 Then
            lnRowIndex = moDataTable.Rows.IndexOf(loDataRow(0))
            ' Tells the navigator automation whether the position change caused by DisplayRecord
            ' should fire its own handling.
            mnuBarAutomate.mbFirePosChanged = pbFirePosChange
            CObj(Me).DisplayRecord(lnRowIndex, pFirmNo)
        End If

        loDataRow = Nothing

    End Sub

    ''' <summary>
    ''' A hidden grid is never queried. The base GetDisplayQuery and GetOrderBy return empty
    ''' strings, so a derived form must override them to supply the SQL; sequence 3 is the one used
    ''' for the all-data grid.
    ''' </summary>
    Public Overridable Sub GetAllData()

        'Previously lngrVwAllData.visible was used.

        If grConAllData.Visible = False Then Exit Sub

        ' Detaching the old source first means the grid does not show the previous data while the
        ' new query runs.
        grConAllData.DataSource = Nothing
        Dim lcQuery As String
        lcQuery = GetDisplayQuery(3) & GetOrderBy()
        Dim dt As DataTable = GetDataTable(lcQuery)
        grConAllData.DataSource = dt

        SetGridFeatures_Base(grVWAllData)
    End Sub

    ''' <summary>
    ''' Runs after a save-type operation. It clears the controls, the firm combo and the detail grid
    ''' state, resets the toolbar and editing, reloads the grid and then the navigator, and finally
    ''' returns the mode to "R".
    ''' </summary>
    Public Overridable Sub CommonAfterOperation(ByRef grVwFirmDetails As GridView)
        CommonAfterOperation_Common(grVwFirmDetails)
        mnuBarAutomate.moLDToolBar.LD_EnableDisableToolBar(mnuBarAutomate.brMainMenu, "Save")
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, False)
        mnuBarAutomate.DNFillDisplay.Enabled = True
        Me.FocusGrvAllDataRow = True
        GetAllData()
        FillDNFillDisplay()
        mCucat = "R"
    End Sub

    ''' <summary>
    ''' Acts only in modes "I", "U" or "DF" and only on Escape, and asks for confirmation first;
    ''' answering No leaves both the form and the mode unchanged.
    ''' </summary>
    Public Overridable Sub ClearForm(ByVal e As KeyEventArgs, ByRef grVwFirmDetails As GridView)
        If Not (mCucat = "I" Or mCucat = "U" Or mCucat = "DF") Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then

            If ZensatroShowMessage("Clear Form Details ? ", , MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = DialogResult.No Then Exit Sub
            ' The wait form is lowered after the Try block on both paths, because CatchOperations
            ' handles the exception instead of rethrowing it.
            WaitForm.Instance("Loading...") = True
            Try
                ' Leaving delete-firm mode also resets the pending delete-firm type, so that a
                ' later delete starts from Unknown.
                If mCucat = "DF" Then
                    mnuBarAutomate.DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.[Unknown]
                End If
                mCucat = "R"
                '------------------Added for handling esc key press while yes/no message box-------------------
                If TypeOf e Is CcmKeyEventArgs Then CType(e, CcmKeyEventArgs).mbClearYes = True
                mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, False)
                ' FrmCore_KeyDown passes Nothing here, so the detail grid is only locked when a
                ' derived form supplies it.
                If Not grVwFirmDetails Is Nothing Then grVwFirmDetails.OptionsBehavior.Editable = False
                mnuBarAutomate.DNFillDisplay.Enabled = True

                Me.FocusGrvAllDataRow = True

                moCcmValidation.EnableMenu(mnuBarAutomate.brMainMenu, True, "Save", False)

                RaiseEvent FormCleared()
                FillDNFillDisplay()
                StatusLblCaption = String.Empty
            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
            WaitForm.Instance("Loading...") = False
        End If
    End Sub

    ''' <summary>
    ''' Hook for derived forms; called while the navigator's PositionChanged handler is detached.
    ''' </summary>
    Public Overridable Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)

    End Sub

    ''' <summary>
    ''' Hook that derived forms override to reload the navigator; it is called after the grid
    ''' reloads and after a clear.
    ''' </summary>
    Public Overridable Sub FillDNFillDisplay()

    End Sub

    ''' <summary>
    ''' Hook called from OnRepSelectEditValueChanging before the one-selection rule; setting
    ''' e.Cancel here stops the change.
    ''' </summary>
    Public Overridable Sub RepSelectValueChanging(ByVal e As ChangingEventArgs)

    End Sub

    ''' <summary>
    ''' Base returns no query; GetAllData asks for sequence 3.
    ''' </summary>
    Public Overridable Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return String.Empty
    End Function

    Public Overridable Function GetOrderBy() As String
        Return String.Empty
    End Function
#End Region

#Region " Controls Events "
    ''' <summary>
    ''' Both checks run on every key press, but each acts only when the focused editor's name has
    ''' its own prefix ("N" or "CTXTADD").
    ''' </summary>
    Private Sub FrmCore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'Validations for numbers & address.
        NumberValidation(e)
        AddressValidation(e)
    End Sub
    ''' <summary>
    ''' Wraps the key in CcmKeyEventArgs and passes no detail grid; ClearForm ignores every key
    ''' except Escape. The paste check runs afterwards on the original arguments.
    ''' </summary>
    Private Sub FrmCore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Clear Form On press of Esc key
        Try
            Dim lcKeyEventArgsClass As CcmKeyEventArgs
            lcKeyEventArgsClass = New CcmKeyEventArgs(e.KeyCode)
            ClearForm(lcKeyEventArgsClass, Nothing)

            'On Ctrl + V Disabling function.
            DisableCopy(e)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub tmLblClear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmLblClear.Tick
        ' The caption is reset before Enabled is set to False, because the setter turns the timer
        ' back on.
        StatusLblCaption = String.Empty
        itemStatusLbl.Visibility = BarItemVisibility.Never
        tmLblClear.Enabled = False
    End Sub
    ''' <summary>
    ''' In add or edit mode the click is marked handled, so the grid does not move focus away from
    ''' the record being entered. The .Equals checks here are case-sensitive.
    ''' </summary>
    Private Sub grVWAllData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grVWAllData.MouseDown

        If mCucat.Equals("I") OrElse mCucat.Equals("U") Then
            Me.StatusLblCaption = " DataGrid Disable - Form in Add or Edit mode. "
            Dim lcAMouseArgs As DevExpress.Utils.DXMouseEventArgs
            lcAMouseArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
            lcAMouseArgs.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' The firm combo is looked up before AddHandler_Core runs, so its KeyDown handler can be wired
    ''' there. When the grid is hidden, the wait form is lowered and no data is loaded.
    ''' </summary>
    Private Sub FrmCore_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim loACDSLBase As ClsMemoryRelease

        'Find Chk Combo Control and Add Handler 
        AddHandlerChkFirmCombo()

        AddHandler_Core()

        ' IIf returns Object, so the chosen BarItemVisibility is converted back on assignment.
        itemRowCntGrvAllData.Visibility = IIf(grConAllData.Visible = True, BarItemVisibility.Always, BarItemVisibility.Never)

        'Found when cdsl enable=1 and loading frmCDSLBase crashes at trace
        'if you have disabled CDSL /NSDL In HO, then don't try to access the grid, Its taking time w.r.to the RemotingServer and WCF server running 
        'On the same Server and HO_Backend database.
        If grConAllData.Visible = False Then
            WaitForm.Instance("Loading...") = False
            Exit Sub
        End If

        IsDataLoading = True
        ' Viewing all data while loading frmCDSLBase
        GetAllData()
        IsDataLoading = False

        loACDSLBase = New ClsMemoryRelease

        loACDSLBase = Nothing
        WaitForm.Instance("Loading...") = False
    End Sub

    Private Sub chkCboEditFirmNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Space opens the checked combo's dropdown.
        If e.KeyCode.Equals(Keys.Space) Then TryCast(sender, DevExpress.XtraEditors.CheckedComboBoxEdit).ShowPopup()

    End Sub
    Private Sub grVWAllData_RowCountChanged(sender As Object, e As EventArgs) Handles grVWAllData.RowCountChanged

        ' Format n0 adds group separators and no decimals according to the current culture, e.g.
        ' 12345 rows becomes "Total Rows : 12,345 " in an English culture.
        itemRowCntGrvAllData.Caption = String.Format("Total Rows : {0:n0} ", grVWAllData.RowCount)
    End Sub
    ''' <summary>
    ''' Runs for every painted cell, so the scrollbar-dependent button visibility follows scrolling
    ''' and resizing.
    ''' </summary>
    Private Sub grVWAllData_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grVWAllData.CustomDrawCell
        AdjustLocationRwCnt()
    End Sub
    Private Sub FrmCore_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Posts the check editor's value and commits the row straight away, so FirmCount and the grid
    ''' data see the new Select value without waiting for the focus to leave the row. The form must
    ''' expose grVwFirmDetails, because it is reached through late binding.
    ''' </summary>
    Public Sub RepChkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CObj(Me).grVwFirmDetails.PostEditor()
        CObj(Me).grVwFirmDetails.UpdateCurrentRow()

    End Sub

    Public Sub RepChkSelect_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        OnRepSelectEditValueChanging(e)
    End Sub

    Public Sub CodeAndName_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' A key is rejected only when it fails all three checks: character, number, and the
        ' mcSpecialChars list.
        If ((moCcmValidation.ValidateCharacter(e, False, False) = False AndAlso moCcmValidation.ValidateNumber(e, False, False) = False) AndAlso Not moCcmValidation.ValidateSpecialChars(e, mcSpecialChars, False, mbTreatCharAsValid)) Then
            moCcmTooltip.ShowToolTip(sender, "Not a Valid Character.",, DevExpress.Utils.ToolTipLocation.TopRight)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Handling Entitled Grids"

    ''' <summary>
    ''' Applies the shared grid settings, a footer font and the column fitting and header styling in
    ''' ApplyColumnFeatures; by default the summary column is the last one.
    ''' </summary>
    Public Sub SetGridFeatures_Base(ByVal grv As GridView, Optional ByVal pbBestFitCols As Boolean = True,
                                    Optional ByVal pnColIndexSummary As Integer = -1, Optional ByVal pbSummColBetsFit As Boolean = True)

        Call SetGridFeatures(grv)
        grv.Appearance.FooterPanel.Font = New Font("Bookman Old Style", 7.8)
        ApplyColumnFeatures(grv, pbBestFitCols, pnColIndexSummary, pbSummColBetsFit)

    End Sub

    ''' <summary>
    ''' Finds the first row whose field matches the code, optionally also matching a second field
    ''' and the FirmNumber column, then focuses it and scrolls it to the top. The late-bound =
    ''' comparisons follow Option Compare Text, so "ab" matches "AB".
    ''' </summary>
    Public Sub FocusProperRow_GrvAlldata(ByVal pcFieldName As String, ByVal pcCode As String, Optional ByVal lcFirmNo As String = Nothing,
                                         Optional ByVal pcFieldName1 As String = Nothing, Optional ByVal pcCode1 As String = Nothing)

        Dim rowindex As Integer
        Dim dt As DataTable
        Dim resultRow As DataRow

        'Changes made on 13/01/2015  due to object refernce  error on trace
        'As by first approach if value is not in grid couldn't catch the error
        If Not Me.grConAllData.Visible Then Exit Sub
        If grVWAllData.DataSource Is Nothing Then Exit Sub
        ' The grid source is expected to be a DataView, as produced by binding a DataTable in
        ' GetAllData.
        dt = TryCast(Me.grVWAllData.DataSource, DataView).Table

        If lcFirmNo Is Nothing Then
            If pcFieldName1 Is Nothing Then
                resultRow = dt.AsEnumerable.Where(Function(row) row(pcFieldName) = pcCode).FirstOrDefault
            Else
                resultRow = (From rowsrc As DataRow In dt.Rows Where (rowsrc(pcFieldName) = pcCode And rowsrc(pcFieldName1) = pcCode1) Select rowsrc).FirstOrDefault()
            End If
        Else
            If pcFieldName1 Is Nothing Then
                resultRow = (From rowsrc As DataRow In dt.Rows Where (rowsrc(pcFieldName) = pcCode And rowsrc("FirmNumber") = lcFirmNo) Select rowsrc).FirstOrDefault()
            Else
                resultRow = (From rowsrc As DataRow In dt.Rows Where (rowsrc(pcFieldName) = pcCode And rowsrc(pcFieldName1) = pcCode1 And rowsrc("FirmNumber") = lcFirmNo) Select rowsrc).FirstOrDefault()
            End If

        End If
        ' The focus handler is detached so that moving the focus here does not run FocusRowChanged
        ' in the derived form.
        RemoveHandler CType(grVWAllData, ColumnView).FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged
        ' GetRowHandle converts the table index into the view's handle, and the two differ when
        ' the view is sorted or filtered.
        rowindex = CType(grVWAllData, ColumnView).GetRowHandle(dt.Rows.IndexOf(resultRow))
        CType(grVWAllData, ColumnView).FocusedRowHandle = rowindex
        grVWAllData.TopRowIndex = CType(grVWAllData, ColumnView).FocusedRowHandle
        AddHandler CType(grVWAllData, ColumnView).FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged
        dt.Dispose()
        dt = Nothing
    End Sub


    ''' <summary>
    ''' Only runs in add or edit mode; the position stays 0 when an inserted row cannot be found.
    ''' </summary>
    Public Sub SetNavigatorPostion(Optional ByRef poDtPrev As DataTable = Nothing, Optional ByRef poDtCurrent As DataTable = Nothing)

        'this method is to apply after populating ds and dt and loading operation.
        ' it will determined the current as well as start, end rows for the navigator 

        If Not IsInAddOrEditMode Then Exit Sub

        mnPosition = 0
        If mCucat.Equals("I") Then
            ' After an insert, the new row is located by comparing the tables before and after the
            ' reload.
            mnPosition = FindNewRowIndex(poDtPrev, poDtCurrent)

        ElseIf mCucat.Equals("U") Then
            mnPosition = mnuBarAutomate.DNFillDisplay.Position
        End If

    End Sub

#End Region

#Region " Private Function & Procedures "

    ''' <summary>
    ''' Creates the helper objects that the handlers rely on; it runs once from the constructor.
    ''' </summary>
    Private Sub OnInitialise()
        moCcmValidation = New clsValidate
        moCcmTooltip = New CCMToolTipCtrl
        moClsControlInfo = New ClsControlInfo
        moCodeExistStruct = New CodeExistStructure
        moDataTable = New DataTable()
    End Sub

    Private Sub NumberValidation(ByVal e As KeyPressEventArgs)

        ' Escape is let through unchanged so the form's clear handling can see it.
        If (e.KeyChar.Equals(Convert.ToChar(Keys.Escape))) Then Exit Sub

        Dim loActiveEdit As TextEdit

        'IsNumberCntrl is True for controls having Name Starts with N
        If EligibleForNumberValidation(loActiveEdit) = False Then Exit Sub

        ' When the number check fails, the character is swallowed and the tooltip is anchored at
        ' that editor.
        Dim lbTillValid As Boolean = moCcmValidation.ValidateNumber(e, False, True)

        If lbTillValid = False Then

            'Do not process the Number's -- in Number Control
            e.Handled = True

            moCcmTooltip.ShowToolTip(loActiveEdit, "Only Numbers Allowed.",, DevExpress.Utils.ToolTipLocation.TopRight)

        End If

    End Sub

    Private Sub AddressValidation(ByVal e As KeyPressEventArgs)
        If (e.KeyChar.Equals(Convert.ToChar(Keys.Escape))) Then Exit Sub

        Dim lotxtEdit As TextEdit
        ' Applies only to editors whose names start with "CTXTADD" in any letter case, e.g.
        ' "ctxtAdd1".
        If EligibleForAddressValidation(lotxtEdit) = False Then Exit Sub

        If moCcmValidation.ValidateAddress(e, False) = False Then
            'Do not process the Number's -- in Number Control
            e.Handled = True

            moCcmTooltip.ShowToolTip(lotxtEdit, " Allowed special characters are -.,/() ",, DevExpress.Utils.ToolTipLocation.TopRight)

        End If
    End Sub


    ''' <summary>
    ''' This function is used to disable Copy and Paste functionality
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DisableCopy(ByVal e As KeyEventArgs)
        ' Only in number editors, a Ctrl+V or Shift+Insert paste is allowed only when the trimmed
        ' clipboard text is all digits. For example " 123 " passes while "12 34" is blocked, and
        ' an empty clipboard passes because All is True for an empty sequence. Because Modifiers
        ' must equal the key exactly, Ctrl+Shift+V is not checked.
        Dim llvalue As Boolean

        'Ctrl + V / Shift + Insert
        If e.KeyCode.Equals(Keys.Escape) Then Exit Sub
        If EligibleForNumberValidation() = False Then Exit Sub

        If ((e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control) OrElse
                    (e.KeyCode = Keys.Insert AndAlso e.Modifiers = Keys.Shift)) Then

            ' Checking the Data to be pasted is digit or not.
            llvalue = Clipboard.GetText().Trim().All(Function(c) Char.IsDigit(c))

            e.Handled = Not llvalue
            e.SuppressKeyPress = Not llvalue
        End If
    End Sub

    ''' <summary>
    ''' Attaches each handler once at Shown, skipping any optional control that is Nothing. Calling
    ''' it again without RemoveHandler_Core first would make every handler run twice.
    ''' </summary>
    Private Sub AddHandler_Core()

        ' Attached here rather than through Handles so that FocusProperRow_GrvAlldata can detach
        ' it and reattach it.
        AddHandler CType(grVWAllData, ColumnView).FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged

        If Not RepChkEdit Is Nothing Then
            AddHandler RepChkEdit.CheckedChanged, AddressOf RepChkSelect_CheckedChanged
        End If

        If Not RepChkEdit Is Nothing Then
            AddHandler RepChkEdit.EditValueChanging, AddressOf RepChkSelect_EditValueChanging
        End If

        If Not CheckedComboFirmNo Is Nothing Then
            AddHandler CheckedComboFirmNo.KeyDown, AddressOf chkCboEditFirmNo_KeyDown
        End If

        If Not TxtCode Is Nothing Then
            AddHandler TxtCode.KeyPress, AddressOf CodeAndName_KeyPress
        End If

        If Not TxtCode Is Nothing Then
            AddHandler TxtCode.Validating, AddressOf ctxtCode_Validating
        End If

        If Not TxtCode Is Nothing Then
            AddHandler TxtCode.InvalidValue, AddressOf ctxtCode_InvalidValue
        End If

        If Not TxtName Is Nothing Then
            AddHandler TxtName.KeyPress, AddressOf CodeAndName_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Mirrors AddHandler_Core; removing a handler that was never attached has no effect.
    ''' </summary>
    Private Sub RemoveHandler_Core()

        RemoveHandler CType(grVWAllData, ColumnView).FocusedRowChanged, AddressOf grVWAllData_FocusedRowChanged

        If Not RepChkEdit Is Nothing Then
            RemoveHandler RepChkEdit.CheckedChanged, AddressOf RepChkSelect_CheckedChanged
        End If

        If Not RepChkEdit Is Nothing Then
            RemoveHandler RepChkEdit.EditValueChanging, AddressOf RepChkSelect_EditValueChanging
        End If

        If Not CheckedComboFirmNo Is Nothing Then
            RemoveHandler CheckedComboFirmNo.KeyDown, AddressOf chkCboEditFirmNo_KeyDown
        End If

        If Not TxtCode Is Nothing Then
            RemoveHandler TxtCode.KeyPress, AddressOf CodeAndName_KeyPress
        End If

        If Not TxtCode Is Nothing Then
            RemoveHandler TxtCode.Validating, AddressOf ctxtCode_Validating
        End If

        If Not TxtCode Is Nothing Then
            RemoveHandler TxtCode.InvalidValue, AddressOf ctxtCode_InvalidValue
        End If

        If Not TxtName Is Nothing Then
            RemoveHandler TxtName.KeyPress, AddressOf CodeAndName_KeyPress
        End If
    End Sub

    Private Sub ctxtCode_Validating(sender As Object, e As CancelEventArgs)
        ' A duplicate code cancels validation, so the focus stays in TxtCode until the code
        ' changes; the information icon is passed for the tooltip.
        e.Cancel = Not CheckCodeExist(SystemIcons.Information.ToBitmap())
    End Sub

    Private Sub ctxtCode_InvalidValue(sender As Object, e As InvalidValueExceptionEventArgs)
        ' NoAction stops the editor from showing its own error for the cancelled validation.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' The firm combo is found by name in nested containers and cleared; when a detail grid is
    ''' given, it is also made read-only and its filters and sorting are reset.
    ''' </summary>
    Private Sub CommonAfterOperation_Common(Optional ByRef grVwFirmDetails As GridView = Nothing)

        Dim lchkCboEditFirmNo As Control
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

        lchkCboEditFirmNo = Controls.Find("chkCboEditFirmNo", True).FirstOrDefault
        If Not lchkCboEditFirmNo Is Nothing Then ClearCheckedListBox(CType(lchkCboEditFirmNo, CheckedComboBoxEdit))

        If grVwFirmDetails Is Nothing Then Exit Sub
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwFirmDetails.ClearColumnsFilter()
        grVwFirmDetails.SortInfo.Clear()
    End Sub

    ''' <summary>
    ''' A summary index of -1 means the last column, and CDSL and NSDL forms use the second-to-last
    ''' instead. For example, with 5 columns -1 gives 4 and a CDSL form gives 3; with a single
    ''' column a CDSL form gets -1 and no summary best-fit is applied.
    ''' </summary>
    Private Sub ApplyColumnFeatures(ByRef pGrv As GridView, ByVal pbBestFitCols As Boolean, ByVal pnColIndexSummary As Integer, ByVal pbSummColBetsFit As Boolean)

        Dim loAGridCol As DevExpress.XtraGrid.Columns.GridColumn
        Dim lcoColIndex As Object

        If pGrv.Columns.Count = 0 Then Exit Sub

        ' IIf evaluates both branches and returns Object, so lcoColIndex is compared late-bound
        ' below.
        lcoColIndex = IIf(pnColIndexSummary.Equals(-1), pGrv.Columns.Count - 1, pnColIndexSummary)

        If (TypeOf Me Is FrmCDSLBase Or TypeOf Me Is FrmNSDLBase) AndAlso mbApplyCDSLColIndex Then
            'For CDSL Forms
            'For Case of Grid Search Button
            lcoColIndex = pGrv.Columns.Count - 2
        End If

        If pbBestFitCols Then pGrv.BestFitColumns()

        'Chech If Index is Equals or Bigger Than Column Number
        If lcoColIndex >= 0 Then

            'Autofit on summary column if pbbestfit is false
            'For LD frowarding letter
            If pbSummColBetsFit Then pGrv.Columns(pGrv.Columns.Item(lcoColIndex).FieldName.ToString).BestFit()
        End If


        ' Every header gets the shared bold font and centred text; UseFont and UseTextOptions are
        ' required for those appearance values to take effect.
        For Each loAGridCol In pGrv.Columns
            loAGridCol.AppearanceHeader.Font = moHeaderFont
            loAGridCol.AppearanceHeader.Options.UseFont = True
            loAGridCol.AppearanceHeader.Options.UseTextOptions = True
            loAGridCol.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Next

    End Sub
    Private Sub AddHandlerChkFirmCombo()
        Dim lchkCboEditFirmNo As Control

        ' Find with True searches nested containers such as layout controls.
        lchkCboEditFirmNo = Me.Controls.Find("chkCboEditFirmNo", True).FirstOrDefault
        If lchkCboEditFirmNo Is Nothing Then Exit Sub
        CheckedComboFirmNo = CType(lchkCboEditFirmNo, CheckedComboBoxEdit)

    End Sub
    ''' <summary>
    ''' Blocks unchecking the last selected firm row in add or edit mode. Checking a row (current
    ''' value "0") is always allowed. For example, with Select values "1","0","0", unchecking the
    ''' first row finds FirmCount = 1 and is cancelled.
    ''' </summary>
    Private Sub OnRepSelectEditValueChanging(ByVal e As ChangingEventArgs)

        Dim loAGrView As GridView
        Dim lnRowHandle As Integer
        Dim lcStmsg As String

        If Not IsInAddOrEditMode Then Exit Sub

        loAGrView = CObj(Me).grVwFirmDetails
        lnRowHandle = loAGrView.FocusedRowHandle
        ' Negative handles such as group rows carry no Select cell to check.
        If lnRowHandle < 0 Then Exit Sub

        'This Event is needed for Base Event 
        '(Base Event is not raising from Form to Access Cancel Property of Base Event )
        Me.RepSelectValueChanging(e)
        If e.Cancel Then Exit Sub

        ' The Equals call compares type as well as value, so the Select column has to hold the
        ' strings "0" and "1".
        If loAGrView.GetRowCellValue(lnRowHandle, "Select").Equals("0") Then Exit Sub

        'there should be atleast one empty firm in the list .. 
        If Me.FirmCount(CObj(Me).grVwFirmDetails, "Select") = 1 Then

            lcStmsg = String.Empty

            ' Forms of other types get an empty message and a cancellation is still applied.
            If TypeOf Me Is FrmLdBase Then
                lcStmsg = "Only One Firm Selection Remains."
            ElseIf TypeOf Me Is FrmCDSLBase Or TypeOf Me Is FrmNSDLBase Then
                lcStmsg = "Only One DP Id Selection Remains."
            End If

            moCcmTooltip.ShowToolTip(lcStmsg, loAGrView, lnRowHandle, loAGrView.Columns("Select"))
            itemStatusLbl.Visibility = BarItemVisibility.Always
            Me.StatusLblCaption = lcStmsg
            e.Cancel = True

            Exit Sub
        End If

    End Sub
    Private Sub AdjustLocationRwCnt()
        Dim lnViewInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo = grVWAllData.GetViewInfo
        ' BarButtonItem1 is shown only while the all-data grid has a visible vertical scrollbar.
        If lnViewInfo.VScrollBarPresence.Equals(DevExpress.XtraGrid.Views.Grid.ViewInfo.ScrollBarPresence.Visible) Then
            BarButtonItem1.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem1.Visibility = BarItemVisibility.Never
        End If
    End Sub
    ''' <summary>
    ''' Returns a Boolean typed as Object: True when any item's Value equals pValue. Equals also
    ''' compares type, so "5" does not match 5.
    ''' </summary>
    Public Function ChkContainFirm(ByVal pValue As Object, ByVal pChkComboEdit As CheckedComboBoxEdit) As Object
        Dim val As Object = (From chkitem As CheckedListBoxItem In pChkComboEdit.Properties.Items Where CType(chkitem, ListBoxItem).Value.Equals(pValue) Select chkitem).FirstOrDefault()
        If val Is Nothing Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Passes (True) unless the form is in insert mode with TxtCode, a configured code column and
    ''' non-empty text. The query compares trimmed upper-case values with single quotes doubled, so
    ''' "ab " finds "AB" and O'Neil becomes 'O''Neil'. A match shows the tooltip, using the
    ''' exclamation icon by default, and returns False.
    ''' </summary>
    Public Function CheckCodeExist(Optional ByVal pImgToolTip As Bitmap = Nothing) As Boolean

        Dim lodt As DataTable

        If Not mCucat.Equals("I") Then
            Return True
        End If

        If TxtCode Is Nothing Then
            Return True
        End If

        If moCodeExistStruct.CodeColumnName.Equals(String.Empty) Then
            Return True
        End If

        If TxtCode.Text.Trim.Equals(String.Empty) Then
            Return True
        End If

        lodt = GetDataTable("select " & moCodeExistStruct.CodeColumnName & " from " & moCodeExistStruct.TableName & " Where upper(trim(" & moCodeExistStruct.CodeColumnName & ")) = upper(trim('" & TxtCode.Text.Replace("'", "''") & "'))")
        If pImgToolTip Is Nothing Then
            pImgToolTip = System.Drawing.SystemIcons.Exclamation.ToBitmap()
        End If
        If Not lodt Is Nothing AndAlso lodt.Rows.Count > 0 Then
            moCcmTooltip.ShowToolTip(TxtCode, moCodeExistStruct.NameShown & " code already exists.", pImgToolTip)
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Address lines must be filled in order. For example, Add1 empty with Add3 filled fails on
    ''' Add1, and Add1 filled, Add2 empty and Add3 filled fails on Add2.
    ''' </summary>
    Public Function CheckForAddressIndex(ByRef pcTxtAdd1 As TextEdit, ByRef pcTxtAdd2 As TextEdit, ByRef pcTxtAdd3 As TextEdit) As Boolean
        If (Not pcTxtAdd2.Text.Trim.Equals(String.Empty) Or Not pcTxtAdd3.Text.Trim.Equals(String.Empty)) AndAlso pcTxtAdd1.Text.Trim.Equals(String.Empty) Then

            moCcmTooltip.ShowToolTip(pcTxtAdd1, " Enter Value in Address 1 field.", System.Drawing.SystemIcons.Exclamation.ToBitmap())
            Return False
        End If

        If Not pcTxtAdd3.Text.Trim.Equals(String.Empty) AndAlso pcTxtAdd2.Text.Trim.Equals(String.Empty) Then

            moCcmTooltip.ShowToolTip(pcTxtAdd2, " Enter Value in Address 2 field.", System.Drawing.SystemIcons.Exclamation.ToBitmap())
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns the first row that is new in one table compared to the other, or Nothing. Only 1 and
    ''' 2 are accepted as pnDiffTable values, and pbReturnOnlyOneRow = False also returns Nothing.
    ''' The method changes its inputs: mode 2 merges into poDtFirst, and mode 1 loads into
    ''' poDtSecond.
    ''' </summary>
    Public Function FindDataTableDiff(Optional ByRef poDtFirst As DataTable = Nothing, Optional ByRef poDtSecond As DataTable = Nothing, Optional ByVal pnDiffTable As Integer = 2, Optional ByVal pbReturnOnlyOneRow As Boolean = True) As DataRow
        ' if you pass 0 at pndifftbl then one row is returned (valid with pbreturnonlyonerow)
        ' if 1 then datatables containing different rows
        ' by default it will return one row (if more than one changes occured then it will return one)

        Dim loRowDiff As DataRow
        If poDtFirst Is Nothing Or poDtSecond Is Nothing Then
            loRowDiff = Nothing
            Exit Function
        End If

        If pnDiffTable <> 1 AndAlso pnDiffTable <> 2 Then
            loRowDiff = Nothing
            Exit Function
        End If

        Dim loDrReader As DataTableReader = Nothing
        Dim loDtDiff As DataTable = Nothing
        Dim lRow As DataRow

        Try
            If pnDiffTable = 2 Then

                ' Earlier code throws Exception "Duplicate value in Primary Key Column", 
                ' while executing Merge Code and working with scenario (CDSL bse>15, NSDL<=15, LOGIN HO)
                ' So, set RowState=Added in case of Login HO and bse>=16 AND because all the DP ids are appended after the DP Ids of narrations.
                ' If not(Login Ho and BSE>=16) then no need to set rowstate to added.
                ' Conclusion here is -- otherwise don't set row.setadded and work usually with older approach.
                If generalmodule.gLoginType = LoginType.HO Then
                    For Each lRow In poDtSecond.Rows
                        lRow.SetAdded()
                    Next
                End If
                ' AcceptChanges clears earlier states, so after Merge the only Added rows are
                ' those taken from poDtSecond. Matching uses the primary key: first {1,2} merged
                ' with second {1,2,3} leaves row 3 Added.
                poDtFirst.AcceptChanges()
                poDtFirst.Merge(poDtSecond, preservechanges:=False)
                loDtDiff = poDtFirst.GetChanges(DataRowState.Added)
            Else
                ' Upsert marks rows from poDtFirst that are absent from poDtSecond as Added.
                loDrReader = New DataTableReader(poDtFirst)
                poDtSecond.Load(loDrReader, LoadOption.Upsert)
                loDtDiff = poDtSecond.GetChanges(DataRowState.Added)
            End If

            'If pbReturnOnlyOneRow=true then the following code will executed
            If pbReturnOnlyOneRow Then
                ' GetChanges returns Nothing when no row is Added, which gives Nothing here rather
                ' than an error.
                If loDtDiff Is Nothing Then
                    loRowDiff = Nothing
                Else
                    loRowDiff = loDtDiff.Rows(0)
                End If
            End If

        Finally
            loDrReader = Nothing
            loDtDiff = Nothing
        End Try

        Return loRowDiff

    End Function

    ''' <summary>
    ''' Checks length only: an empty value passes, fewer than 6 characters such as "5600" fails with
    ''' a tooltip, and 6 or more characters pass.
    ''' </summary>
    Public Function PinCodeValidation(ByVal poTxtPinCode As DevExpress.XtraEditors.TextEdit) As Boolean
        If poTxtPinCode.Text.Length = 0 Then
            Return True
        ElseIf poTxtPinCode.Text.Length < 6 Then
            moCcmTooltip.ShowToolTip(poTxtPinCode, "Pincode Need to be Atleast 6 Digit.", System.Drawing.SystemIcons.Exclamation.ToBitmap())
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True when the grid may be used, restoring the focused-row highlight; in add or edit
    ''' mode it turns the highlight off and returns False.
    ''' </summary>
    Private Function CheckInsOrEditMode() As Boolean
        If Not (mCucat = "I" Or mCucat = "U") Then
            'Just enable the focused row appearance
            grVWAllData.OptionsSelection.EnableAppearanceFocusedRow = True
            Me.FocusGrvAllDataRow = True
            Return True
        Else
            'disable any control attempting to call grid focus event.
            'to avoid flickering .. 
            Me.StatusLblCaption = " DataGrid Disable - Form in Add or Edit mode. "

            'to avoid flickering of grid on moving to next row.
            grVWAllData.OptionsSelection.EnableAppearanceFocusedRow = False

            'Dont set the focus row in the grid, if you want to avoid the reocation of focus to the control
            Me.FocusGrvAllDataRow = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' True only when the form's active control is a LayoutControl whose own active control is a
    ''' TextBoxMaskBox, the inner text box of a DevExpress editor. Full type names are compared, so
    ''' subclasses do not match.
    ''' </summary>
    Private Function IsTextBox() As Boolean
        Dim lcKey As String
        Dim lcLayoutKey As String
        If Me.ActiveControl Is Nothing Then Return False
        lcKey = Me.ActiveControl.GetType().FullName

        If Not lcKey.Equals("DevExpress.XtraLayout.LayoutControl") Then
            Return False
        End If

        If (CType(Me.ActiveControl, LayoutControl)).ActiveControl Is Nothing Then
            Return False
        End If
        lcLayoutKey = (CType(Me.ActiveControl, LayoutControl)).ActiveControl.GetType().FullName

        If (Not lcLayoutKey.Equals("DevExpress.XtraEditors.TextBoxMaskBox")) Then
            Return False
        End If

        Return True

    End Function
    Private Function EligibleForNumberValidation(Optional ByRef ptxtEdit As Object = Nothing) As Boolean
        Dim loactivecontrol As Control

        If IsTextBox() = False Then
            Return False
        End If

        ' The mask box's parent is the TextEdit itself, whose Name decides eligibility.
        loactivecontrol = CType(CType(Me.ActiveControl, LayoutControl).ActiveControl, TextBoxMaskBox).Parent

        ' The name test ignores case, e.g. "nTxtAmount" qualifies.
        If Not loactivecontrol.Name.ToUpper.StartsWith("N") Then
            Return False
        End If

        ' The ByRef argument is filled only when the caller passed Nothing.
        If ptxtEdit Is Nothing Then
            ptxtEdit = loactivecontrol
        End If
        Return True

    End Function

    Private Function EligibleForAddressValidation(Optional ByRef ptxtEdit As Object = Nothing) As Boolean
        Dim loactivecontrol As Control


        If IsTextBox() = False Then
            Return False
        End If
        loactivecontrol = CType(CType(Me.ActiveControl, LayoutControl).ActiveControl, TextBoxMaskBox).Parent

        If Not loactivecontrol.Name.ToUpper.StartsWith("CTXTADD") Then
            Return False
        End If

        If ptxtEdit Is Nothing Then
            ptxtEdit = loactivecontrol
        End If
        Return True
    End Function
    ''' <summary>
    ''' Finds where an inserted row sits in the reloaded table. Every value of the diff row is used
    ''' as a key for Rows.Find, so poDtCurrent's primary key must span as many columns as the row
    ''' has values. A row that is not found gives IndexOf = -1.
    ''' </summary>
    Private Function FindNewRowIndex(Optional ByRef poDtPrev As DataTable = Nothing, Optional ByRef poDtCurrent As DataTable = Nothing) As Integer
        Dim loRowDiff As DataRow
        loRowDiff = FindDataTableDiff(poDtPrev, poDtCurrent)

        If loRowDiff Is Nothing Then Return 0

        Dim keyValues(loRowDiff.ItemArray.Count - 1) As Object
        Dim lnCounter As Integer
        Dim loRow As DataRow

        For lnCounter = 0 To loRowDiff.ItemArray.Count - 1
            keyValues(lnCounter) = loRowDiff.ItemArray(lnCounter)
        Next

        loRow = poDtCurrent.Rows.Find(keyValues)

        Return poDtCurrent.Rows.IndexOf(loRow)

    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' Default property counting rows whose selection column equals the string "1". For example,
    ''' Select values "1","0","1" give 2; a cell holding the integer 1 would not be counted.
    ''' </summary>
    Default Public ReadOnly Property FirmCount(ByVal pGrv As GridView, Optional ByVal pcSelColName As String = "Select") As Integer
        Get

            Dim dt As DataTable = (TryCast(pGrv.DataSource, DataView)).Table

            FirmCount = (From row In dt.Rows.Cast(Of Object)
                              Where row(pcSelColName).Equals("1")
                              Select row).Count
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing when the navigator automation has no parent form.
    ''' </summary>
    Public ReadOnly Property MenuName As String
        Get


            If mnuBarAutomate.mnuParentFrm Is Nothing Then
                Return Nothing
            Else
                Return mnuBarAutomate.mnuParentFrm.Name
            End If

        End Get
    End Property

    ''' <summary>
    ''' Cleared in add or edit mode by CheckInsOrEditMode, and set back to True by ClearForm and
    ''' CommonAfterOperation.
    ''' </summary>
    Public Property FocusGrvAllDataRow As Boolean = True

    Public ReadOnly Property IsInAddOrEditMode As Boolean
        Get
            ' Unlike the = tests in ClearForm, .Equals here is case-sensitive, so only upper-case
            ' "I" and "U" count.
            If mCucat.Equals("I") Or mCucat.Equals("U") Then Return True
            Return False
        End Get

    End Property

    Public ReadOnly Property IsInEditMode As Boolean
        Get
            If mCucat.Equals("U") Then Return True
            Return False
        End Get

    End Property

    Public ReadOnly Property IsInDeleteMode As Boolean
        Get
            ' Covers both the plain delete mode "D" and the delete-firm mode "DF" that ClearForm
            ' handles.
            If mCucat.Equals("D") Or mCucat.Equals("DF") Then Return True
            Return False
        End Get
    End Property

#End Region


End Class
