' Names the UTI masters' files call that no file of this program holds.

''' <summary>The SIP details screen's field piece declares four notifications of its detail grid; nothing raises them.</summary>
Public Delegate Sub DetailsNotify1Handler()
Public Delegate Sub DetailsNotify2Handler()
Public Delegate Sub DetailsNotify3Handler()
Public Delegate Sub DetailsNotify4Handler()

Partial Public Class LDcommonFunctions
    ''' <summary>
    ''' The NACH entry's load makes its editors read-only and then hands them here: each takes the colour of an
    ''' editor that has not the focus, the window colour.
    ''' </summary>
    Public Sub LD_LostFocus_Color_New(ByVal p_Controls() As Object)
        For Each loControl In p_Controls
            If TypeOf loControl Is Control Then CType(loControl, Control).BackColor = SystemColors.Window
        Next
    End Sub
End Class

''' <summary>The agent master's field piece declares a notification to clear its user-defined text fields; nothing raises it.</summary>
Public Delegate Sub ToClearUDTTextEditsEventHandler()

''' <summary>
''' User Level Setting (frmUtiUserMenuRole): this program's pieces (.3.2, .4.2, .6) hold its toolbar jobs over tblutiuser
''' but not its load, toolbar dispatch, record display or group look-up, which its other pieces (.4.vb) do over another
''' program's builders; they are written here as the UTI masters have them.
''' </summary>
Partial Public Class frmUtiUserMenuRole
    Private Sub frmUtiUserMenuRole_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, New ArrayList From {"&Add$0", "&Edit$1", "&Delete$2", "&Save$3", "Ex&cel$4", "Sear&ch$5", "&Browse$6", "E&xit$7"})
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem As Object In brMainMenu.Items
                loItem.enabled = loItem.name <> "Save"
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Raises the toolbar item's event by the item's name.</summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add" : RaiseEvent frmAdd()
                Case "Edit" : RaiseEvent frmEdit()
                Case "Save" : RaiseEvent frmSave()
                Case "Refresh" : RaiseEvent frmRefresh()
                Case "Delete" : RaiseEvent frmDelete()
                Case "Browse" : RaiseEvent frmBrowse()
                Case "Find" : RaiseEvent frmFind()
                Case "Exit" : RaiseEvent frmExit()
                Case "Excel" : RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Shows one user of tblutiuser; no match leaves the form as it was.</summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            If Lcstr = Nothing Then Exit Sub
            Dim lcQuery As String = " Select cuserid, cusername, cdepartment, cgroupid, cuserlock, cuserbranch, cuserbankid, cuseremailid, cloginstatus, cuseridstatus from tblutiuser "
            ' The program's data call takes no bind values (HO and Branch alike): the code's quotes are doubled.
            lcQuery &= " Where cuserid = '" & Lcstr.Trim.Replace("'", "''") & "' "
            Dim dt As DataTable = GetDataTable(lcQuery)
            If dt.Rows.Count = 0 Then Exit Sub
            ctxtUserID.Text = Trim(dt(0).Item("cuserid").ToString)
            ctxtUserName.Text = Trim(dt(0).Item("cusername").ToString)
            ctxtDepartment.Text = Trim(dt(0).Item("cdepartment").ToString)
            leGroup.EditValue = Trim(dt(0).Item("cgroupid").ToString)
            ccboUserLock.Text = If(Trim(dt(0).Item("cuserlock").ToString) = "Y", "Lock", "Unlock")
            ctxtBranch.Text = Trim(dt(0).Item("cuserbranch").ToString)
            ctxtBankID.Text = Trim(dt(0).Item("cuserbankid").ToString)
            ctxtEmailID.Text = Trim(dt(0).Item("cuseremailid").ToString)
            ccboLoginStatus.Text = Trim(dt(0).Item("cloginstatus").ToString)
            ccbouseridstatus.Text = Trim(dt(0).Item("cuseridstatus").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>The group look-up lists the user groups of tblutigroup.</summary>
    Private Sub leGroup_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
        Dim lcErr As String = ""
        leGroup.Properties.DataSource = LD_DataTable(" Select cgroupid as GroupKey from tblutigroup order by cgroupid ", gcUserId, gcUserPass, gcDataString(0), lcErr).DefaultView
        leGroup.Properties.DisplayMember = "groupkey"
        leGroup.Properties.ValueMember = "groupkey"
    End Sub
End Class

''' <summary>The user group master's field piece declares six notifications; nothing raises them.</summary>
Public Delegate Sub GroupMasterEventHandler1()
Public Delegate Sub GroupMasterEventHandler2()
Public Delegate Sub GroupMasterEventHandler3()
Public Delegate Sub GroupMasterEventHandler4()
Public Delegate Sub GroupMasterEventHandler5()
Public Delegate Sub GroupMasterEventHandler6()

