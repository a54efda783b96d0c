' Names the UTI masters' files call (group B-IDBI-UTI-masters) that no file of this program holds.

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
