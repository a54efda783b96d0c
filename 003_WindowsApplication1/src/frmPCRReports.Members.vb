Option Compare Text

' PCR Reports (frmPCRReports, from mnuPCRReports): the build takes this program's pieces, the designer
' .2.designer.vb, the MIS refresh .2.vb, the handlers and lookups .3.vb and the constructor .4.vb. None of them holds
' the designer's fields, the form's Load or the toolbar's audit-trail refresh, colour and grid routines that
' BarManagerRptAll_ItemClick calls, and their handlers carry no Handles clause: these are written here from their
' callers and from the other program's version (frmPCRreports.vb), whose Closing gives the menu item back.
Partial Public Class frmPCRReports
    Implements IMenuDetails

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabmain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagAuditTrail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tbpagMISReports As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPCRNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdExcelAuditTrail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefreshAuditTrail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPCRNoMIS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leAccountType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leNotStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lestatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grconAuditTrail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwAuditTrail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConMIS As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwMIS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pandate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkDate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblTodate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFromdate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leRequestType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents ImgList As DevExpress.Utils.ImageCollection
    Friend WithEvents BarManagerRptAll As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuPCRReports
        End Get
    End Property

    ' The toolbar's buttons carry the pictures of ImageCollectionNew that BarManagerRptAll_ItemClick tells apart:
    ' 0 refresh, 2 export, 3 exit, 4 colour, 5 grid options.
    Private Sub frmPCRReports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            JoinPCRPieces()
            Dim larrToolBar As New ArrayList
            With larrToolBar
                .Add("&Refresh$0")
                .Add("&Export$2")
                .Add("E&xit$3")
                .Add("C&olour$4")
                .Add("&Grid$5")
            End With
            mclstoolbar = New LDToolBar
            mclstoolbar.LD_ToolBar(Me, BarManagerRptAll, Bar1, larrToolBar)
            Me.Top = 0
            Me.Left = 0
            Me.KeyPreview = True
            chkDate.Checked = True
            fillcombobox()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ' Joins the pieces' handlers to their controls' events, as the other version's Handles clauses do.
    Private Sub JoinPCRPieces()
        AddHandler cmdRefreshAuditTrail.Click, AddressOf cmdRefreshAuditTrail_Click
        AddHandler cmdExcelAuditTrail.Click, AddressOf cmdExcelAuditTrail_Click
        AddHandler ctxtPCRNo.KeyDown, AddressOf ctxtPCRNo_KeyDown
        AddHandler ctxtPCRNoMIS.KeyDown, AddressOf ctxtPCRNoMIS_KeyDown
        AddHandler chkDate.CheckedChanged, AddressOf chkDate_CheckedChanged
        AddHandler BarManagerRptAll.ItemClick, AddressOf BarManagerRptAll_ItemClick
        AddHandler grvwMIS.CustomFilterDialog, AddressOf grvwMIS_CustomFilterDialog
        AddHandler grvwMIS.CustomFilterDisplayText, AddressOf grvwMIS_CustomFilterDisplayText
        AddHandler grvwMIS.CustomRowFilter, AddressOf grvwMIS_CustomRowFilter
        AddHandler grconAuditTrail.Click, AddressOf grconAuditTrail_Click
    End Sub

    ' The toolbar's Refresh on the Audit Trail tab runs the tab's own Refresh button.
    Private Sub frmRefreshAudit()
        cmdRefreshAuditTrail_Click(cmdRefreshAuditTrail, EventArgs.Empty)
    End Sub

    Private Function SelectedGridView() As DevExpress.XtraGrid.Views.Grid.GridView
        If tabmain.SelectedTabPage Is tbpagMISReports Then
            Return grvwMIS
        End If
        Return grvwAuditTrail
    End Function

    Private Sub frmColour()
        Dim frmExp As New FrmExpression
        frmExp.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        frmExp.ExpressionGridView = SelectedGridView()
        Dim dlgRes As DialogResult = frmExp.ShowDialog(Me)
    End Sub

    Private Sub frmGrid()
        Dim frmGridOpt As New FrmGridOptions
        frmGridOpt.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        frmGridOpt.grvOption = SelectedGridView()
        frmGridOpt.ShowDialog(Me)
    End Sub

    Private Sub frmPCRReports_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmMenu.mnuPCRReports.Enabled = True
    End Sub
End Class
