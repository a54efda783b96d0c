' Records audit rows for user actions in a DevExpress bar-menu UI through one lazily created
' shared instance. Menu clicks log OptionOpened, and toolbar clicks are matched to a UserAction
' member by item name. Both go through RegisterAction, which sends a stored-procedure call with
' the menu name, caption, action and assembly version. On form closing, an Exit is logged and the
' form's toolbar click handler is detached, using BarManagerList. Text compare makes the "New",
' "N" and "99" checks ignore case.
Option Compare Text
Imports DevExpress.XtraBars
Imports System.Reflection

Public Class ActionAudit
    ''' <summary>
    ''' Maps a menu BarButtonItem to its BarManager; frm_FormClosing only logs Exit for menus that
    ''' have an entry here.
    ''' </summary>
    Public BarManagerList As Hashtable
    Private Sub New()
        BarManagerList = New Hashtable

    End Sub
    Private Shared _Instance As ActionAudit = Nothing


    Public Enum UserAction
        Add
        Edit
        Refresh
        Delete
        Save
        Excel
        Find
        Browse
        [Exit]
        Transmit
        ReTransmit
        Verify
        UnVerify
        ReInitialiseBatch
        Navigate
        OptionOpened
        ReportGenerate
        PasswordChange
        Login
        Logout
        ExportUCC
        EditClientCode
        BrokSlabVerify
        QuickSearch
        Print
        Export
        Import
        Connect
    End Enum

    ''' <summary>
    ''' Creates the single instance on first access and returns that same object on every later
    ''' call.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As ActionAudit
        Get
            If _Instance Is Nothing Then
                _Instance = New ActionAudit
            End If

            Return _Instance
        End Get
    End Property


    Public Sub BarMgrMenuFrm_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If TypeOf e.Item Is BarButtonItem Then
            RegisterAction(UserAction.OptionOpened, e.Item.Name, e.Item.Caption)
        End If
    End Sub
    Public Sub BarMgrOperation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        
        Dim mnubutton As Object = Nothing
        ' The UCMenuBar branch parses without a name check, so every toolbar item name there must
        ' match a UserAction member exactly.
        If TypeOf (TryCast(sender, BarManager).Form) Is UCMenuBar Then
            mnubutton = TryCast(TryCast(sender, BarManager).Form, UCMenuBar).mnuParentFrm
            Instance.RegisterAction(CType([Enum].Parse(GetType(UserAction), e.Item.Name), UserAction), CType(mnubutton, BarButtonItem))
        ElseIf TypeOf (TryCast(sender, BarManager).Form) Is IMenuDetails Then
            mnubutton = TryCast(sender.Form, IMenuDetails).Menu
            ' A name that is not a member and is not "New" is not logged.
            If [Enum].GetNames(GetType(UserAction)).Contains(e.Item.Name) Then
                Instance.RegisterAction(CType([Enum].Parse(GetType(UserAction), e.Item.Name), UserAction), CType(mnubutton, BarButtonItem))
            ElseIf e.Item.Name = "New" Then
                Instance.RegisterAction(UserAction.Add, CType(mnubutton, BarButtonItem))
            End If
        End If


     
        
    End Sub


    ''' <summary>
    ''' Returns without logging when menuName is null or empty.
    ''' </summary>
    Public Sub RegisterAction(ByVal actiontype As UserAction, ByVal menuName As String, ByVal menuCaption As String) 'actiontype is the action performed thru Enum UserAction
        If String.IsNullOrEmpty(menuName) Then Exit Sub
        Dim message As Object
        Dim actionStr As String = [Enum].GetName(GetType(UserAction), actiontype)
        Dim lstProcPara As New ArrayList
        With lstProcPara
            .Add("Oresult¥O¥C¥")
            ' Removes mnemonic ampersands, so a caption of "&Save" is stored as "Save".
            .Add("icOptionName¥I¥C¥" + menuCaption.Replace("&", ""))
            .Add("icEventName¥I¥C¥" + actionStr)
            .Add("icMenuName¥I¥C¥" + menuName)
            .Add("icVersionNo¥I¥C¥" + GetAppVersion())
        End With
        message = LD_ExecProcedure("Zensatro.sp_ActionAuditDetail", lstProcPara, gcUserId, gcUserPass, gcDataString(0), 1L)
        ' "99" is taken as success; any other reply, after trimming, is shown to the user.
        If Trim(CStr(message)) <> "99" Then ZensatroShowMessage(CStr(message), "Action Audit", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
    End Sub

    Public Sub RegisterAction(ByVal actiontype As UserAction, ByVal menu As BarButtonItem)
        ' Any value other than "N" logs the fixed Client Master Setup name instead of the clicked
        ' menu.
        If gctransmitclmast = "N" Then
            RegisterAction(actiontype, menu.Name, menu.Caption)
        Else
            RegisterAction(actiontype, "Client Master Setup", "MastInfo")
        End If

    End Sub


    Public Function GetAppVersion() As String 'get the version of Application from the assembly file
        Dim currentAssembly As Assembly = Assembly.GetExecutingAssembly()

        Dim ver As Version = currentAssembly.GetName().Version

        Return ver.ToString()

    End Function


    ' Joined from the other ActionAudit version (ActionAudit.vb): LDToolBar attaches it to each screen's closing.
    Public Sub frm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' Detaches itself first, so one subscription logs at most one Exit for the form.
        RemoveHandler TryCast(sender, Form).FormClosing, AddressOf Instance.frm_FormClosing
        Dim mnuparent As Object = Nothing
        If TypeOf sender Is FrmCore Then
            mnuparent = TryCast(sender, FrmCore).mnuBarAutomate.mnuParentFrm
        ElseIf TypeOf sender Is IMenuDetails Then
            mnuparent = TryCast(sender, IMenuDetails).Menu
        End If
        If mnuparent IsNot Nothing Then
            If BarManagerList.Contains(mnuparent) Then
                Dim barmgr As DevExpress.XtraBars.BarManager = BarManagerList(mnuparent)
                Instance.RegisterAction(UserAction.Exit, mnuparent)
                ' Stops auditing clicks from this bar manager and drops the entry, so a later
                ' close logs nothing.
                RemoveHandler barmgr.ItemClick, AddressOf Instance.BarMgrOperation_ItemClick
                BarManagerList.Remove(mnuparent)
            End If
        End If
    End Sub
End Class
