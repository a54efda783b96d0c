' Members that the client master's pieces (FrmClientMaster_New, its tab user controls and frmShowMultiDPNSDL) call
' and no file holds: the delegate types of the events they declare, and the events their handlers name.

' The events of FrmClientMaster_New that its toolbar and form pieces raise, with no arguments.
Public Delegate Sub btnNewEventHandler()
Public Delegate Sub btnSaveEventHandler()
Public Delegate Sub btnEditEventHandler()
Public Delegate Sub btnDeleteEventHandler()
Public Delegate Sub btnLastEventHandler()
Public Delegate Sub btnFirstEventHandler()
Public Delegate Sub VerifyClickEvent1EventHandler()
Public Delegate Sub CloseFormEventHandler()
Public Delegate Sub evntValidClientIdentityEventHandler()
Public Delegate Sub EvntPrintLienNoticeEventHandler()
Public Delegate Sub EvntVerifySTCCEventHandler()
Public Delegate Sub EvntVerifySTCIEventHandler()
Public Delegate Sub evntverifyMVFEventHandler()
Public Delegate Sub evntVerifySTPEventHandler()
Public Delegate Sub evntVerifyBPEventHandler()
Public Delegate Sub evntVerifyLLPEventHandler()

Partial Public Class FrmClientMaster_New
    ' The requests its browse, fetch, edit, cancel, close and search handlers answer.
    Public Event ClientBrowseRequested()
    Public Event FetchClient()
    Public Event ClientEditRequested()
    Public Event CancelClicked()
    Public Event c987335012d1b5af0fb7369fb67316f35()
    Public Event ClientSearchRequested()

    ''' <summary>
    ''' Makes the tab user controls and puts each on its tab page, filling it; the pages of other firms' details
    ''' (NORBENO, VELNEDEX, UTI, Dalvezo, stock holding) stay hidden.
    ''' </summary>
    Private Sub InitializeComponentMain()
        gfrmClientMaster = Me
        Me.loUsrGenInfo = New UsrGenInfo(Me)
        Me.loUsrKRADetails = New UsrKRADetails
        Me.loUsrFATCADet = New UsrFATCADet
        Me.loUsrNSDLDetails = New UsrNSDLDetails
        Me.loUsrMultiFirm = New UsrMultiFirmDet
        Me.loUsrLDDetails = New UsrLDDetails
        Me.loUsrCDSLDetails = New UsrCDSLDetails
        Me.loUsrNORBENODetails = New UsrNORBENODet
        Me.loUsrJVDetails = New UsrJVDetails
        Me.loUsrSpecDetails = New UsrSpecDet
        Me.loUsrDalveZoDet = New UsrDalveZoDet
        Me.loUsrStockHolding = New UsrStockHolding
        Dim pages As New Dictionary(Of DevExpress.XtraTab.XtraTabPage, Control) From {
            {tabgeneralinfo, loUsrGenInfo}, {tbpgkradetails, loUsrKRADetails}, {tbpagFatcaDetails, loUsrFATCADet},
            {tablddetails, loUsrLDDetails}, {tabcdsldetails, loUsrCDSLDetails}, {tabnsdldetails, loUsrNSDLDetails},
            {tbPageMultifirm, loUsrMultiFirm}, {tabpageNORBENODetails, loUsrNORBENODetails}, {tabpageVELNEDEXDetails, loUsrJVDetails},
            {tabpageUTIDetails, loUsrSpecDetails}, {tbpagDalvezoSpecific, loUsrDalveZoDet}, {tbpagStkHoldPg, loUsrStockHolding}}
        For Each page In pages
            page.Value.Dock = DockStyle.Fill
            page.Key.Controls.Add(page.Value)
        Next
        ' The columns the load (FrmClientMaster_New.7) shows, hides or locks by field name.
        ClientMasterLayout.Fields(loUsrLDDetails.grVwldbankdetails, "bnkstrLabel", "bnkstrfavouringname", "bnkstrBankBranchName", "bnkstraccounttype", "bnkstrmicrnumber", "bnkstrnostro")
        ClientMasterLayout.Fields(loUsrLDDetails.grVwdpdetails, "nomstractype", "nomstrintestatesha", "nomstrNomiPercentage", "nomstrdematacid")
        ClientMasterLayout.Fields(loUsrKRADetails.grvwkradirector, "strpantype3", "strorgtype3")
        ' The multi-firm grid shows the firm and client code of its rows (sp_clientmastergrids): its designer's columns
        ' lost their fields, and a view with columns makes none of its own.
        loUsrMultiFirm.grVwMultifirmDetails.Columns.AddVisible("LD_FIRMNAME")
        loUsrMultiFirm.grVwMultifirmDetails.Columns.AddVisible("CTXTMFBROKERCODE")
        tabpageNORBENODetails.PageVisible = False
        tabpageVELNEDEXDetails.PageVisible = False
        tabpageUTIDetails.PageVisible = False
        tbpagStkHoldPg.PageVisible = False
        tbpagDalvezoSpecific.PageVisible = False
    End Sub

