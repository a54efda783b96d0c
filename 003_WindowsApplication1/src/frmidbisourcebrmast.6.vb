' Maintains the source branch records in table tblidbisourcebr through one form that shows one
' record at a time. On load it reads the sorted list of branch codes into moDataTable, binds that
' list to the DNFillDisplay navigator, fills the four lookups and shows the first code.
' Navigation, Browse and Find all end in DisplayRecords, which reads one full row by its code.
' Toolbar clicks become private events, and their handlers switch the mode letter in mCucat. That
' letter decides which Leave checks run and is passed to the stored procedure that both Save and
' Delete call, after which the code list is reloaded. Option Compare Text makes the = and <>
' string tests in this file ignore case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports ModDataCall
Imports System.Text.RegularExpressions
Public Class frmidbisourcebrmast

#Region " Variables "

    'Objects
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Connection helper used for the single-row read in DisplayRecords, the duplicate-code check
    ''' and the four lookup fills; the list and export queries go through GetDataTable instead.
    ''' </summary>
    Private moLdconn As New LDconnection
    ''' <summary>
    ''' Sorted one-column list of branch codes, where row N holds the code that navigator position N
    ''' stands for. Each FillDNFillDisplay call assigns a new table, so row indexes only hold until
    ''' the next reload.
    ''' </summary>
    Private moDataTable As New DataTable
    ''' <summary>
    ''' Shared form helpers called here to clear all controls, switch editing on or off around each
    ''' mode change and disable the close button.
    ''' </summary>
    Private moLdcommFunc As New LDcommonFunctions

    'Variables
    Private mCucat As String
    ''' <summary>
    ''' Only frmExit sets this, and only after the user confirms. While it is False, FormClosing
    ''' cancels every close. While it is True, the Leave handlers skip their checks, so closing the
    ''' form raises no blank-field messages as focus leaves the current control.
    ''' </summary>
    Dim IsExiting As Boolean  ' Variable Added to Avoid Double Showing of Messages

    'Events
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmFind()
    Private Event frmExit()
    Private Event frmExcel()

#End Region ' End Variables

#Region " Constructor "

    ''' <summary>
    ''' Shows the wait form before the designer builds the controls; the Load handler hides it again
    ''' at its end or in its Catch block.
    ''' </summary>
    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#End Region ' End Constructor

#Region " Closing "

    ''' <summary>
    ''' Any close that does not come through frmExit is cancelled, so the form closes only after the
    ''' Exit confirmation has set IsExiting.
    ''' </summary>
    Private Sub frmidbisourcebrmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

#End Region ' End Closing

#Region " KeyPress "

    Private Sub frmidbisourcebrmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The mode is set to "R" before refresh asks for confirmation, so mCucat is "R" even if
        ' the user then answers No.
        If e.KeyChar = Chr(Keys.Escape) Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

#End Region ' End KeyPress

#Region " Load "

    Private Sub frmidbisourcebrmast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disables the window's close button; together with the FormClosing guard, this sends
        ' closing through the Exit toolbar action.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        'Appearance of LookUp Set By
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        'Set initial Frame Position
        Me.Top = 0
        Me.Left = 0

        Try
            Dim larrReqBtn As ArrayList
            larrReqBtn = New ArrayList
            With larrReqBtn
                ' The text before $ is the caption, where & marks the access key. The number after
                ' $ matches the position of the icon of the same name in
                ' imgNORBENOSourceBranchMaster.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Exce&l$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            ' Builds the toolbar from the list above; BarManager_ItemClick later tells the items
            ' apart only by their Name.
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, larrReqBtn)

            ' Must run before the row-count test below, because it replaces moDataTable with the
            ' newly read code list.
            Call FillDNFillDisplay()

            FillComboBox()

            If moDataTable.Rows.Count > 0 Then
                ' Shows the lowest code, since the list query sorts by cSbrcode; with an empty
                ' table the fields stay blank.
                DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString())
            End If

            ' Leaves the form in browse state: fields locked and every toolbar item enabled except
            ' Save.
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            Dim liLineNo As Integer
            If (Regex.IsMatch(ex.StackTrace, ":line")) Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    liLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If

            ' GetCurrentMethod names the method whose Catch block is running, here the Load
            ' handler.
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & liLineNo, "ZENSATRO Error")
        Finally
        End Try
    End Sub

#End Region ' End Load

