' Maintains DST master records: on load the form builds its toolbar, binds the ordered list of DST
' codes to the DNFillDisplay navigator, fills the lookups, shows the first code's record and locks
' the editors. Toolbar clicks and Escape are turned into form events; Add and Browse are handled
' here, and other handlers share the mode flag mCucat. Database reads go through LD_DataTable,
' which reports status in lcErr. A first two characters other than "99" are treated as failure,
' and the rest of the string is shown as the message. Option Compare Text makes every string "="
' here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Linq

Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar helper that builds the items on brMainMenu and later switches them between states.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar

    ''' <summary>
    ''' Holds the DST code list; FillDNFillDisplay replaces it, and Load reads its first row to
    ''' choose the starting record.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' The wait form is shown before the controls are built; Load hides it as the last step of its
    ''' Try block.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every close request is cancelled while IsExiting is false, so the form stays open until that
    ''' flag is set.
    ''' </summary>
    Private Sub frmidbidstmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    Private Sub frmidbidstmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key. It runs the refresh handler, which sets mCucat to "R" only
        ' after confirmation.
        If e.KeyChar = Chr(27) Then
            RaiseEvent frmRefresh()
        End If
    End Sub
    Private Sub frmidbidstmast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The window's own close button is disabled.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Space closes an open lookup dropdown; the same setting is repeated for each lookup
        ' editor.
        Me.leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0

        Dim lcErr As String = ""

        Try
            Dim mToolbarOptions As New ArrayList()
            With mToolbarOptions

                ' Each option is a caption with an "&" access key, then "$" and a number, in the
                ' format LD_ToolBar reads.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")

            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, mToolbarOptions)
            ' The code list must be loaded before the first-row read below, which depends on
            ' moDataTable.
            FillDNFillDisplay()
            FillComboBox()

            ' For example, with codes "D01" and "D02", record "D01" is displayed; with no rows the
            ' fields are left as they are.
            If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)

            ' The form starts in view mode: controls are locked, and every toolbar item except
            ' Save is enabled.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lc As Object In brMainMenu.Items
                If lc.name = "Save" Then
                    lc.enabled = False
                Else
                    lc.enabled = True
                End If
            Next lc
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub FillDNFillDisplay()
        Try
            Dim lcErr As String = ""
            Dim lcQuery As String = ""
            ' Only the codes are read, sorted so navigator order matches code order.
            lcQuery &= " Select tblidbiDST.cDstcode As cDstcode From tblidbiDST tblidbiDST "
            lcQuery &= " Order by tblidbiDST.cDstcode "
            moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            ' On a failure status the message is shown and the method returns before the table is
            ' bound.
            If Not lcErr.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' An empty result leaves the navigator's data source unchanged.
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcQuery As String = ""
            Dim lcErr As String = ""
            Dim dt As DataTable
            ' In VB an empty string equals Nothing, so both "" and a null code return without
            ' querying.
            If Lcstr = Nothing Then Exit Sub
            lcQuery = ""
            lcQuery &= " Select tblidbiDST.cDstcode as cDstcode,tblidbiDST.cDstname as cDstname,tblidbiDST.cRegioncode as cRegionCode, "
            lcQuery &= " tblidbiRegion.cRegionname as cRegionname,tblidbiDST.cCitycode as cCitycode,tblidbiCity.cCityname as cCityname, "
            lcQuery &= " tblidbiDST.cBranchcode as CSBRCODE, tblidbisourcebr.cSbrname as CSBRNAME,tblidbiDST.cAddress1 as cAddress1, "
            lcQuery &= " tblidbiDST.cAddress2 as cAddress2, tblidbiDST.cAddress3 as cAddress3, tblidbiDST.cCountry as cCountry, "
            lcQuery &= " tblidbiDST.cState as CSTATE, tblidbiDST.cCity as CCITY, tblidbiDST.cPin as cPin, tblidbiDST.cPhonenumber as cPhonenumber, "
            lcQuery &= " tblidbiDST.cFaxnumber as cFaxnumber, tblidbiDST.cMobilenumber as cMobilenumber,tblidbiDST.cSendsms as cSendSms, "
            lcQuery &= " tblidbiDST.cEmailaddress as cEmailID, tblidbiDST.cContactperson as cContactPerson From tblidbiDST tblidbiDST, "
            ' The (+) markers are Oracle outer joins: a DST row is still returned when its city,
            ' region or branch has no match, and the joined names then come back empty.
            lcQuery &= " tblIdbiregion tblIdbiregion, tblIdbicity tblIdbicity, tblidbisourcebr tblidbisourcebr Where tblidbiDST.cCitycode=tblIdbicity.cCitycode(+) "
            lcQuery &= " and tblidbiDST.cRegioncode=tblidbiRegion.cRegioncode(+) and tblidbiDST.cBranchcode=tblidbisourcebr.csbrcode(+) "
            ' The code is trimmed and single quotes are doubled, e.g. O'K becomes 'O''K' inside
            ' the literal.
            lcQuery &= " and tblidbiDST.cDstcode = '" & Lcstr.Trim.Replace("'", "''") & "' "
            dt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            ' Unlike the code-list load, a failure status only shows the message and the row check
            ' below still runs.
            If Not lcErr.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' When no row matches, every control keeps its previous value.
            If dt.Rows.Count = 0 Then Exit Sub

            Me.ctxtDSTCode.Text = Trim(dt(0).Item("cDSTCode").ToString)
            Me.ctxtDSTName.Text = Trim(dt(0).Item("cDSTName").ToString)
            Me.leRegionCode.Text = Trim(dt(0).Item("CREGIONCODE").ToString)
            Me.ctxtRegionName.Text = Trim(dt(0).Item("CREGIONNAME").ToString)
            Me.leCityCode.Text = Trim(dt(0).Item("cCityCode").ToString)
            Me.ctxtCityDescription.Text = Trim(dt(0).Item("cCityname").ToString)
            ' The city lookup is filled with the record's own city field.
            Me.leCityMast.Text = Trim(dt(0).Item("CCITY").ToString)
            Me.leBranchCode.Text = Trim(dt(0).Item("CSBRCODE").ToString)
            Me.ctxtBranchName.Text = Trim(dt(0).Item("CSBRNAME").ToString)
            Me.ctxtAddress1.Text = Trim(dt(0).Item("cAddress1").ToString)
            Me.ctxtAddress2.Text = Trim(dt(0).Item("cAddress2").ToString)
            Me.ctxtAddress3.Text = Trim(dt(0).Item("cAddress3").ToString)
            Me.ctxtPinCode.Text = Trim(dt(0).Item("cPin").ToString)
            Me.leStateMast.Text = Trim(dt(0).Item("cState").ToString)
            Me.ctxtCountry.Text = Trim(dt(0).Item("cCountry").ToString)

            Me.ctxtPhonenumber.Text = Trim(dt(0).Item("cPhonenumber").ToString)
            Me.ctxtFaxnumber.Text = Trim(dt(0).Item("cFaxnumber").ToString)
            Me.ctxtMobileNumber.Text = Trim(dt(0).Item("cMobileNumber").ToString)
            ' The box is checked only for "Y"; because of Option Compare Text, "y" matches too.
            Me.chkSendSMS.Checked = IIf(Trim(dt(0).Item("cSendSMS").ToString) = "Y", True, False)
            Me.ctxtEmailID.Text = Trim(dt(0).Item("cEmailID").ToString)
            Me.ctxtContactPerson.Text = Trim(dt(0).Item("cContactPerson").ToString)

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Routes each toolbar item to a form event by comparing the item's Name; any other name does
    ''' nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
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
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form into insert mode: the controls are cleared and unlocked, mCucat is set to "I"
    ''' and the toolbar is switched to its "New" state.
    ''' </summary>
    Private Sub frmidbidstmast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"

        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each lc As Object In brMainMenu.Items
            ' Refresh and Exit are turned off while a new record is being entered.
            If lc.name = "Refresh" Or lc.name = "Exit" Then
                lc.enabled = False
            End If
        Next lc
        ' Locking the navigator stops a move from loading another record over the new entry, and
        ' the name boxes are locked because the code lookups fill them.
        Me.DNFillDisplay.Enabled = False
        Me.ctxtRegionName.Enabled = False
        Me.ctxtCityDescription.Enabled = False
        Me.ctxtBranchName.Enabled = False

        Me.ctxtDSTCode.Text = ""
        Me.ctxtDSTCode.Focus()
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog on all DST rows, using display aliases as column captions,
    ''' and then loads the chosen code.
    ''' </summary>
    Private Sub frmidbidstmast_frmBrowse() Handles Me.frmBrowse
        Using mFrmCommonBrowse As New FrmCommonBrowse
        Dim lcquery As String = ""
        lcquery = ""
        lcquery &= " Select tblidbiDST.cDstcode as ""DST-Code"",tblidbiDST.cDstname as ""DST-Name"", "
        lcquery &= " tblidbiDST.cRegioncode as ""Region Code"",tblidbiDST.cCitycode as ""City Code"", "
        lcquery &= " tblidbiDST.cBranchcode as ""Branch Code"",tblidbiDST.cAddress1 as ""Address-1"", "
        lcquery &= " tblidbiDST.cAddress2 as ""Address-2"",tblidbiDST.cAddress3 as ""Address-3"", "
        lcquery &= " tblidbiDST.cCountry as ""Country"",tblidbiDST.cState as ""State"", "
        lcquery &= " tblidbiDST.cCity as ""City"",tblidbiDST.cPin as ""PinCode"", "
        lcquery &= " tblidbiDST.cPhonenumber as ""Phone Number"",tblidbiDST.cFaxnumber as ""Fax Number"", "
        lcquery &= " tblidbiDST.cMobilenumber as ""Mobile Number"",tblidbiDST.cSendsms as ""Send SMS"", "
        lcquery &= " tblidbiDST.cEmailaddress as ""Email ID"",tblidbiDST.cContactperson as ""Contact Person"" "
        lcquery &= " From tblidbiDST tblidbiDST Order by tblidbiDST.cDstcode "

        With mFrmCommonBrowse
            .pcBrowFormCap = "Browse : NORBENO-DST Master Details"
            ' One width per selected column, 18 in all; the narrow 30 is the sixteenth column,
            ' "Send SMS".
            .pcColWidth = "100,200,100,100,100,200,200,200,100,100,100,150,150,150,150,30,150,150"
            .pcBrowQuery = lcquery
            ' Names the key column whose value the dialog hands back.
            .pcBrowseInputString = "cDstcode"
            .ShowDialog(Me)

            ' An empty return means nothing was chosen; leaving here still disposes the dialog
            ' through Using.
            If .pcBrowRetString = String.Empty Then Exit Sub
            'Display the appropriate Record
            Call DisplayRecords(mFrmCommonBrowse.pcBrowRetString)
            ' After the record is loaded, the navigator is moved to the position the dialog
            ' reports so the two stay in step.
            Me.DNFillDisplay.Position = .pnNetPosition
        End With
        End Using
    End Sub

End Class
