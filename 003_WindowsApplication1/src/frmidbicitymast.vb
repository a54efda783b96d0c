' Maintains city records in cms_codedetail_mast, meaning rows whose second level code is IDBICITY
' and third level code is LOCATION, each joined to a region row through its first level code. Load
' fills the shared table dtNORBENORegion and the region lookup, then shows the first record.
' Toolbar clicks raise private events whose handlers switch lcMode, enable or lock the fields, and
' send add, edit or delete requests to PRC_IDBICITY_MAST before reloading the table and grid. The
' grid, the navigator, Find and Browse all end by passing a city code to lup_data, which fills the
' fields. blnclosing gates both FormClosing and the Leave validators, and every query is encrypted
' first when ENCRYPT_DECRYPT is "E".
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Public Class frmidbicitymast
    ''' <summary>
    ''' Helper that builds the toolbar from the button names given in Load and later switches button
    ''' states by a state name such as "NEW" or "btnSave".
    ''' </summary>
    Dim ToolBar As New LDToolBar
    ''' <summary>
    ''' Holds every live city row in fillGrid's column order, with city code first. The grid is
    ''' bound to its DefaultView, so a grid data source row index is used directly as a row index
    ''' here, and several methods read Rows(i)(0) as the city code.
    ''' </summary>
    Dim dtNORBENORegion As New DataTable
    ''' <summary>
    ''' Mode letters used: "A" add, "E" edit, "D" delete, "V" after cancel or a successful save, "Q"
    ''' after a Cancel answer in Save. Field validators and the grid click guard act only on "A" and "E".
    ''' </summary>
    Dim lcMode As String
    Dim lobjCommonFun As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until PrecloseSub gets a Yes answer. While it is False, FormClosing cancels
    ''' every close and the Leave validators keep running. Setting it first stops those validators
    ''' from popping messages while the form is torn down.
    ''' </summary>
    Dim blnclosing As Boolean
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        WaitForm.Instance(WaitForm.PCPLEASEWAIT, Me) = True
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#Region "Form Related Routines..................."
    ''' <summary>
    ''' Each toolbar button is routed through one of these private events. brMainMenu_ItemClick
    ''' raises it, and a method below handles it with Handles Me.&lt;event&gt;. A new button needs a
    ''' delegate, an event, a Case and a handler.
    ''' </summary>
    Private Delegate Sub DelPubAddFunction()
    Private Delegate Sub DelPubEditFunction()
    Private Delegate Sub DelPubDeleteFunction()
    Private Delegate Sub DelpubCancelFunction()
    Private Delegate Sub DelpubSaveFunction()
    Private Delegate Sub DelPubSearchFunction()
    Private Delegate Sub DelPubFindFunction()
    Private Delegate Sub DelpubRefreshFunction()
    Private Delegate Sub DelPubPrintFunction()
    Private Delegate Sub DelpubCloseFunction()
    Private Event pubAddFunction As DelPubAddFunction
    Private Event pubEditFunction As DelPubEditFunction
    Private Event pubDeleteFunction As DelPubDeleteFunction
    Private Event pubCancelFunction As DelpubCancelFunction
    Private Event pubSaveFunction As DelpubSaveFunction
    Private Event pubSearchFunction As DelPubSearchFunction
    Private Event pubFindFunction As DelPubFindFunction
    Private Event pubRefreshFunction As DelpubRefreshFunction
    Private Event pubPrintFunction As DelPubPrintFunction
    Private Event pubCloseFunction As DelpubCloseFunction
    Private Sub frmidbicitymast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This is the only close path: any close that does not come through PrecloseSub is
        ' cancelled, including one started by the system.
        If blnclosing = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmidbicitymast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Chr(27) is the Escape key. Because Add and Edit disable btnCancel, this key is the only
        ' direct way out of an entry besides Save. The mode is set to "V" before Cancel asks for
        ' confirmation.
        If e.KeyChar = Chr(27) Then
            lcMode = "V"
            RaiseEvent pubCancelFunction()
        End If
    End Sub


    Private Sub frmidbicitymast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lobjCommonFun.LD_DisableCloseButton(Me.Handle)
        ' In the DevExpress lookup, Space becomes the key that opens and closes the region
        ' drop-down.
        leNORBENORegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        Me.Top = 0
        Me.Left = 0
        Try
            Dim lclothstr As New ArrayList
            With lclothstr
                .Add("btnSearch")
                .Add("btnAdd")
                .Add("btnEdit")
                .Add("btnDelete")
                .Add("btnCancel")
                .Add("btnSave")
                .Add("btnClose")
                .Add("btnRefresh")
            End With
            ToolBar.LD_ToolBar(Me, brMainMenu, Bar1, lclothstr)
            ' fillGrid must run first so that dtNORBENORegion has rows before the first record is
            ' looked up. With no rows, the fields stay blank and the grid is never bound.
            fillGrid()
            Fill_Resource_Data()
            If dtNORBENORegion.Rows.Count > 0 Then
                lup_data(dtNORBENORegion.Rows(0)(0).ToString)
                cal_datafill()
            End If
            ' Fields start read-only, and lcMode is still Nothing, so none of the Leave validators
            ' or the grid click guard apply until Add or Edit runs.
            lobjCommonFun.LD_EnableChange(Me, False)

            ' The loop sets the browsing toolbar state: every item except Save is enabled. Cancel
            ' and Save's Cancel answer repeat this same loop.
            Dim mnu As Object
            For Each mnu In brMainMenu.Items
                If mnu.Name = "btnSave" Then
                    mnu.enabled = False
                Else
                    mnu.enabled = True
                End If
            Next
            WaitForm.Instance(WaitForm.PCPLEASEWAIT, Nothing) = False
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region


#Region "Custom Routines................."
    Private Sub fillGrid()
        Try
            Dim lcWhereCondition As String = ""
            Dim lcQuery As String = ""
            ' Column order matters: column 0 must be the city code because other methods read
            ' Rows(i)(0) as the code passed to lup_data. The join only keeps cities whose first
            ' level code matches a region's record code, so a city with no matching region row
            ' does not appear.
            lcQuery = lcQuery + "select citydet.CCD_code norbeno_city_code, citydet.CCD_name norbeno_city_name,"
            lcQuery = lcQuery + "citydet.ccd_first_level_code norbeno_region_code,rgndet.ccd_name norbeno_region_name "
            lcQuery = lcQuery + " from cms_codedetail_mast citydet "
            lcQuery = lcQuery + ",cms_codedetail_mast rgndet where citydet.ccd_delete_flag = 'N' and citydet.ccd_first_level_code=rgndet.ccd_record_code and citydet.ccd_second_level_code='IDBICITY' and citydet.ccd_third_level_code='LOCATION' order by citydet.ccd_code"
            ' When encryption is on, "~" and a random number are added before encrypting. FindSub
            ' shows the reverse, splitting on "~" and keeping the part before it.
            If ENCRYPT_DECRYPT = "E" Then
                gsRandomNo = CStr(Rnd())
                lcQuery = lcQuery + "~" + gsRandomNo
                Logger.WriteLog(LogCategory.Debug, "Plain Query : " + lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " + lcQuery)
            End If
            dtNORBENORegion = fgl_FillDataTable(lcQuery, GSPUVI_CONN, GSPUVI_CONN_STRING, GSPUVI_PROVIDER(0), lcWhereCondition, ENCRYPT_DECRYPT)
            ' The call leaves its status in lcWhereCondition. A value starting with two Chr(2)
            ' characters counts as success. Anything else is shown without its first two
            ' characters, and binding is skipped.
            If lcWhereCondition.Trim.Substring(0, 2) <> Chr(2) + Chr(2) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcWhereCondition.Substring(2).Trim, APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With zero rows the grid is not rebound and keeps its previous source. That is why
            ' DeleteSub clears grConNORBENOCityMaster itself when the last row goes.
            If dtNORBENORegion.Rows.Count > 0 Then DNFillDisplay.DataSource = dtNORBENORegion.DefaultView

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

#End Region

#Region "Toolbar Eventhandlers "
    ''' <summary>
    ''' RaiseEvent runs the handler synchronously, so any exception a handler does not catch itself
    ''' ends up in this Catch.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try
            Select Case e.Item.Name
                Case "btnAdd"
                    RaiseEvent pubAddFunction()
                Case "btnEdit"
                    RaiseEvent pubEditFunction()
                Case "btnSave"
                    RaiseEvent pubSaveFunction()
                Case "btnCancel"
                    RaiseEvent pubCancelFunction()
                Case "btnDelete"
                    RaiseEvent pubDeleteFunction()
                Case "btnBrowse"
                    ' The names are crossed: btnBrowse raises pubSearchFunction, handled by
                    ' SearchSub with the browse form, while btnSearch raises pubFindFunction,
                    ' handled by FindSub with the search form.
                    RaiseEvent pubSearchFunction()
                Case "btnSearch"
                    RaiseEvent pubFindFunction()
                Case "btnPrint"
                    RaiseEvent pubPrintFunction()
                Case "btnClose"
                    RaiseEvent pubCloseFunction()
            End Select
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Toolbar Events"
    Private Sub Add() Handles Me.pubAddFunction
        Dim pclcommoncode As String = "ADD"
        Dim pclcommonvalue As String = "NorbenoCityAdd"

        ' Each action first checks a right pair (action, screen key). A False result exits
        ' silently, with no mode or toolbar change.
        If fgl_CheckRights(pclcommoncode, pclcommonvalue) = False Then
            Exit Sub
        End If
        lobjCommonFun.LD_ClearControls(Me)
        lcMode = "A"
        lobjCommonFun.LD_EnableChange(Me, True)
        ToolBar.LD_EnableDisableToolBar(brMainMenu, "NEW")
        Dim mnu As Object
        ' Cancel and Close are disabled while adding, so the user leaves the entry through Save or
        ' the Escape key.
        For Each mnu In brMainMenu.Items
            If mnu.Name = "btnCancel" Or mnu.Name = "btnClose" Then mnu.enabled = False
        Next
        ' The navigator is disabled so the record cannot change mid-entry. The region name field
        ' is locked because the region lookup's LostFocus handler fills it.
        DNFillDisplay.Enabled = False
        ctxtNORBENORegionName.Enabled = False
        ctxtNORBENOCityName.Text = ""
        ctxtNORBENOCityCode.Focus()
    End Sub

    Private Sub SearchSub() Handles Me.pubSearchFunction
        ' Using disposes the browse form on every exit, including the Exit Sub taken when nothing
        ' is chosen.
        Using l_frmCommonBrowse As New FrmCommonBrowse
        Dim lcQuery As String = ""

        lcQuery = lcQuery + "select CCD_code NORBENO_city_code, CCD_name city_name,"
        lcQuery = lcQuery + "citydet.ccd_first_level_code Region_code "
        lcQuery = lcQuery + " from cms_codedetail_mast citydet "
        lcQuery = lcQuery + "where citydet.ccd_delete_flag = 'N' and citydet.ccd_second_level_code='IDBICITY' "
        lcQuery = lcQuery + "and citydet.ccd_third_level_code='LOCATION' "
        If ENCRYPT_DECRYPT = "E" Then
            gsRandomNo = CStr(Rnd())
            lcQuery = lcQuery + "~" + gsRandomNo
            Logger.WriteLog(LogCategory.Debug, "Plain Query : " + lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " + lcQuery)
        End If

        With l_frmCommonBrowse                              'Call Common Of Browse
            .pcBrowFormCap = "NORBENO City Code Browse"           'Browse Caption
            ' Three widths for the three selected columns: city code, city name and region code.
            .pcColWidth = "60,130,60"                      'Column number mentioned here should not exceed five.
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "NORBENO_city_code"
            .ShowDialog(Me)

            ' An empty return string means no row was chosen, so the fields and grid position stay
            ' as they were.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            lup_data(l_frmCommonBrowse.pcBrowRetString)
            ' The browse form's position is applied to both the navigator and the grid. Moving
            ' grid focus also raises FocusedRowChanged, which loads that row again through
            ' lup_data.
            DNFillDisplay.Position = .pnNetPosition
            grVwNORBENOCityMaster.FocusedRowHandle = .pnNetPosition

        End With                                            'ENd OF COMMON Browse

        End Using
    End Sub
    Private Sub DeleteSub() Handles Me.pubDeleteFunction
        Dim pclcommoncode As String
        Dim pclcommonvalue As String

        pclcommoncode = "DELETE"
        pclcommonvalue = "NorbenoCityDelete"

        If fgl_CheckRights(pclcommoncode, pclcommonvalue) = False Then
            Exit Sub
        End If
        ' With no rows the on-screen fields are blank, so there is nothing to delete.
        If dtNORBENORegion.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MSG001, APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to delete?", APPLICATIONHEADER & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            lcMode = "D"
            WaitForm.Instance(WaitForm.PCWAITMSG, Me) = True
            Dim larrQuery As New ArrayList
            Dim lcTrCount As String
            Dim TranCheck() As String
            ' The parameter list has the same shape as in Save. The first entry is a transaction
            ' statement, and each later entry is NAME=value for PRC_IDBICITY_MAST. For example,
            ' code AB1 becomes "P_CITY_CODE=AB1". Only P_MODE differs, with "D" here.
            With larrQuery
                .Add("set transaction read write")
                .Add("P_MODE=" & lcMode)
                .Add("P_CITY_CODE=" & ctxtNORBENOCityCode.Text.Trim)
                .Add("P_CITY_NAME=" & ctxtNORBENOCityName.Text.Trim)
                .Add("P_REGION_CODE=" & leNORBENORegionCode.Text.Trim)
            End With
            WaitForm.Instance(WaitForm.PCPLEASEWAIT, Nothing) = False
            lcTrCount = fgl_ExecuteProcedure("PRC_IDBICITY_MAST", larrQuery, GSPUVI_CONN, GSPUVI_CONN_STRING, GSPUVI_PROVIDER(0), 1)
            ' The result is split on Chr(15), and only the first piece is used for an error
            ' message. It is the same two-Chr(2) success check as in fillGrid, applied to the raw
            ' result.
            TranCheck = Split(lcTrCount, Chr(15))
            If lcTrCount.Substring(0, 2) <> Chr(2) + Chr(2) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(TranCheck(0).Substring(2), APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)
                ' On failure, lcMode stays "D" and the fields keep the record, so the user can
                ' retry or move on.
                Exit Sub
            End If
            larrQuery.Clear()
            fillGrid()
            cal_datafill()
            If lcMode = "D" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Record deleted successfully", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)
            End If
            ToolBar.LD_EnableDisableToolBar(brMainMenu, "btnSave")
            lobjCommonFun.LD_ClearControls(Me)
            lobjCommonFun.LD_EnableChange(Me, False)
            ' After a delete, the display returns to the first remaining row. If none remain, the
            ' grid is unbound here because fillGrid does not rebind an empty table.
            If dtNORBENORegion.Rows.Count <> 0 Then
                lup_data(dtNORBENORegion.Rows(0)(0).ToString)
                cal_datafill()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOCityMaster.DataSource = Nothing
            End If
        End If

    End Sub
    Private Sub Edit() Handles Me.pubEditFunction
        Dim pclcommoncode As String = "EDIT"
        Dim pclcommonvalue As String = "NorbenoCityEdit"

        If fgl_CheckRights(pclcommoncode, pclcommonvalue) = False Then
            Exit Sub
        End If
        ' Edit needs a loaded record. With an empty table the fields are blank, so MSG001 is shown
        ' instead.
        If dtNORBENORegion.Rows.Count > 0 Then
            lcMode = "E"

            lobjCommonFun.LD_EnableChange(Me, True)
            ToolBar.LD_EnableDisableToolBar(brMainMenu, "btnEdit")
            Dim mnu As Object
            For Each mnu In brMainMenu.Items
                If mnu.Name = "btnCancel" Or mnu.Name = "btnClose" Then mnu.enabled = False
            Next
            ' The city code is locked because Save sends it as P_CITY_CODE to identify the row.
            ' Only the name and region can change in edit mode.
            ctxtNORBENOCityCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtNORBENORegionName.Enabled = False
            ctxtNORBENOCityName.Focus()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MSG001, APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)
        End If

    End Sub

    Private Sub PrecloseSub() Handles Me.pubCloseFunction
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to close the screen?", APPLICATIONHEADER & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Set before anything else so that FormClosing lets Me.Close through and Leave events
            ' raised during disposal skip validation.
            blnclosing = True
            ' The listed menu items on frmMenu are re-enabled as the screen closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoCity.Enabled = True
            End With
            ' The grid is unbound before disposal. Dispose runs before Close, so the form is
            ' already disposed when the close is requested.
            grConNORBENOCityMaster.DataSource = Nothing
            System.GC.Collect()
            System.GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()

        End If
    End Sub

    Private Sub Cancel() Handles Me.pubCancelFunction
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do u want to Cancel transaction ?", APPLICATIONHEADER & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Mode "V" switches off the Leave validators and the grid click guard before the
            ' fields are cleared.
            lcMode = "V"
            lobjCommonFun.LD_ClearControls(Me)
            lobjCommonFun.LD_EnableChange(Me, False)
            Dim mnu As Object
            For Each mnu In brMainMenu.Items
                If mnu.Name = "btnSave" Then
                    mnu.enabled = False
                Else
                    mnu.enabled = True
                End If
            Next
            ' The table is reloaded from the database so that edits left unsaved are discarded,
            ' and then the first row is shown. With no rows the fields stay blank.
            fillGrid()

            If dtNORBENORegion.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                lup_data(dtNORBENORegion.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    Private Sub Save() Handles Me.pubSaveFunction
        Dim Lcresponse As String
        Dim larrQuery As ArrayList
        Dim lcQueryMsg As String
        Dim l_strupvn() As String

        ' Yes validates and saves, No returns to editing, and Cancel abandons the entry. The
        ' checks below repeat the Leave validators because focus may never have left a field.
        Lcresponse = (DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to modify?", APPLICATIONHEADER & Me.Text, MessageBoxButtons.YesNoCancel))

        If Lcresponse = vbYes Then
            If ctxtNORBENOCityCode.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("NORBENO City Code Cannot be Blank", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If ctxtNORBENOCityName.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("NORBENO City Name Cannot be Blank", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If leNORBENORegionCode.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Region Code Cannot be Blank", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Code_NoJunk(ctxtNORBENOCityCode.Text) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No special charaters allowed.", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Only a new code is checked against the database. CityCodeExist has already shown its
            ' message when it returns 0.
            If lcMode = "A" AndAlso CityCodeExist(ctxtNORBENOCityCode.Text) = 0 Then
                Exit Sub
            End If
            ' The blank name was already rejected above, so Substring(0, 1) always has a character
            ' here. For example, "1ABC" is rejected because "1" is numeric.
            If Not ctxtNORBENOCityName.Text.Trim = Nothing Then
                If IsNumeric(ctxtNORBENOCityName.Text.Trim.Substring(0, 1)) = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("NORBENO City Name Cannot start with number", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtNORBENOCityName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtNORBENOCityName.Text) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No special characters allowed in NORBENO City", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The wait form is switched off again before the procedure call, so no wait message is
            ' visible while the call runs.
            WaitForm.Instance("Saving, please wait...", Me) = True
            larrQuery = New ArrayList
            With larrQuery
                .Add("set transaction read write")
                ' lcMode is "A" or "E" at this point, so the procedure gets the same mode letter
                ' that Add or Edit set.
                .Add("P_MODE=" & lcMode)
                .Add("P_CITY_CODE=" & ctxtNORBENOCityCode.Text.Trim)
                .Add("P_CITY_NAME=" & ctxtNORBENOCityName.Text.Trim)
                .Add("P_REGION_CODE=" & leNORBENORegionCode.Text.Trim)
            End With
            WaitForm.Instance(WaitForm.PCPLEASEWAIT, Nothing) = False
            lcQueryMsg = fgl_ExecuteProcedure("PRC_IDBICITY_MAST", larrQuery, GSPUVI_CONN, GSPUVI_CONN_STRING, GSPUVI_PROVIDER(0), 1)
            l_strupvn = Split(lcQueryMsg, Chr(15))
            ' On failure, mode and fields stay as they were, so the user can correct the entry and
            ' save again.
            If lcQueryMsg.Substring(0, 2) <> Chr(2) + Chr(2) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(l_strupvn(0).Substring(2), APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)
            Else
                ' On success, the whole result after its first two characters is shown, without
                ' splitting on Chr(15).
                DevExpress.XtraEditors.XtraMessageBox.Show(lcQueryMsg.Substring(2), APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)
                lcMode = "V"
                larrQuery.Clear()
                fillGrid()
                cal_datafill()
                ' The saved code is reloaded from the database, so the fields show the stored,
                ' trimmed values.
                lup_data(ctxtNORBENOCityCode.Text)
                ToolBar.LD_EnableDisableToolBar(brMainMenu, "btnSave")
                lobjCommonFun.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
                ' Grid focus moves to the last row. Ordering is by city code, and if focus
                ' changes, FocusedRowChanged loads that last row into the fields.
                grVwNORBENOCityMaster.MoveLast()
                DNFillDisplay.Position = grVwNORBENOCityMaster.FocusedRowHandle
            End If

        ElseIf Lcresponse = vbNo Then
            lobjCommonFun.LD_EnableChange(Me, True)
            ' On No the fields stay editable, and the code field stays editable only when adding.
            ' The mode is kept, so the Leave validators still run.
            ctxtNORBENOCityCode.Enabled = IIf(lcMode = "A", True, False)
        ElseIf Lcresponse = vbCancel Then
            ' Mode "Q" is neither "A" nor "E", so the validators and grid click guard stop
            ' applying, as after a normal cancel.
            lcMode = "Q"
            lobjCommonFun.LD_ClearControls(Me)
            lobjCommonFun.LD_EnableChange(Me, False)
            Dim mnu As Object
            For Each mnu In brMainMenu.Items
                If mnu.Name = "btnSave" Then
                    mnu.enabled = False
                Else
                    mnu.enabled = True
                End If
            Next
            fillGrid()
            If dtNORBENORegion.Rows.Count > 0 Then
                ' After fillGrid rebinds, the grid's focused data source index is reused as a
                ' table row index. A negative value, meaning no data row is focused, falls back to
                ' the first row.
                Dim lcfocusecolno As Integer = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex
                If Not lcfocusecolno < 0 Then
                    DNFillDisplay.Position = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex
                    lup_data(dtNORBENORegion.Rows(lcfocusecolno)(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    lup_data(dtNORBENORegion.Rows(0)(0).ToString)
                End If
                cal_datafill()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub FindSub() Handles Me.pubFindFunction
        Dim l_frmCommonSearch As New frmCommonSearch
        l_frmCommonSearch.pcSearchFormCap = "NORBENO City Search"
        Dim lcQuery As String = ""
        ' The returned value is split on "|", and its first field must be CCD_CODE because it is
        ' passed to lup_data as the city code.
        lcQuery = lcQuery + "select CCD_CODE, CCD_NAME from cms_codedetail_mast "
        lcQuery = lcQuery + "where ccd_delete_flag='N' and ccd_second_level_code='IDBICITY' and ccd_third_level_code='LOCATION' "
        If ENCRYPT_DECRYPT = "E" Then
            gsRandomNo = CStr(Rnd())
            lcQuery = lcQuery + "~" + gsRandomNo
            Logger.WriteLog(LogCategory.Debug, "Plain Query : " + lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " + lcQuery)
        End If
        Dim lcRetValue() As String
        Dim lcQuerySplit() As String
        ' The query was just encrypted, so decrypting it and keeping the part before "~" hands the
        ' search form the plain SQL without the random suffix.
        If ENCRYPT_DECRYPT = "E" Then
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "<SQL_DECRYPTION_KEY>")
            lcQuerySplit = Split(lcQuery, "~")
            lcQuery = lcQuerySplit(0)
        End If
        gsSearchValue = ""
        With l_frmCommonSearch
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcQuery
            .OrderBy = "CCD_CODE"
            .SearchFiledsList = "CCD_CODE,CCD_NAME"
            .ShowDialog(Me)
        End With
        ' If the search is closed without a choice, lcRetValue(0) is "". lup_data treats "" as
        ' Nothing and returns at once, so the fields stay unchanged.
        lcRetValue = Split(l_frmCommonSearch.pcSearchRetString, "|")
        lup_data(lcRetValue(0))
        ' A zero position means the search form gave no grid position, so the row is found by city
        ' code instead. Integer.MinValue from fgl_LocateRowHandle means the code is not in the
        ' grid, and focus is left alone.
        If l_frmCommonSearch.pnNetPosition = 0 Then
            Dim lnRowHandle As Integer = fgl_LocateRowHandle(grVwNORBENOCityMaster, "norbeno_city_code", lcRetValue(0))
            If Not lnRowHandle = Integer.MinValue Then grVwNORBENOCityMaster.FocusedRowHandle = lnRowHandle
        Else
            DNFillDisplay.Position = l_frmCommonSearch.pnNetPosition
            grVwNORBENOCityMaster.FocusedRowHandle = l_frmCommonSearch.pnNetPosition
        End If
    End Sub

    Private Sub PrintSub() Handles Me.pubPrintFunction
        ' The grid is exported as it stands, with its current rows and filter.
        fgl_GridExport(grVwNORBENOCityMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

#End Region

#Region "Control Leave Event"
    ''' <summary>
    ''' The navigator position is computed by hand and then applied to the grid. For example, with 5
    ''' rows at position 4, Next gives 5, which fails the range check, so nothing changes. Last on
    ''' an empty table gives -1 and is ignored the same way.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim lcPosition As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lcPosition = 0
                Case "Last"
                    lcPosition = dtNORBENORegion.Rows.Count - 1
                Case "Next"
                    lcPosition += 1
                Case "Prev"
                    lcPosition -= 1
            End Select
            If lcPosition >= 0 And lcPosition <= dtNORBENORegion.Rows.Count - 1 Then
                lup_data(dtNORBENORegion.Rows(lcPosition)(0).ToString)
                grVwNORBENOCityMaster.FocusedRowHandle = lcPosition
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtNORBENOCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtNORBENORegionName.KeyDown, ctxtNORBENOCityName.KeyDown, ctxtNORBENOCityCode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' sender is late-bound, so the Select matches the control's Name string. Each
                ' field opens its own topic in the application help file.
                Select Case sender.Name
                    Case "ctxtNORBENOCityCode"
                        Help.ShowHelp(Me, Application.StartupPath & APPLICATIONHELPFILE, HelpNavigator.TopicId, "City Code")
                    Case "ctxtNORBENOCityName"
                        Help.ShowHelp(Me, Application.StartupPath & APPLICATIONHELPFILE, HelpNavigator.TopicId, "City Name")
                    Case "ctxtNORBENORegionName"
                        Help.ShowHelp(Me, Application.StartupPath & APPLICATIONHELPFILE, HelpNavigator.TopicId, "Region Name")
                End Select
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtNORBENOCityCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtNORBENOCityCode.Leave
        If blnclosing = False Then
            ' Code checks run only in add mode. In edit mode the code field is locked. Each
            ' failure returns focus to the field so the user cannot move on with a bad code.
            If lcMode = "A" Then
                If ctxtNORBENOCityCode.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("NORBENO City Code Cannot be Blank", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtNORBENOCityCode.Focus()
                ElseIf Code_NoJunk(ctxtNORBENOCityCode.Text) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("No special charaters allowed", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtNORBENOCityCode.Focus()
                Else
                    ' CityCodeExist returns 0 when the code is already used or cannot be checked,
                    ' after showing a message, and -1 when it is free.
                    If CityCodeExist(ctxtNORBENOCityCode.Text) = 0 Then
                        ctxtNORBENOCityCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns -1 when the code is free, or 0 after showing a message when the code is already in
    ''' use among non-deleted city rows or the query reports a failure. Both callers only test for
    ''' 0.
    ''' </summary>
    Public Function CityCodeExist(ByVal cCityCode As String) As Integer
        Dim ldtCompanyDetails As DataTable
        Dim lcQuery
        Dim lcWhereCondition As String = ""
        lcQuery = ""
        lcQuery = lcQuery & "SELECT CCD_Code,Ccd_Name FROM CMS_CODEDETAIL_MAST WHERE ccd_delete_flag='N' and ccd_second_level_code='IDBICITY' and CCD_THIRD_LEVEL_CODE ='LOCATION' "
        ' Single quotes are doubled before the code goes into the SQL literal. For example, A'B
        ' becomes 'A''B'. Unlike lup_data, the code is not trimmed here, so a code with
        ' surrounding spaces is looked up as typed.
        lcQuery = lcQuery & (" AND CCD_Code='" & Replace(cCityCode, "'", "''") & "' ")

        If ENCRYPT_DECRYPT = "E" Then
            gsRandomNo = CStr(Rnd())
            lcQuery = lcQuery & ("~" & gsRandomNo)
            Logger.WriteLog(LogCategory.Debug, "Plain Query : " & lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & lcQuery)
        End If
        ldtCompanyDetails = fgl_FillDataTable(lcQuery, GSPUVI_CONN, GSPUVI_CONN_STRING, GSPUVI_PROVIDER(0), lcWhereCondition, ENCRYPT_DECRYPT)
        ' The status check follows the same two-Chr(2) rule as fillGrid. A failed check is treated
        ' like a duplicate, so Save stops.
        If lcWhereCondition.Trim.Substring(0, 2) <> Chr(2) + Chr(2) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(lcWhereCondition.Substring(2).Trim, APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtNORBENOCityCode.Focus()
            Return 0
        End If

        If ldtCompanyDetails.Rows.Count > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MSG017, APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtNORBENOCityCode.Focus()
            Return 0
        End If
        Return -1
    End Function
    Private Sub Fill_Resource_Data()
        Dim lcCommonQuery As String = ""

        ' Region rows use the same table with third level code REGION. A city's first level code
        ' holds a region's ccd_Record_Code, which is how fillGrid joins them. norbeno_region_name
        ' is the column the lookup's LostFocus handler later reads.
        lcCommonQuery = lcCommonQuery + "SELECT ccd_Record_Code, CCD_CODE norbeno_region_code,CCD_NAME norbeno_region_name FROM CMS_CODEdetail_MAST "
        lcCommonQuery = lcCommonQuery + "where CCD_SECOND_LEVEL_CODE='IDBICITY' and CCD_THIRD_LEVEL_CODE ='REGION' and CCD_DELETE_FLAG='N' "

        If ENCRYPT_DECRYPT = "E" Then
            gsRandomNo = CStr(Rnd())
            lcCommonQuery = lcCommonQuery + "~" + gsRandomNo
            Logger.WriteLog(LogCategory.Debug, "Plain Query : " + lcCommonQuery)
            lcCommonQuery = CommonCryptoEngine.EncryptSql(lcCommonQuery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " + lcCommonQuery)
        End If

        Dim lcResult As String = fgl_FillLookUpEdit(leNORBENORegionCode, lcCommonQuery, GSPUVI_CONN, GSPUVI_CONN_STRING, GSPUVI_PROVIDER(0), Nothing, ENCRYPT_DECRYPT)
    End Sub

    Private Sub lup_data(ByVal uact_code As String)

        Try
            Dim ldtCityDetails As DataTable
            Dim lcQuery As String = ""
            ' In Visual Basic an empty string equals Nothing, so both "" and Nothing return here
            ' with the fields untouched.
            If uact_code = Nothing Then
                Exit Sub
            End If

            Dim wc As String = ""
            lcQuery = ""
            lcQuery = lcQuery + "select citydet.CCD_code norbeno_city_code, citydet.CCD_name norbeno_city_name,"
            lcQuery = lcQuery + "citydet.ccd_first_level_code norbeno_region_code,rgndet.ccd_name norbeno_region_name "
            lcQuery = lcQuery + " from cms_codedetail_mast citydet,cms_codedetail_mast rgndet where citydet.ccd_delete_flag = 'N' and citydet.ccd_first_level_code=rgndet.ccd_record_code and citydet.ccd_second_level_code='IDBICITY' and citydet.ccd_third_level_code='LOCATION' "
            ' The code is trimmed and has its quotes doubled before being inserted, matching a
            ' single row by city code.
            lcQuery = lcQuery + "and citydet.ccd_code= '" + uact_code.Trim.Replace("'", "''") + "'"
            If ENCRYPT_DECRYPT = "E" Then
                gsRandomNo = CStr(Rnd())
                lcQuery = lcQuery + "~" + gsRandomNo
                Logger.WriteLog(LogCategory.Debug, "Plain Query : " + lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " + lcQuery)
            End If
            ldtCityDetails = fgl_FillDataTable(lcQuery, GSPUVI_CONN, GSPUVI_CONN_STRING, GSPUVI_PROVIDER(0), wc, ENCRYPT_DECRYPT)
            ' A failure message is shown, but the method goes on. If the table is then empty, the
            ' fields keep their previous values.
            If wc.Trim.Substring(0, 2) <> Chr(2) + Chr(2) Then DevExpress.XtraEditors.XtraMessageBox.Show(wc.Substring(2).Trim, APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK)

            If ldtCityDetails.Rows.Count = 0 Then Exit Sub

            ' Names here differ in case from the query aliases. DataRow lookup by column name
            ' falls back to a case-insensitive match, so they still resolve. The region code is
            ' not trimmed, unlike the other three fields.
            ctxtNORBENOCityCode.Text = Trim(ldtCityDetails(0).Item("NORBENO_city_code").ToString)
            ctxtNORBENOCityName.Text = Trim(ldtCityDetails(0).Item("NORBENO_city_name").ToString)
            leNORBENORegionCode.Text = ldtCityDetails(0).Item("norbeno_region_code").ToString
            ctxtNORBENORegionName.Text = Trim(ldtCityDetails(0).Item("NORBENO_region_name").ToString)

        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub

    Private Sub ctxtNORBENOCityName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtNORBENOCityName.Leave

        If blnclosing = False Then

            ' Name checks apply when adding or editing. The ElseIf order means Substring(0, 1) is
            ' only reached once the trimmed name is known not to be blank.
            If lcMode = "A" Or lcMode = "E" Then
                If ctxtNORBENOCityName.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("NORBENO City Name Cannot be Blank", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtNORBENOCityName.Focus()

                ElseIf (IsNumeric(ctxtNORBENOCityName.Text.Trim.Substring(0, 1)) = True) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("NORBENO City Name Cannot start with number", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtNORBENOCityName.Focus()

                ElseIf (Code_NoJunk(ctxtNORBENOCityName.Text) = True) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("No special characters allowed in NORBENO City", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtNORBENOCityName.Focus()

                End If
            End If
        End If
    End Sub

    Private Sub leNORBENORegionCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leNORBENORegionCode.Leave
        If blnclosing = False Then
            ' Only a blank region is rejected here. The region name itself is filled by the
            ' LostFocus handler below.
            If lcMode = "A" Or lcMode = "E" Then
                If leNORBENORegionCode.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Region Code Cannot be Blank", APPLICATIONHEADER & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    leNORBENORegionCode.Focus()
                End If
            End If
        End If
    End Sub

#End Region

#Region "Grid Postion Control Block For Detail"
    ''' <summary>
    ''' The grid is bound to dtNORBENORegion.DefaultView, so the data source row index can be used
    ''' directly as a row of dtNORBENORegion. A negative index, such as when the auto filter row
    ''' has focus, is ignored.
    ''' </summary>
    Private Sub grVwNORBENOCityMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOCityMaster.FocusedRowChanged
        Dim lcfocusecolno As Integer

        lcfocusecolno = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex
        If lcfocusecolno < 0 Then Exit Sub
        DNFillDisplay.Position = lcfocusecolno
        ' Column 0 of the bound table is the city code, and that code is what lup_data expects.
        lup_data(dtNORBENORegion.Rows(lcfocusecolno)(0).ToString)
    End Sub


#End Region
    Private Sub cal_datafill()


        ' A report object is created and bound column by column to the same table: city code and
        ' name, region code and name.
        Dim NorbenoCityProduct As New RptProductMaster
        NorbenoCityProduct.DataSource = dtNORBENORegion

        With NorbenoCityProduct
            .ctxtProductCode.DataBindings.Add("TEXT", dtNORBENORegion, "norbeno_city_code")
            .ctxtProductName.DataBindings.Add("TEXT", dtNORBENORegion, "norbeno_city_name")
            .ctxtStartDate.DataBindings.Add("TEXT", dtNORBENORegion, "norbeno_region_code")
            .ctxtEndDate.DataBindings.Add("TEXT", dtNORBENORegion, "norbeno_region_name")

        End With
        ' The grid is rebound to the current table's DefaultView and made read-only, so edits only
        ' happen through the detail fields.
        grConNORBENOCityMaster.DataSource = dtNORBENORegion.DefaultView
        grVwNORBENOCityMaster.OptionsBehavior.Editable = False
    End Sub
    ''' <summary>
    ''' A click reloads the focused row even when focus did not change, which FocusedRowChanged
    ''' alone would not do. In add or edit mode the click is ignored so the entry in progress is not
    ''' overwritten.
    ''' </summary>
    Private Sub grConPfpCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConNORBENOCityMaster.Click
        If lcMode = "A" Or lcMode = "E" Then
            Exit Sub
        End If
        Dim lcfocusecolno As Integer
        lcfocusecolno = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex
        If lcfocusecolno < 0 Then Exit Sub

        DNFillDisplay.Position = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex
        lup_data(dtNORBENORegion.Rows(lcfocusecolno)(0).ToString)
    End Sub

    Private Sub leNORBENORegionCode_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leNORBENORegionCode.LostFocus
        ' The region name is copied from the lookup's currently selected region row, and the name
        ' field is kept locked.
        ctxtNORBENORegionName.Text = leNORBENORegionCode.GetColumnValue("norbeno_region_name")
        ctxtNORBENORegionName.Enabled = False
    End Sub
    ''' <summary>
    ''' Returns True as soon as one character is neither a letter nor a digit, so spaces and
    ''' punctuation count as junk. For example, "AB-1" returns True at "-". An empty string skips
    ''' the loop and returns the default False.
    ''' </summary>
    Function Code_NoJunk(ByVal lcCode As String) As Boolean
        For i As Integer = 0 To lcCode.Length - 1
            If Char.IsDigit(lcCode(i)) = True Or Char.IsLetter(lcCode(i)) = True Then
                Code_NoJunk = False
            Else
                Return True
            End If
        Next
    End Function
    Private Sub frmidbicitymast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Only the maximized state changes frmMenu, sending its logo, logo panel and motto label
        ' behind other controls. Minimized and Normal leave frmMenu untouched.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu

                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()

            End With

        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu

            End With

        End If
    End Sub
    Private Sub frmidbicitymast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Shortcuts work only outside add and edit: P and N press the navigator's Prev and Next
        ' buttons, which go through its range check, and F1 opens the help topic for the whole
        ' screen.
        If Not lcMode = "A" And Not lcMode = "E" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & APPLICATIONHELPFILE, HelpNavigator.TopicId, "NORBENO City Master Screen")
            End If
        End If
    End Sub

End Class
