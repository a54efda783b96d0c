Option Compare Text
''' <summary>
''' Single shared instance that records user actions through the AuditAction procedure.
''' BarManagerList maps each menu object to the bar manager whose ItemClick handler was attached for
''' it.
''' </summary>
Public Class ActionAudit
    Public Enum UserAction
        Add = 0
        Edit = 1
        Refresh = 2
        Delete = 3
        Save = 4
        Excel = 5
        Find = 6
        Browse = 7
        [Exit] = 8
        Transmit = 9
        ReTransmit = 10
        Verify = 11
        UnVerify = 12
        ReInitialiseBatch = 13
        Navigate = 14
        OptionOpened = 15
        ReportGenerate = 16
        PasswordChange = 17
        Login = 18
        Logout = 19
        ExportUCC = 20
        EditClientCode = 21
        BrokSlabVerify = 22
        QuickSearch = 23
        Print = 24
        Export = 25
        Import = 26
        Connect = 27
        File = 28
    End Enum

    Public BarManagerList As New System.Collections.Hashtable
    Shared m_ActionAudit As ActionAudit = Nothing
    ''' <summary>
    ''' Private so that Instance, created on first access, is the only object.
    ''' </summary>
    Private Sub New()
    End Sub
    Public Shared ReadOnly Property Instance() As ActionAudit
        Get
            If (m_ActionAudit Is Nothing) Then
                m_ActionAudit = New ActionAudit()
            End If
            Return m_ActionAudit
        End Get
    End Property

    Public Sub BarMgrMenuFrm_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If TypeOf e.Item Is DevExpress.XtraBars.BarButtonItem Then
            RegisterAction(UserAction.OptionOpened, e.Item.Name, e.Item.Caption)
        End If


    End Sub
    Public Sub BarMgrOperation_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim mnuparent As Object = Nothing
        ' In this branch the item name is parsed without a check, so it must equal a UserAction
        ' member name or Enum.Parse throws.
        If TypeOf (TryCast(sender, DevExpress.XtraBars.BarManager)).Form Is UCMenuBar Then
            mnuparent = TryCast((TryCast(sender, DevExpress.XtraBars.BarManager)).Form, UCMenuBar).mnuParentFrm
            Instance.RegisterAction(System.Enum.Parse(GetType(UserAction), e.Item.Name), mnuparent)
        ElseIf TypeOf (TryCast(sender, DevExpress.XtraBars.BarManager)).Form Is IMenuDetails Then
            mnuparent = TryCast(sender.Form, IMenuDetails).Menu
            If System.Enum.GetNames(GetType(UserAction)).Contains(e.Item.Name) Then
                Instance.RegisterAction(System.Enum.Parse(GetType(UserAction), e.Item.Name), mnuparent)
            ElseIf e.Item.Name = "Add" Then
                Instance.RegisterAction(UserAction.Add, mnuparent)
            End If

        End If
    End Sub
    Public Sub frm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' Detached first so the handler runs once per form.
        RemoveHandler TryCast(sender, Form).FormClosing, AddressOf Instance.frm_FormClosing
        Dim mnuparent As Object = Nothing
        If TypeOf sender Is FrmCore Then
            mnuparent = TryCast(sender, FrmCore).mnuBarAutomate.mnuParentFrm
        ElseIf TypeOf sender Is IMenuDetails Then
            mnuparent = TryCast(sender, IMenuDetails).Menu
        End If
        If mnuparent IsNot Nothing Then
            ' Exit is recorded only for menus registered in BarManagerList. The handler and the
            ' entry are then removed, so later clicks are not audited for that menu.
            If BarManagerList.Contains(mnuparent) Then
                Dim barmgr As DevExpress.XtraBars.BarManager = BarManagerList(mnuparent)
                Instance.RegisterAction(UserAction.Exit, mnuparent)
                RemoveHandler barmgr.ItemClick, AddressOf Instance.BarMgrOperation_ItemClick
                BarManagerList.Remove(mnuparent)
            End If
        End If
    End Sub


    Public Sub RegisterAction(ByVal actiontype As UserAction, ByVal menuName As String, ByVal menuCaption As String)
        ' Without a menu name nothing is recorded.
        If String.IsNullOrEmpty(menuName) Then
            Return
        End If

        Dim uActn As String = System.Enum.GetName(GetType(UserAction), actiontype)
        Dim listt As New ArrayList
        With listt
            .Add("EXEC AuditAction")
            ' Removes mnemonic ampersands, so "E&xit" is stored as "Exit".
            .Add("@PMENUCAPTION='" & menuCaption.Replace("&", ""))
            .Add("@PAction='" & uActn)
            .Add("@PMENUID='" & menuName)
            .Add("@PVersionID=" & GetAppVersion())
        End With
        Dim returndata As Object = A.SqlConnectionclass.ExecuteScalarList("EXEC AuditAction", listt, A.GlobalVariables.ConnectionString, A.GlobalVariables.DatabaseName, A.GlobalVariables.ServerNames(0), 1L)
        ' Any reply other than "Success" is shown to the user.
        If Trim(returndata) <> "Success" Then
            A.GlobalVariables.ShowMessage(returndata, "Auditing", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        End If
    End Sub
    Public Sub RegisterAction(ByVal actiontype As UserAction, ByVal menu As DevExpress.XtraBars.BarButtonItem)
        If menu IsNot Nothing Then
            ' The real name and caption are sent only when GCDueDatewise is "Y"; otherwise fixed
            ' text is recorded.
            If A.GlobalVariables.GCDueDatewise = "Y" Then
                RegisterAction(actiontype, menu.Name, menu.Caption)
            Else
                RegisterAction(actiontype, "Menu Option", "Menu Caption")
            End If
        End If
    End Sub
    Public Function GetAppVersion() As String
        Dim assembly As System.Reflection.Assembly
        assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim ver As Version = assembly.GetName().Version

        Return ver.ToString

    End Function

End Class
