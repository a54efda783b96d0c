Option Compare Text

Imports DevExpress.XtraEditors
Imports WindowsApplication1.ModDataCall

''' <summary>
''' Investor Group Master, which frmMenu's mnuLdInvestorGroup opens and no file held: the investor groups of each
''' firm that the client master's L&amp;D page looks up (access_detail_mast: firm_code, detail_code, detail_name,
''' deleted). Written as the other L&amp;D masters of its menu are (frmCommoditymaster): LDToolBar's Add, Delete,
''' Save and Exit, the groups in a grid, saved and deleted through a procedure. mcUact holds the pending action:
''' "I" for add, "D" for delete, "" when idle.
''' </summary>
Public Class frmLDInvestorGroupMast
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtGroupId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGroupName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grconGroups As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwGroups As DevExpress.XtraGrid.Views.Grid.GridView

    Dim moLDToolBar As New LDToolBar
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mcUact As String = ""
    Dim mbFormClose As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtGroupId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGroupName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.grconGroups = New DevExpress.XtraGrid.GridControl()
        Me.grvwGroups = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.Form = Me
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Tools"
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(460, 29)
        Me.LabelControl1.Location = New System.Drawing.Point(12, 40)
        Me.LabelControl1.Text = "Firm"
        Me.leFirm.Location = New System.Drawing.Point(120, 37)
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(200, 22)
        Me.LabelControl2.Location = New System.Drawing.Point(12, 68)
        Me.LabelControl2.Text = "Group ID"
        Me.ctxtGroupId.Location = New System.Drawing.Point(120, 65)
        Me.ctxtGroupId.Name = "ctxtGroupId"
        Me.ctxtGroupId.Properties.MaxLength = 10
        Me.ctxtGroupId.Size = New System.Drawing.Size(120, 22)
        Me.LabelControl3.Location = New System.Drawing.Point(12, 96)
        Me.LabelControl3.Text = "Group Name"
        Me.ctxtGroupName.Location = New System.Drawing.Point(120, 93)
        Me.ctxtGroupName.Name = "ctxtGroupName"
        Me.ctxtGroupName.Properties.MaxLength = 100
        Me.ctxtGroupName.Size = New System.Drawing.Size(320, 22)
        Me.grconGroups.Location = New System.Drawing.Point(12, 125)
        Me.grconGroups.MainView = Me.grvwGroups
        Me.grconGroups.Size = New System.Drawing.Size(436, 220)
        Me.grconGroups.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwGroups})
        Me.grvwGroups.GridControl = Me.grconGroups
        Me.grvwGroups.OptionsBehavior.Editable = False
        Me.ClientSize = New System.Drawing.Size(460, 357)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grconGroups, Me.ctxtGroupName, Me.LabelControl3, Me.ctxtGroupId, Me.LabelControl2, Me.leFirm, Me.LabelControl1, Me.barDockControlTop})
        Me.KeyPreview = True
        Me.Name = "frmLDInvestorGroupMast"
        Me.Text = "Investor Group Master"
    End Sub

    Private Sub frmLDInvestorGroupMast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lcErrorMsg As String = ""
        Try
            Me.Top = 0
            Me.Left = 0
            Dim lcToolTip As New ArrayList From {"&Add$0", "&Delete$1", "&Save$2", "E&xit$3"}
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, lcToolTip)
            With leFirm.Properties
                .DataSource = LD_DataTable(" select trim(cuserfirmcode) as FIRMNUMBER, trim(cfirmname) as FIRMNAME from tblfirmcreation@cmldlink order by cuserfirmcode ", gcUserId, gcUserPass, gcDataString(0), lcErrorMsg).DefaultView
                .DisplayMember = "FIRMNAME"
                .ValueMember = "FIRMNUMBER"
            End With
            refreshForm()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                OnAdd()
            ElseIf e.Item.Name = "Save" Then
                OnSave()
            ElseIf e.Item.Name = "Delete" Then
                OnDelete()
            ElseIf e.Item.Name = "Exit" Then
                OnExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnAdd()
        mcUact = "I"
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
        leFirm.Focus()
    End Sub

    Private Sub OnSave()
        ' Firm, group ID and name are all needed; the first one left empty is named and gets the focus.
        For Each loField In {Tuple.Create(CObj(leFirm), "Firm"), Tuple.Create(CObj(ctxtGroupId), "Group ID"), Tuple.Create(CObj(ctxtGroupName), "Group Name")}
            If Convert.ToString(loField.Item1.Text).Trim = "" Then
                XtraMessageBox.Show(loField.Item2 & " cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                loField.Item1.Focus()
                Exit Sub
            End If
        Next
        If XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            CallProcedure()
        End If
    End Sub

    Private Sub OnDelete()
        If ctxtGroupId.Text.Trim = "" Then
            XtraMessageBox.Show("Data does not Exist for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mcUact = "D"
            CallProcedure()
        End If
    End Sub

    ''' <summary>Sends the group to sp_ldinvestorgroupmast with mcUact as its action; "99" and the message on success.</summary>
    Private Sub CallProcedure()
        Dim lcArrlst As New ArrayList From {"oresult¥o¥c¥", "icuact¥i¥c¥" & mcUact, "icfirmcode¥i¥c¥" & Convert.ToString(leFirm.EditValue),
                                            "icdetailcode¥i¥c¥" & ctxtGroupId.Text.Trim, "icdetailname¥i¥c¥" & ctxtGroupName.Text.Trim}
        Dim lcRetval As String = LD_ExecProcedure("ZENSATRO.sp_ldinvestorgroupmast", lcArrlst, gcUserId, gcUserPass, gcDataString(0), 1)
        XtraMessageBox.Show(lcRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        If lcRetval.Substring(0, 2) = "99" Then refreshForm()
    End Sub

    ''' <summary>Leaves add mode and lists the firms' groups that are not deleted, showing the first.</summary>
    Private Sub refreshForm()
        Dim lcErrorMsg As String = ""
        mcUact = ""
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)
        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
        grconGroups.DataSource = LD_DataTable(" select firm_code as ""Firm"", detail_code as ""Group ID"", detail_name as ""Group Name"" from access_detail_mast@cmldlink where deleted = 'No' order by firm_code, detail_code ", gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)
        ShowRow(0)
    End Sub

    Private Sub ShowRow(pnRow As Integer)
        If pnRow < 0 OrElse pnRow >= grvwGroups.RowCount Then Exit Sub
        leFirm.EditValue = grvwGroups.GetRowCellValue(pnRow, "Firm")
        ctxtGroupId.Text = Convert.ToString(grvwGroups.GetRowCellValue(pnRow, "Group ID"))
        ctxtGroupName.Text = Convert.ToString(grvwGroups.GetRowCellValue(pnRow, "Group Name"))
    End Sub

    Private Sub grvwGroups_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwGroups.FocusedRowChanged
        If mcUact = "" Then ShowRow(e.FocusedRowHandle)
    End Sub

    Private Sub OnExit()
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mbFormClose = True
            frmMenu.mnuLdInvestorGroup.Enabled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmLDInvestorGroupMast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only Exit closes the screen, as on the other L&D masters.
        If Not mbFormClose Then e.Cancel = True
    End Sub
End Class