#Region " Filling DNFillDiaplay "

    '****************************************************************************************************
    '	Procedure	:	Filling DNFillDisplay with Source Branch Code !
    '	Input		:	N\A		
    '	OutPut		:	DataTable
    '****************************************************************************************************

    Private Sub FillDNFillDisplay()
        Try
            Dim lcerrStr As String = ""
            Dim lcQueryString As String = ""

            ' The list has a single column sorted by code, so row 0 is the lowest code, which
            ' Load, Refresh, Delete and Cancel all display first.
            lcQueryString = lcQueryString & " Select tblidbisourcebr.cSbrcode As cSbrcode "
            lcQueryString = lcQueryString & " From tblidbisourcebr tblidbisourcebr "
            lcQueryString = lcQueryString & " Order by tblidbisourcebr.cSbrcode "

            moDataTable = GetDataTable(lcQueryString)

            If lcerrStr.Trim.Length >= 2 AndAlso lcerrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcerrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The navigator's source is assigned only when rows came back; with an empty result it
            ' keeps whatever source it already had.
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView

        Catch ex As Exception

            Dim liLineNo As Integer

            If (Regex.IsMatch(ex.StackTrace, ":line")) Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    liLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & liLineNo, "ZENSATRO Error")

        End Try
    End Sub

#End Region ' End Filling DNFillDisplay

#Region " Disply Records "

    '****************************************************************************************************
    '	Procedure	:	Display Records from Database 
    '	Input		:	N\A
    '	OutPut		:	Object
    '****************************************************************************************************

    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcErrStr As String
            Dim lcQueryString As String
            Dim loDatareader As Oracle.ManagedDataAccess.Client.OracleDataReader

            lcQueryString = ""

            ' In Visual Basic a string equals Nothing both when it is Nothing and when it is
            ' empty, so either case returns without touching the fields.
            If Lcstr = Nothing Then
                Exit Sub
            End If


            lcErrStr = ""
            lcQueryString = ""

            lcQueryString = lcQueryString & " Select tblidbisourcebr.cSbrcode as cSbrcode, tblidbisourcebr.cSbrname as cSbrname, "
            lcQueryString = lcQueryString & " tblidbisourcebr.cRegioncode as cRegioncode, tblNorbenoRegion.cRegionname as cRegionname, "
            lcQueryString = lcQueryString & " tblidbisourcebr.cCityCode as cCityCode, tblNorbenoCity.cCityname as cCityName, "
            lcQueryString = lcQueryString & " tblidbisourcebr.cAddress1 as cAddress1, tblidbisourcebr.cAddress2 as cAddress2, "
            lcQueryString = lcQueryString & " tblidbisourcebr.cAddress3 as cAddress3, tblidbisourcebr.cCountry As cCountry, "
            lcQueryString = lcQueryString & " tblidbisourcebr.cState as CSTATE, tblidbisourcebr.cCity as CCITY, tblidbisourcebr.cPin as cPin,"
            lcQueryString = lcQueryString & " tblidbisourcebr.cPhonenumber as cPhonenumber, tblidbisourcebr.cFaxnumber as cFaxnumber, "
            lcQueryString = lcQueryString & " tblidbisourcebr.cContactPerson as cContactPerson From tblidbisourcebr tblidbisourcebr, "
            ' The (+) markers are Oracle outer-join syntax. A branch whose region or city code has
            ' no match in tblNorbenoRegion or tblNorbenoCity is still returned, with empty name
            ' columns.
            lcQueryString = lcQueryString & " tblNorbenoRegion tblNorbenoRegion, tblNorbenoCity tblNorbenoCity Where tblidbisourcebr.cRegioncode = tblNorbenoRegion.cRegioncode(+) "
            ' The code is trimmed and its single quotes are doubled before it goes into the
            ' literal, so A'1 is sent as 'A''1' and cannot end the string early.
            lcQueryString = lcQueryString & " and tblidbisourcebr.cCityCode = tblNorbenoCity.cCityCode(+) and tblidbisourcebr.cSbrcode = '" & Lcstr.Trim().Replace("'", "''") & "' "

            loDatareader = moLdconn.LD_DataReader(lcQueryString, gcUserId, gcUserPass, gcDataString(0), lcErrStr, Nothing)

            ' A status string that does not start with "99" is shown without its two-character
            ' prefix. The method still goes on to test the reader afterwards.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' When no row exists for the code, the fields keep their current values; the reader is
            ' closed on this path and again after the fields are filled.
            If Not loDatareader.HasRows Then
                loDatareader.Close()
                Exit Sub
            End If

            ' Only the first row returned is used to fill the form.
            loDatareader.Read()
            ctxtSbrCode.Text = Trim(loDatareader.Item("cSbrCode").ToString())
            ctxtSbrname.Text = loDatareader.Item("cSbrName").ToString()
            leRegionCode.Text = loDatareader.Item("CREGIONCODE").ToString()
            leCityCode.Text = loDatareader.Item("CCITYCODE").ToString()
            ' The region and city names come from the outer-joined tables, so they are empty when
            ' no matching region or city row exists.
            ctxtRegionName.Text = Trim(loDatareader.Item("cRegionName").ToString())
            ctxtCityName.Text = Trim(loDatareader.Item("cCityName").ToString())

            ctxtAddress1.Text = Trim(loDatareader.Item("cAddress1").ToString())
            ctxtAddress2.Text = Trim(loDatareader.Item("cAddress2").ToString())
            ctxtAddress3.Text = Trim(loDatareader.Item("cAddress3").ToString())
            ctxtPinCode.Text = Trim(loDatareader.Item("cPin").ToString())
            ' The stored city and state texts go into leCityMast and leStateMast. FillComboBox
            ' loads those lookups with the name columns under the same aliases, CCITY and CSTATE.
            leCityMast.Text = Trim(loDatareader.Item("cCity").ToString())
            leStateMast.Text = Trim(loDatareader.Item("cState").ToString())
            ctxtCountry.Text = Trim(loDatareader.Item("cCountry").ToString())
            ctxtPhonenumber.Text = Trim(loDatareader.Item("cPhonenumber").ToString())
            ctxtFaxnumber.Text = Trim(loDatareader.Item("cFaxnumber").ToString())
            ctxtContactPerson.Text = Trim(loDatareader.Item("cContactPerson").ToString())


            loDatareader.Close()

        Catch ex As Exception

            Dim liLineNo As Integer

            If (Regex.IsMatch(ex.StackTrace, ":line")) Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    liLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & liLineNo, "ZENSATRO Error")
        End Try
    End Sub