''' <summary>
''' User Group Master (frmutigroupmaster): its layout and fields are this screen's, but its code pieces are another
''' program's (events and toolbars of several programs, TORVEDOR's hidden strings) and name neither its tables' columns
''' beyond the group (tblutigroup) nor what its save sends. Written here: it shows the group the user browses to (or the
''' one User Group Approval opens it for) and closes; saving a group's roles and menu rights is not written.
''' </summary>
Partial Public Class frmutigroupmaster
    Private components As System.ComponentModel.IContainer
    Private moLDToolBar As New LDToolBar
    Private moLdcommFunc As New LDcommonFunctions
    Private IsExiting As Boolean
    ''' <summary>Set by User Group Approval before it shows the screen: the group to show, and no menu item to give back.</summary>
    Public pccalledbyverify As Boolean
    Public pcgroupid As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub frmutigroupmaster_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    Private Sub frmutigroupmaster_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, New ArrayList From {"&Browse$6", "E&xit$7"})
            Dim lcErr As String = ""
            Dim dt As DataTable = LD_DataTable(" Select cgroupid from tblutigroup order by cgroupid ", gcUserId, gcUserPass, gcDataString(0), lcErr)
            DisplayRecords(If(pccalledbyverify, pcgroupid, If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString, "")))
            moLdcommFunc.LD_EnableChange(Me, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Shows one group of tblutigroup.</summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        If Lcstr = Nothing Then Exit Sub
        ' The program's data call takes no bind values (HO and Branch alike): the code's quotes are doubled.
        Dim dt As DataTable = GetDataTable(" Select cgroupid, cgroupname from tblutigroup where cgroupid = '" & Lcstr.Trim.Replace("'", "''") & "' ")
        If dt.Rows.Count = 0 Then Exit Sub
        ctxtGroupID.Text = Trim(dt(0).Item("cgroupid").ToString)
        ctxtGroupName.Text = Trim(dt(0).Item("cgroupname").ToString)
    End Sub

    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Browse"
                    Dim loBrowse As New FrmCommonBrowse
                    With loBrowse
                        .pcBrowFormCap = "Browse : UTI User Group Details"
                        .pcColWidth = "100,250,80"
                        .pcBrowQuery = " Select cgroupid as ""Group ID"", cgroupname as ""Group Name"", capproved as ""Approved"" from tblutigroup order by cgroupid "
                        .pcBrowseInputString = "cgroupid"
                        .ShowDialog(Me)
                        If .pcBrowRetString <> String.Empty Then DisplayRecords(.pcBrowRetString)
                    End With
                Case "Exit"
                    IsExiting = True
                    If Not pccalledbyverify Then
                        With frmMenu
                            .mnucompparameter.Enabled = True
                            .mnCompany.Enabled = True
                            .mnumandatory.Enabled = True
                            .mnuResetDisplay.Enabled = True
                            .mnuUtiUserGroupMast.Enabled = True
                        End With
                    End If
                    Me.Close()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class

Partial Public Class frmUtiUserMenuRole
    ''' <summary>Set by User Level Approval before it shows the screen: the user to show.</summary>
    Public pccalledbyverify As Boolean
    Public pcuserid As String = ""

    Private Sub frmUtiUserMenuRole_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        If pccalledbyverify Then DisplayRecords(pcuserid)
    End Sub
End Class

Partial Public Class WaitForm
    ''' <summary>The text under the wait window's picture, which NACH registration's load sets once it has loaded.</summary>
    Public WriteOnly Property pPicCaption As String
        Set(ByVal value As String)
            SetLoadingMsg = value
        End Set
    End Property
End Class
