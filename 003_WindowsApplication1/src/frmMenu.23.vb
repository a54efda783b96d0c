' Menu and tile handlers for the main MDI form. Most menu handlers follow one sequence: return at
' once for the "MASTER" user, optionally check access with gChkUserAccationWise, optionally close
' open children with Close_All_Frm, make the child form an MDI child of this form, set any mode
' property, show it, and then disable the menu item that was clicked. frmDebarredClientImport
' serves several import menus, and each one sets its own pcImpexpOption before Show. Option
' Compare Text makes every string "=" and Select Case here case-insensitive, so a user ID of
' "master" also matches "MASTER".
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports System.Runtime.InteropServices
Imports CCMService.Entity
Imports CCMService.Entity.Models
Imports DevExpress.CodeParser
Imports DevExpress.Utils.Serializing
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Functions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.TileNavPane
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraNavBar
Imports iTextSharp.text.pdf
Imports ldclient.ClassForCCM
Imports Microsoft.Win32
Imports Oracle.ManagedDataAccess.Client
Imports System.IO.Compression
Imports DevExpress.Spreadsheet
Imports DevExpress.DataAccess.Native.Sql
Imports CCMService.Entity.Context
Imports ldclient.DOCUMENT_CLS
Imports ldclient.EMAIL_CLS
Imports ldclient.CCM_CLS
Imports ldclient.SharedClass
Imports ldclient.ZWS_BGERP_RFC_CLS
Imports CCMService.Common
Imports ldclient.FO_CLS
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraPdfViewer

Partial Public Class frmMenu
  Inherits DevExpress.XtraEditors.XtraForm

  ''' <summary>
  ''' Finds the tile whose Tag.Name equals the context menu's Tag, then resizes it according to the
  ''' clicked item's text. Exit For leaves only the inner loop, so a later matching tile in another
  ''' group would replace itm. Because itm is declared As Object, ItemSize is set through late
  ''' binding.
  ''' </summary>
  Private Sub moContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles moContextMenuStrip.ItemClicked
    Dim itm As Object = New Object()
    Dim isFound As Boolean = False

    For Each grpTile As TileGroup In TileControl1.Groups
      For Each tlCci As TileItem In grpTile.Items
        If moContextMenuStrip.Tag = tlCci.Tag.Name Then
          itm = tlCci : isFound = True : Exit For
        End If
      Next
    Next

    If isFound = True Then
      Select Case e.ClickedItem.ToString
        ' The labels do not share names with the enum: "Large Tile" maps to Default, "Wide Tile"
        ' to Large, and "Wide Small Tile" to Wide. Any other text leaves the size unchanged.
        Case "Large Tile" : itm.ItemSize = TileItemSize.Default
        Case "Wide Tile" : itm.ItemSize = TileItemSize.Large
        Case "Medium Tile" : itm.ItemSize = TileItemSize.Medium
        Case "Small Tile" : itm.ItemSize = TileItemSize.Small
        Case "Wide Small Tile" : itm.ItemSize = TileItemSize.Wide
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Cancelling every close request keeps DockPanel1 in existence, so HideSliding can still be
  ''' called on it later.
  ''' </summary>
  Private Sub DockPanel1_ClosingPanel(sender As Object, e As DockPanelCancelEventArgs) Handles DockPanel1.ClosingPanel
    e.Cancel = True
  End Sub

  ''' <summary>
  ''' Walks the control tree depth-first and attaches ControllWindowArrangment to containers and
  ''' leaves alike. A nonzero Controls.Count converts to True. Calling this method twice on the same
  ''' tree attaches the handler twice.
  ''' </summary>
  Sub AssignClickEvent(ByVal cParent As Control)

    For Each cChildFrm As Control In cParent.Controls

      If cChildFrm.Controls.Count Then
        AssignClickEvent(cChildFrm)
      End If
      AddHandler cChildFrm.Click, AddressOf ControllWindowArrangment
    Next

  End Sub

  ''' <summary>
  ''' sender is late-bound, so any clicked control with a Text property works. A control whose text
  ''' is empty or only whitespace, such as a bare panel, slides DockPanel1 closed.
  ''' </summary>
  Private Sub ControllWindowArrangment(sender As Object, e As EventArgs)

    If sender.Text.ToString.Trim = "" Then
      DockPanel1.HideSliding()
    End If

  End Sub

  Private Sub mnuPCRReports_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuPCRReports.ItemClick
    ' Other child forms are closed first, so the report form opens alone. The menu item is
    ' disabled after Show so that a second click cannot show the form again.
    Call Close_All_Frm()
    frmPcrRptMain.MdiParent = Me
    frmPcrRptMain.Show()
    mnuPCRReports.Enabled = False
  End Sub

  Private Sub mnurptPCRRejectLet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnurptPCRRejectLet.ItemClick
    frmPCRRejectionLetter.MdiParent = Me
    ' The menu index is set before Show. This handler disables four related letter menus rather
    ' than its own item, and it does not close the other forms.
    frmPCRRejectionLetter.pnMenuIndex = 23
    mnuEvlaliaWelcome.Enabled = False
    mnuaddmodifylet.Enabled = False
    mnumodificationLet.Enabled = False
    mnurptPCRModifyLet.Enabled = False
    frmPCRRejectionLetter.Show()

  End Sub

  Private Sub mnuPcrScanUpdate_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuPcrScanUpdate.ItemClick
    ' The MASTER account returns silently and no form opens.
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    frpmPcrScanUpdate.MdiParent = Me
    frpmPcrScanUpdate.Show()
    mnuPcrScanUpdate.Enabled = False
  End Sub
  Private Sub mnuProductschememaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuProductschememaster.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    ' Close_All_Frm runs only after the MASTER check, so a MASTER click leaves the open forms
    ' untouched.
    Call Close_All_Frm()
    frmProductSchemeMaster.MdiParent = Me
    frmProductSchemeMaster.Show()
    mnuProductschememaster.Enabled = False
  End Sub

  Private Sub MnuDebarredFileImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles MnuDebarredFileImport.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If

    frmDebarredImport.MdiParent = Me
    frmDebarredImport.Show()
    MnuDebarredFileImport.Enabled = False
  End Sub

  Private Sub mnuPCRRequestMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuPCRRequestMaster.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    frmPCRRequestMaster.MdiParent = Me
    frmPCRRequestMaster.Show()
    mnuPCRRequestMaster.Enabled = False
  End Sub

  Private Sub mnuImportDebarred_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImportDebarred.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Call Close_All_Frm()
    frmDebarredClientImport.MdiParent = Me
    ' pcImpexpOption picks the import mode of the shared form. It must be set before Show, as
    ' every handler that uses this form does.
    frmDebarredClientImport.pcImpexpOption = "DEBARRED"
    frmDebarredClientImport.Show()
    mnuImportDebarred.Enabled = False
  End Sub

  Private Sub MnuCDSLChargesVar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles MnuCDSLChargesVar.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Call Close_All_Frm()
    frmDebarredClientImport.MdiParent = Me
    ' This item passes "SYS_NOR", while mnuImpNSDlChg below passes "CDSL_VAR". The option string,
    ' not the menu name, decides the mode.
    frmDebarredClientImport.pcImpexpOption = "SYS_NOR"
    frmDebarredClientImport.Show()
    MnuCDSLChargesVar.Enabled = False
  End Sub

  Private Sub mnuImpNSDlChg_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImpNSDlChg.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Call Close_All_Frm()
    frmDebarredClientImport.MdiParent = Me
    frmDebarredClientImport.pcImpexpOption = "CDSL_VAR"
    frmDebarredClientImport.Show()
    mnuImpNSDlChg.Enabled = False
  End Sub

  Private Sub mnuDalvezoBulkSearch_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDalvezoBulkSearch.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Call Close_All_Frm()
    frmDalvezoBulkSearch.MdiParent = Me
    frmDalvezoBulkSearch.Show()
    mnuDalvezoBulkSearch.Enabled = False
  End Sub

  Private Sub mnuBulkDealerCodeImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuBulkDealerCodeImport.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Dim sToolName As String = cDELARORCLIENT
    Dim sAccessActionCode As String = cBuldOpran
    ' The access check runs before any form is closed, so a refused user keeps their open windows.
    If gChkUserAccationWise(sToolName, sAccessActionCode) = False Then Exit Sub
    Call Close_All_Frm()
    frmDebarredClientImport.MdiParent = Me
    frmDebarredClientImport.pcImpexpOption = "DEALER_CODE_VALUE"
    frmDebarredClientImport.Show()
    mnuBulkDealerCodeImport.Enabled = False
  End Sub

  Private Sub mnuUCCResponseImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuUCCResponseImport.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Call Close_All_Frm()
    frmDebarredClientImport.MdiParent = Me
    ' The same default instance of frmDebarredClientImport is reused, so its mode is whatever the
    ' last handler assigned.
    frmDebarredClientImport.pcImpexpOption = "UCC_RESPONSE"
    frmDebarredClientImport.Show()
    mnuUCCResponseImport.Enabled = False
  End Sub

  Private Sub mnuBulkCallconfirmation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuBulkCallconfirmation.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    ' No Close_All_Frm call here, so this import opens alongside any child forms that are already
    ' open.
    frmDebarredClientImport.MdiParent = Me
    frmDebarredClientImport.pcImpexpOption = "BULK_CONFIRMATION"
    frmDebarredClientImport.Show()
    mnuBulkCallconfirmation.Enabled = False
  End Sub


  Private Sub mnuClientImportView_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuClientImportView.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    frmImportViewCl.MdiParent = Me
    frmImportViewCl.Show()
    mnuClientImportView.Enabled = False
  End Sub

  Private Sub mnuBulkTerminalUp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuBulkTerminalUp.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Dim sToolName As String = cBulkTer
    ' An empty action code is passed, so the check depends on the tool name alone.
    Dim sAccessActionCode As String = ""
    If gChkUserAccationWise(sToolName, sAccessActionCode) = False Then Exit Sub
    frmDebarredClientImport.MdiParent = Me
    frmDebarredClientImport.pcImpexpOption = "BULK_TERMINAL"
    frmDebarredClientImport.Show()
    mnuBulkTerminalUp.Enabled = False
  End Sub

  Private Sub mnuDPS9ClientImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDPS9ClientImport.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    Dim sToolName As String = cBulkDps9
    ' Here the action code and pcImpexpOption are the same literal, "BULK_DPS9".
    Dim sAccessActionCode As String = "BULK_DPS9"
    If gChkUserAccationWise(sToolName, sAccessActionCode) = False Then Exit Sub
    frmDebarredClientImport.MdiParent = Me
    frmDebarredClientImport.pcImpexpOption = "BULK_DPS9"
    frmDebarredClientImport.Show()
    mnuDPS9ClientImport.Enabled = False
  End Sub

  Private Sub mnudpmodification_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnudpmodification.ItemClick
    If CurrUserID = "MASTER" Then
      Exit Sub
    End If
    ' The tool name is a literal here, where the other checked handlers use named constants.
    Dim sToolName As String = "DP_MODIFICATION"
    Dim sAccessActionCode As String = ""
    If gChkUserAccationWise(sToolName, sAccessActionCode) = False Then Exit Sub
    frmMultiDatedp.MdiParent = Me
    frmMultiDatedp.Show()
    mnudpmodification.Enabled = False
  End Sub

  Private Sub mnurptUCCExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnurptUCCExport.ItemClick

    ' Unlike the other handlers, this one creates a new frmRptAll instance on each click and does
    ' not disable its menu item. Repeated clicks therefore each close the open children and open a
    ' fresh report window with menu index 46.
    Dim frmRptAll As New frmRptAll
    Call Close_All_Frm()
    frmRptAll.MdiParent = Me
    frmRptAll.pnMenuIndex = 46
    frmRptAll.Show()
  End Sub

  End Class