#End Region ' End Disply Records

#Region " ToolBar_Click Events "

    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatches on the clicked item's Name. Under Option Compare Text these tests ignore
            ' case, and a name that matches none of them does nothing.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Search" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Dim liLineNo As Integer
            If (Regex.IsMatch(ex.StackTrace, ":line")) Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    liLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & liLineNo, "ZENSATRO Error")
        Finally
        End Try
    End Sub

#End Region ' End ToolBar_Click Events

#Region " Add New "

    Private Sub frmidbisourcebrmast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        ' Mode "I" turns on the code Leave checks (blank, disallowed characters, duplicate) in
        ' addition to the name, region, city and pin checks.
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        ' Refresh and Exit are disabled on top of whatever the "New" toolbar state sets, so
        ' neither can drop the entry being typed.
        For Each item In brMainMenu.Items
            If item.name = "Refresh" Or item.name = "Exit" Then
                item.enabled = False
            End If
        Next
        ' The navigator is disabled so that moving to another record cannot overwrite the fields
        ' being typed; Save turns it back on.
        DNFillDisplay.Enabled = False
        ' The region and city name boxes only display values; the LostFocus handlers of the code
        ' lookups fill them.
        ctxtRegionName.Enabled = False
        ctxtCityName.Enabled = False
        ctxtSbrCode.Text = ""
        ctxtSbrCode.Focus()
    End Sub

#End Region ' End Add New

#Region " Browse "

    Private Sub frmidbisourcebrmast_frmBrowse() Handles Me.frmBrowse

        ' Opens the shared browse dialog on every column of the table. The string it returns is
        ' passed to DisplayRecords as a branch code.
        Dim lobrowse As New FrmCommonBrowse
        Dim lcQueryString As String

        lcQueryString = ""

        lcQueryString = lcQueryString & " Select tblidbisourcebr.cSbrcode as ""Source-Code"",tblidbisourcebr.cSbrname as ""Source Branch Name"", "
        lcQueryString = lcQueryString & " tblidbisourcebr.cRegioncode as ""Region Code"", tblidbisourcebr.cCityCode as ""City Code"", "
        lcQueryString = lcQueryString & " tblidbisourcebr.cAddress1 as ""Address-1"", tblidbisourcebr.cAddress2 as ""Address-2"", "
        lcQueryString = lcQueryString & " tblidbisourcebr.cAddress3 as ""Address-3"", tblidbisourcebr.cCountry as ""Country"", "
        lcQueryString = lcQueryString & " tblidbisourcebr.cState as ""State"", tblidbisourcebr.cCity as ""City"", tblidbisourcebr.cPin as ""Pin-Code"", "
        lcQueryString = lcQueryString & " tblidbisourcebr.cPhonenumber as ""Phone No."", tblidbisourcebr.cFaxnumber as ""Fax-Number"", "
        lcQueryString = lcQueryString & " tblidbisourcebr.cContactPerson as ""Contact Person"" From tblidbisourcebr tblidbisourcebr "
        lcQueryString = lcQueryString & " Order by tblidbisourcebr.cSbrcode "

        With lobrowse
            .pcBrowFormCap = "Browse : BANK Source Branch Master Details"
            ' Comma-separated column widths, in the query's column order.
            .pcColWidth = "100,200,100,100,200,200,200,150,150,150,100,100,100"
            .pcBrowQuery = lcQueryString
            .pcBrowseInputString = "cSbrcode"
            .ShowDialog(Me)
            ' An empty return means no row was picked, so the current record stays on screen.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            Else
                Call DisplayRecords(lobrowse.pcBrowRetString)
                ' The navigator position is taken from the dialog after the record is shown. Prev
                ' and Next compute from this position, so they then move from the chosen row.
                DNFillDisplay.Position = .pnNetPosition
            End If
        End With
    End Sub