End Class

Partial Public Class UsrLDDetails
    ' Controls whose events the L&D pieces handle and that no designer piece declares: the sub-broker lookups of
    ' the segment grid and the nominee's pager and third phone.
    Friend WithEvents RepoldSubbrokcode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents Repoldsubbrk1and2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents ctxtldnomineepager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineetel3 As DevExpress.XtraEditors.TextEdit
    ' The nominee page the client master's F6 brings forward (FrmClientMaster_New.89).
    Friend WithEvents tbpgldNomineedetails As DevExpress.XtraLayout.LayoutControlGroup
End Class

' The tab user controls are public, as the client master's fields that hold them are.
Partial Public Class UsrSpecDet
End Class
Partial Public Class UsrNORBENODet
End Class
Partial Public Class UsrMultiFirmDet
End Class
Partial Public Class UsrKRADetails
End Class
Partial Public Class UsrJVDetails
End Class
Partial Public Class UsrFATCADet
End Class
Partial Public Class UsrDalveZoDet
End Class

''' <summary>
''' Lays out the controls of the client master's tab user controls, whose designer files hold their fields but no
''' InitializeComponent: names every part, gives each grid the view declared after it and each view the columns
''' declared after it, and places every control in a layout item of the root group, three to a row.
''' </summary>
Friend Module ClientMasterLayout
    Friend Sub Lay(owner As Control, lc As DevExpress.XtraLayout.LayoutControl, root As DevExpress.XtraLayout.LayoutControlGroup, parts As Object(), names As String())
        If lc Is Nothing Then
            lc = New DevExpress.XtraLayout.LayoutControl
            lc.Name = "LayoutControl1"
        End If
        If root Is Nothing Then root = lc.Root
        lc.SuspendLayout()
        Dim grid As DevExpress.XtraGrid.GridControl = Nothing
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
        Dim loose As New List(Of Control)
        Dim items As New List(Of DevExpress.XtraLayout.LayoutControlItem)
        For i = 0 To parts.Length - 1
            Dim part = parts(i)
            If TypeOf part Is Control Then
                CType(part, Control).Name = names(i)
            ElseIf TypeOf part Is DevExpress.XtraLayout.BaseLayoutItem Then
                CType(part, DevExpress.XtraLayout.BaseLayoutItem).Name = names(i)
            ElseIf TypeOf part Is DevExpress.XtraGrid.Columns.GridColumn Then
                CType(part, DevExpress.XtraGrid.Columns.GridColumn).Name = names(i)
            ElseIf TypeOf part Is DevExpress.XtraGrid.Views.Base.BaseView Then
                CType(part, DevExpress.XtraGrid.Views.Base.BaseView).Name = names(i)
            ElseIf TypeOf part Is DevExpress.XtraEditors.Repository.RepositoryItem Then
                CType(part, DevExpress.XtraEditors.Repository.RepositoryItem).Name = names(i)
            End If
            If TypeOf part Is DevExpress.XtraGrid.GridControl Then
                grid = CType(part, DevExpress.XtraGrid.GridControl)
                loose.Add(grid)
            ElseIf TypeOf part Is DevExpress.XtraGrid.Views.Grid.GridView Then
                view = CType(part, DevExpress.XtraGrid.Views.Grid.GridView)
                If grid IsNot Nothing AndAlso grid.MainView Is Nothing Then grid.MainView = view
            ElseIf TypeOf part Is DevExpress.XtraGrid.Columns.GridColumn Then
                If view IsNot Nothing Then view.Columns.Add(CType(part, DevExpress.XtraGrid.Columns.GridColumn))
            ElseIf TypeOf part Is DevExpress.XtraLayout.LayoutControl Then
                If part IsNot lc Then loose.Add(CType(part, Control))
            ElseIf TypeOf part Is Control AndAlso Not TypeOf part Is Form AndAlso Not TypeOf part Is ToolStripDropDown Then
                loose.Add(CType(part, Control))
            ElseIf TypeOf part Is DevExpress.XtraLayout.LayoutControlItem AndAlso loose.Count > 0 Then
                Dim item = CType(part, DevExpress.XtraLayout.LayoutControlItem)
                item.Control = loose(loose.Count - 1)
                loose.RemoveAt(loose.Count - 1)
                items.Add(item)
            End If
        Next
        For Each c In loose
            items.Add(New DevExpress.XtraLayout.LayoutControlItem With {.Control = c, .Name = "lci" & c.Name})
        Next
        ' Three fields a row; a grid takes a row of its own, tall enough for its rows to be entered.
        Dim y = 0, column = 0
        For Each item In items
            item.TextVisible = False
            If TypeOf item.Control Is DevExpress.XtraGrid.GridControl Then
                If column > 0 Then y += 26
                item.Location = New Point(0, y)
                item.Size = New Size(980, 160)
                y += 166
                column = 0
            Else
                item.Location = New Point(column * 330, y)
                item.Size = New Size(320, 24)
                column = (column + 1) Mod 3
                If column = 0 Then y += 26
            End If
            root.Items.Add(item)
        Next
        lc.Dock = DockStyle.Fill
        lc.AutoScroll = True
        lc.Root = root
        owner.Controls.Add(lc)
        lc.ResumeLayout(False)
    End Sub

    ''' <summary>For a form whose designer pieces declare its controls but hold no InitializeComponent: makes every
    ''' component the pieces declare (their WithEvents properties) that is not made yet, lays the controls out in
    ''' LayoutControl1 (Lay) on the form or the named page, with tab pages and tab controls left to the caller, and
    ''' puts the named bar and the four dock controls on the form's bar manager.</summary>
    Friend Sub LayDesignerParts(owner As Form, bar As String, Optional barManager As String = "brMainMenu", Optional page As String = Nothing)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly
        Dim t = owner.GetType()
        Dim parts As New List(Of Object), names As New List(Of String)
        For Each prop In t.GetProperties(flags)
            If Not GetType(System.ComponentModel.Component).IsAssignableFrom(prop.PropertyType) OrElse t.GetField("_" & prop.Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) Is Nothing OrElse prop.GetValue(owner) IsNot Nothing Then Continue For
            Dim part = Activator.CreateInstance(prop.PropertyType)
            prop.SetValue(owner, part)
            If TypeOf part Is DevExpress.XtraTab.XtraTabPage OrElse TypeOf part Is DevExpress.XtraTab.XtraTabControl Then
                CType(part, Control).Name = prop.Name
            ElseIf Not TypeOf part Is DevExpress.XtraBars.BarDockControl AndAlso Not TypeOf part Is DevExpress.XtraBars.BarManager AndAlso Not TypeOf part Is DevExpress.XtraBars.Bar AndAlso prop.Name <> "LayoutControl1" Then
                parts.Add(part)
                names.Add(prop.Name)
            End If
        Next
        Dim member = Function(name As String) t.GetProperty(name, flags).GetValue(owner)
        Lay(If(page Is Nothing, owner, CType(member(page), Control)), member("LayoutControl1"), Nothing, parts.ToArray(), names.ToArray())
        Dim manager = CType(member(barManager), DevExpress.XtraBars.BarManager)
        For Each name In {"barDockControlTop", "barDockControlBottom", "barDockControlLeft", "barDockControlRight"}
            Dim loDock = CType(member(name), DevExpress.XtraBars.BarDockControl)
            manager.DockControls.Add(loDock)
            owner.Controls.Add(loDock)
        Next
        CType(member("barDockControlTop"), Control).Dock = DockStyle.Top
        manager.Bars.Add(CType(member(bar), DevExpress.XtraBars.Bar))
        manager.Form = owner
    End Sub

    ''' <summary>Gives a view the columns of these field names that the screen's code reads and the lost designer held.</summary>
    Friend Sub Fields(view As DevExpress.XtraGrid.Views.Grid.GridView, ParamArray names As String())
        For Each name In names
            If view.Columns(name) Is Nothing Then view.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = name, .Name = name})
        Next
    End Sub
End Module

''' <summary>The data-access settings the client master's constructor clears when the program has no product name:
''' its three SQL sources, the accounts spreadsheet and the vault folders.</summary>
Friend Class ClientMasterDataAccess
    Friend gcSQlsource As String() = {"", "", ""}
    Friend gcAcctaXLDetails As String = ""
    Friend gcVaultUnZipFolder As String = ""
    Friend gcVaultSource As String = ""
End Class

Friend Module ClientMasterGlobals
    Friend goclsDataAccess As New ClientMasterDataAccess
End Module