#End Region ' End Browse

#Region " Delete "

    Private Sub frmidbisourcebrmast_frmDelete() Handles Me.frmDelete
        ' With no records loaded there is nothing to delete, so the handler stops here.
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Source Branch Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim larrInputArray As ArrayList
            Dim larrOutputArray() As String
            Dim LcErrStr As String

            ' Delete uses the same stored procedure as Save, with mode "D" and the values of the
            ' record currently on screen, its code included.
            mCucat = "D"
            WaitForm.Instance("Deleting...", Me) = True
            larrInputArray = New ArrayList
            With larrInputArray
                ' Each entry has the form name¥flag¥flag¥value: a parameter name, two flag fields,
                ' and the value after the last ¥. The first entry carries no value.
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icsbrcode¥I¥C¥" & ctxtSbrCode.Text.Trim())
                .Add("icsbrname¥I¥C¥" & ctxtSbrname.Text.Trim())
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim())
                .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim())
                .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim())
                .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim())
                .Add("iccity¥I¥C¥" & leCityMast.Text.Trim())
                .Add("icstate¥I¥C¥" & leStateMast.Text.Trim())
                .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim())
                .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim())
                .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim())
                .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim())
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim())
                .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim())
            End With
            WaitForm.Instance("Loading...", Nothing) = False

            ' The result starts with a two-character status. "99" counts as success; anything else
            ' is a failure whose message follows the status, up to the first "~".
            LcErrStr = LD_ExecProcedure("ZENSATRO.SP_IDBISOURCEBRMAST", larrInputArray, gcUserId, gcUserPass, gcDataString(0), 1)

            larrOutputArray = Split(LcErrStr, "~")

            If LcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(larrOutputArray(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Reloads the code list first, so the row count and row 0 used below reflect the
            ' deletion.
            Call FillDNFillDisplay()


            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' Returns the toolbar to its after-save state, clears the fields and locks them. If
            ' rows remain, the lowest code is shown and the navigator enabled; otherwise the form
            ' stays blank.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString())
                DNFillDisplay.Enabled = True
            End If
        End If
    End Sub

#End Region ' End Delete

#Region " Edit "

    Private Sub frmidbisourcebrmast_frmEdit() Handles Me.frmEdit
        ' Editing needs at least one loaded record.
        If moDataTable.Rows.Count > 0 Then
            ' Mode "U" turns on the name, region, city and pin Leave checks, but not the code
            ' checks, which run only in mode "I".
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each item In brMainMenu.Items
                If item.name = "Refresh" Or item.name = "Exit" Then
                    item.enabled = False
                End If
            Next
            ctxtRegionName.Enabled = False
            ctxtCityName.Enabled = False
            ' The code is locked because Save reads the record back by the value in this field
            ' after writing.
            ctxtSbrCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtSbrname.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

#End Region ' End Edit 

#Region " Exit "

    Private Sub frmidbisourcebrmast_frmExit() Handles Me.frmExit
        ' Only a Yes sets IsExiting, which lets FormClosing proceed and silences the Leave checks
        ' that fire as focus leaves the form.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Added to Avoid Double Message box shown
            IsExiting = True
            ' Turns these entries on the main menu form back on before this form closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuidbisourcebranch.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

#End Region

#Region " Refresh "

    Private Sub frmidbisourcebrmast_frmRefresh() Handles Me.frmRefresh
        ' Asks first. On Yes it drops any pending entry, returns to browse state, reloads the code
        ' list and shows the lowest code.
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            Call FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString())
            End If
        End If
    End Sub

#End Region ' End Refresh

#Region " Save"

    '****************************************************************************************************
    ' 	Procedure	:	Save Data
    '   Called From :   Menu 
    '	Input		:	N\A
    '	OutPut		:	N\A
    '****************************************************************************************************

    Private Sub frmidbisourcebrmast_frmSave() Handles Me.frmSave
        ' The DialogResult is stored in a String as its numeric value, so CInt gives 6 for Yes, 7
        ' for No and 2 for Cancel, the three branches below.
        Dim iSwitchvar As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If CInt(iSwitchvar) = 6 Then

            ' Save repeats the code and name checks, because the Leave handlers run only when
            ' focus moves out of those fields. A True result from Code_NoJunk is treated as the
            ' text holding disallowed characters.
            If Code_NoJunk(ctxtSbrCode.Text) = True Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSbrCode.Focus()
                Exit Sub
            End If

            ' The blank test guards the Substring call. A name such as "1 Main Branch" is rejected
            ' because its first character is numeric.
            If Not ctxtSbrname.Text.Trim = Nothing Then
                If IsNumeric(ctxtSbrname.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbrname.Focus()
                    Exit Sub
                End If

            End If
            If Code_NoJunk(ctxtSbrname.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSbrname.Focus()
                Exit Sub
            End If

            Dim lcErrStr As String
            Dim larrInputArray As ArrayList
            Dim larrOutputArray() As String

            ' The input list matches Delete's, except that iuact carries mCucat, which Add sets to
            ' "I" and Edit to "U".
            WaitForm.Instance("Saving...", Me) = True
            larrInputArray = New ArrayList
            With larrInputArray
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icsbrcode¥I¥C¥" & ctxtSbrCode.Text.Trim())
                .Add("icsbrname¥I¥C¥" & ctxtSbrname.Text.Trim())
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim())
                .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim())
                .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim())
                .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim())
                .Add("iccity¥I¥C¥" & leCityMast.Text.Trim())
                .Add("icstate¥I¥C¥" & leStateMast.Text.Trim())
                .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim())
                .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim())
                .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim())
                .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim())
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim())
                .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim())

            End With
            WaitForm.Instance("Loading...", Nothing) = False
            lcErrStr = LD_ExecProcedure("ZENSATRO.SP_IDBISOURCEBRMAST", larrInputArray, gcUserId, gcUserPass, gcDataString(0), 1)

            larrOutputArray = Split(lcErrStr, "~")

            ' On failure the method returns with the fields still editable and the mode unchanged,
            ' so the user can correct the entry and save again.
            If lcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(larrOutputArray(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' On success the whole text after the status is shown. The list is then reloaded, and
            ' the saved record is read back by the code still in ctxtSbrCode.
            XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            DisplayRecords(ctxtSbrCode.Text)

            ' Returns to browse state with the fields locked and the navigator enabled.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True

        ElseIf CInt(iSwitchvar) = 7 Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' mCucat keeps the pending mode, so the code field stays editable only for a new
            ' record and the Leave checks guarded by "I" or "U" still run.
            ctxtSbrCode.Enabled = IIf(mCucat = "I", True, False)

        ElseIf CInt(iSwitchvar) = 2 Then

            ' Cancel drops the pending entry. Mode "X" stops the Leave checks, and the form is
            ' reset as Refresh does, but without asking, then shows the lowest code.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            Call FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString())
            End If
            DNFillDisplay.Enabled = True
        End If

    End Sub


#End Region ' End Save

#Region " Find "

    Private Sub frmidbisourcebrmast_frmFind() Handles Me.frmFind
        ' Opens the shared search dialog on code and name only. SearchFiledsList pairs a caption
        ' with a column, with § between the two and ¥ between pairs.
        Dim lofind As New frmCommonSearch
        Dim larrstring() As String
        Dim lcquery As String

        lofind.pcSearchFormCap = "Find : Bank Source Branch Master Details "

        lcquery = ""

        lcquery = lcquery & " Select tblidbisourcebr.cSbrcode as ""Source-Code"",tblidbisourcebr.cSbrname as ""Source Branch Name"" "
        lcquery = lcquery & " From tblidbisourcebr tblidbisourcebr "

        pHelpon = ""

        With lofind
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcquery
            .OrderBy = "Order by tblidbisourcebr.cSbrcode"
            .SearchFiledsList = "Bank Source Branch Code§tblidbisourcebr.cSbrcode¥Bank Source Branch Name§tblidbisourcebr.cSbrname"
            .ShowDialog(Me)
        End With

        ' The returned string is split on ¥, and its first part is used as the branch code. An
        ' empty return gives an empty first part, and DisplayRecords then returns without touching
        ' the fields.
        larrstring = Split(lofind.pcSearchRetString, "¥")
        DisplayRecords(larrstring(0))
        DNFillDisplay.Position = lofind.pnNetPosition
        lofind.Dispose()
    End Sub

#End Region ' End Find 

#Region " DNFillDisplay_ButtonClick "

    ''' <summary>
    ''' Works out the target row itself from the navigator position and the button type, then shows
    ''' that row's code. Any other button type keeps the position and redisplays the current row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnPosition As Integer
        Try
            lnPosition = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPosition = 0
                Case "Last"
                    lnPosition = moDataTable.Rows.Count - 1
                Case "Next"
                    lnPosition += 1
                Case "Prev"
                    lnPosition -= 1
            End Select

            ' A target outside 0 to Count-1 is ignored. With 5 rows, Next at position 4 gives 5,
            ' and nothing changes; Last gives 4.
            If lnPosition >= 0 And lnPosition <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows.Item(lnPosition).Item(0).ToString)
            End If

        Catch ex As Exception
            Dim liLineNo As Integer
            If (Regex.IsMatch(ex.StackTrace, ":line")) Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    liLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & liLineNo, "LCCM Error")
        End Try
    End Sub

#End Region ' End DNFillDisplay_ButtonClick

#Region " Code Validation "

#Region " ctxtSbrCode Text Leave "

    ''' <summary>
    ''' Runs the code checks only for a new record, in this order: blank, disallowed characters,
    ''' then a duplicate in the table. Each failure shows a message and returns focus to the code
    ''' field.
    ''' </summary>
    Private Sub ctxtSbrCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtSbrCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Then


                If ctxtSbrCode.Text.Trim() = "" Then
                    XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ctxtSbrCode.Focus()
                    Exit Sub
                End If


                If Code_NoJunk(ctxtSbrCode.Text) = True Then
                    XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbrCode.Focus()
                    Exit Sub
                End If

                ' SourceBranchCodeExist returns False when the code is already in the table and
                ' shows its own message, so False here means a duplicate.
                If SourceBranchCodeExist(ctxtSbrCode.Text) = False Then
                    ctxtSbrCode.Focus()
                    Exit Sub
                End If
            End If
        End If


    End Sub

#End Region

#Region " SourceBranchCodeExid Function "

    '****************************************************************************************************
    '	Procedure	:	Source code Checking 
    '	Input		:	cSourceBranchCode
    '	OutPut		:	LcFndRtn
    '****************************************************************************************************

    Public Function SourceBranchCodeExist(ByVal cSourceBranchCode As String) As Boolean
        ' Returns True when no row in tblidbisourcebr has this code. When one does, it returns
        ' False after showing "Code Already Exist" and moving focus to the code field. The code is
        ' trimmed and its quotes doubled as in DisplayRecords.
        Dim lcErrStr As String = ""
        Dim lcSourcecodeFind As String = ""

        lcSourcecodeFind = lcSourcecodeFind & " Select tblidbisourcebr.cSbrcode as cSbrcode from tblidbisourcebr tblidbisourcebr "
        lcSourcecodeFind = lcSourcecodeFind & " Where tblidbisourcebr.cSbrcode = '" & cSourceBranchCode.Trim().Replace("'", "''") & "' "

        Dim loSrcebrCodeFind = moLdconn.LD_DataReader(lcSourcecodeFind, gcUserId, gcUserPass, gcDataString(0), lcErrStr, Nothing)
        If loSrcebrCodeFind.HasRows Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

            loSrcebrCodeFind.Close()
            ctxtSbrCode.Focus()
            Return False
        Else
            loSrcebrCodeFind.Close()
            Return True
        End If

    End Function

#End Region '

#End Region ' End Code Validation 

#Region " Name Validation "

#Region " ctxtSbrname Text Leave "

    ''' <summary>
    ''' Runs for both insert and edit and checks the name in three steps: blank, leading digit, then
    ''' disallowed characters.
    ''' </summary>
    Private Sub ctxtSbrname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtSbrname.Leave
        If Not IsExiting Then
            If Not (mCucat = "I" Or mCucat = "U") Then
                Exit Sub
            End If

            If ctxtSbrname.Text.Trim() = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                ctxtSbrname.Focus()
                Exit Sub
            End If

            ' The blank test above ensures the name has at least one character to take.
            If IsNumeric(ctxtSbrname.Text.Trim.Substring(0, 1)) Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSbrname.Focus()
                Exit Sub
            End If

            If Code_NoJunk(ctxtSbrname.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSbrname.Focus()
                Exit Sub
            End If
        End If
    End Sub

#End Region ' End text Leave 

#End Region ' End Name Validation

#Region " Regioncode and Citycode FillCombo "

#Region " Regioncode and Citycode and City and State Fillcombo "

    ''' <summary>
    ''' Loads the four lookup editors from their tables. The aliases CREGIONNAME and CCITYNAME are
    ''' the column names the LostFocus handlers below ask for.
    ''' </summary>
    Private Sub FillComboBox()
        '*************************************************************************************************
        '                   fillcombo for Region and City codes and City and State 
        Dim lcerrstr As String
        Dim lcquery As String = ""

        lcquery = lcquery & " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        lcquery = lcquery & " from tblidbiregion tblidbiregion "
        lcerrstr = moLdconn.LD_FillLookUpCombo(Me.leRegionCode, lcquery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcquery = ""
        lcquery = lcquery & " Select tblidbicity.cCityCode as CCITYCODE, tblidbicity.cCityName as CCITYNAME "
        lcquery = lcquery & " from tblidbicity tblidbicity "
        lcerrstr = moLdconn.LD_FillLookUpCombo(Me.leCityCode, lcquery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcquery = ""
        ' Reads the same city table as leCityCode, but the name column is aliased CCITY, the alias
        ' DisplayRecords uses for the branch's stored city text.
        lcquery = lcquery & " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        lcquery = lcquery & " from tblIdbicity tblIdbicity"
        lcerrstr = moLdconn.LD_FillLookUpCombo(Me.leCityMast, lcquery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcquery = ""
        lcquery = lcquery & " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        lcquery = lcquery & " from tblidbistate tblidbistate"
        lcerrstr = moLdconn.LD_FillLookUpCombo(Me.leStateMast, lcquery, gcUserId, gcUserPass, gcDataString(0), Nothing)

    End Sub

    ''' <summary>
    ''' Copies the name column of the selected region row into the read-only name box each time the
    ''' lookup loses focus; the blank check is in the Leave handler below.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtRegionName.Text = leRegionCode.GetColumnValue("CREGIONNAME")
        ctxtRegionName.Enabled = False
    End Sub

    ''' <summary>
    ''' Does the same for the city lookup, reading its CCITYNAME column.
    ''' </summary>
    Private Sub leCityCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.LostFocus
        ctxtCityName.Text = leCityCode.GetColumnValue("CCITYNAME")
        ctxtCityName.Enabled = False
    End Sub

#End Region '

#Region " Region code Leave "

    ''' <summary>
    ''' A blank region code is rejected only while adding or editing, and focus returns to the
    ''' lookup.
    ''' </summary>
    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.Leave
        If Not IsExiting Then
            If leRegionCode.Text.Trim() = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                leRegionCode.Focus()
                Exit Sub
            End If
        End If

    End Sub

#End Region ' End Regioncode Leave

#Region " City code Leave "

    ''' <summary>
    ''' A blank city code is rejected under the same mode rule as the region code.
    ''' </summary>
    Private Sub leCityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.Leave
        If Not IsExiting Then
            If leCityCode.Text.Trim() = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("City Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                leCityCode.Focus()
                Exit Sub
            End If
        End If

    End Sub

#End Region ' End city code Leave 

#End Region ' End Regioncode and Citycode FillCombo

#Region " Pin code Leave "

    ''' <summary>
    ''' Applies the same Code_NoJunk test used for code and name, in insert and edit modes only. A
    ''' True result sends focus back to the pin field.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPinCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then


                If Code_NoJunk(ctxtPinCode.Text) = True Then
                    XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtPinCode.Focus()
                    Exit Sub
                End If

            End If
        End If
    End Sub

#End Region ' End pin code leave

#Region " Exel Sheet Creating"

    ''' <summary>
    ''' Exports the whole table with the same columns and captions as Browse. Nothing opens when the
    ''' query returns no rows. Errors go to the shared CatchOperations handler rather than the
    ''' line-number box used elsewhere.
    ''' </summary>
    Private Sub frmidbisourcebrmast_frmExcel() Handles Me.frmExcel
        Try
            Dim lcReportStr As String = ""
            Dim lcErrStr As String = ""
            lcReportStr = ""
            lcReportStr = lcReportStr & " Select tblidbisourcebr.cSbrcode as ""Source-Code"",tblidbisourcebr.cSbrname as ""Source Branch Name"", "
            lcReportStr = lcReportStr & " tblidbisourcebr.cRegioncode as ""Region Code"", tblidbisourcebr.cCityCode as ""City Code"", "
            lcReportStr = lcReportStr & " tblidbisourcebr.cAddress1 as ""Address-1"", tblidbisourcebr.cAddress2 as ""Address-2"", "
            lcReportStr = lcReportStr & " tblidbisourcebr.cAddress3 as ""Address-3"", tblidbisourcebr.cCountry as ""Country"", "
            lcReportStr = lcReportStr & " tblidbisourcebr.cState as ""State"", tblidbisourcebr.cCity as ""City"", tblidbisourcebr.cPin as ""Pin-Code"", "
            lcReportStr = lcReportStr & " tblidbisourcebr.cPhonenumber as ""Phone No."", tblidbisourcebr.cFaxnumber as ""Fax-Number"", "
            lcReportStr = lcReportStr & " tblidbisourcebr.cContactPerson as ""Contact Person"" From tblidbisourcebr tblidbisourcebr "

            lcReportStr = lcReportStr & " Order by tblidbisourcebr.cSbrcode "

            Dim DataSet As DataTable = GetDataTable(lcReportStr)
            If DataSet IsNot Nothing Then
                If DataSet.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(DataSet, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub


#End Region ' End Exel Sheet Creating

#Region " SizeChanged "

    ''' <summary>
    ''' When this form is maximized, the three listed controls on frmMenu are sent behind the other
    ''' controls.
    ''' </summary>
    Private Sub frmidbisourcebrmast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf (Me.WindowState = FormWindowState.Minimized) Or (Me.WindowState = FormWindowState.Normal) Then
            With frmMenu
            End With
        End If
    End Sub

#End Region ' End SizeChanged

#Region " KeyDown "

    Private Sub frmidbisourcebrmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'CTRL+P used for Previous

        If mCucat <> "I" And mCucat <> "U" Then
            ' Navigation and help keys work only outside insert and edit modes, so another record
            ' cannot replace a pending entry. P and N simulate clicks on the navigator's Prev and
            ' Next buttons.
            If e.KeyCode = Keys.P Then ' ctrl+p
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                'CTRL+N used for Next
            ElseIf e.KeyCode = Keys.N Then 'Ctrl+n
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the compiled help file in the startup folder at this form's topic.
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2990")
            End If
        End If
    End Sub

#End Region ' End KeyDown

#Region " ctxtAddress1_KeyDown "

    ''' <summary>
    ''' One F1 handler serves all sixteen listed editors. It picks a help topic by the sender's
    ''' Name, and the three address boxes share a single topic. Under Option Compare Text the name
    ''' tests ignore case, so "ctxtPincode" also matches a control named ctxtPinCode. The region and
    ''' city name boxes match no branch, so F1 there opens nothing here.
    ''' </summary>
    Private Sub ctxtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtContactPerson.KeyDown, ctxtFaxnumber.KeyDown, ctxtPhonenumber.KeyDown, ctxtSbrCode.KeyDown, ctxtSbrname.KeyDown, ctxtAddress1.KeyDown, ctxtAddress2.KeyDown, ctxtAddress3.KeyDown, leCityMast.KeyDown, leStateMast.KeyDown, ctxtPinCode.KeyDown, ctxtCountry.KeyDown, leRegionCode.KeyDown, leCityCode.KeyDown, ctxtRegionName.KeyDown, ctxtCityName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Dim objname = sender.name
                If objname = "ctxtSbrCode" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2367")
                ElseIf objname = "ctxtSbrname" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2368")
                ElseIf objname = "leRegionCode" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2369")
                ElseIf objname = "leCityCode" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2370")
                ElseIf objname = "ctxtAddress1" OrElse objname = "ctxtAddress2" OrElse objname = "ctxtAddress3" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2371")
                ElseIf objname = "leCityMast" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2372")
                ElseIf objname = "ctxtPincode" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2373")
                ElseIf objname = "leStateMast" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2374")
                ElseIf objname = "ctxtCountry" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2375")
                ElseIf objname = "ctxtPhonenumber" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2376")
                ElseIf objname = "ctxtFaxNumber" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2377")
                ElseIf objname = "ctxtContactPerson" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2378")
                End If
            End If
        Catch ex As Exception
            Dim liLineNo As Integer
            If (Regex.IsMatch(ex.StackTrace, ":line")) Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    liLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & liLineNo, "ZENSATRO Error")
        Finally
        End Try
    End Sub

#End Region ' End ctxtAddress1_KeyDown

End Class
