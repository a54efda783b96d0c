' Loads the branch control limits for the current company code and user into a table, then shows
' them in a display control and a grid on form load. FillGrid fills the shared dtComLimit field,
' and the load handler, FillList and GridDisplayBranchCtlLimit then read it, so FillGrid must run
' first. Toolbar clicks are matched by item name and turned into private events. Each method sends
' its exceptions to LD_HandleException instead of letting them escape.
Option Compare Text

Partial Public Class FrmldBranchCtclLimit
  Inherits DevExpress.XtraEditors.XtraForm
  Implements IMenuDetails

  Dim ldToolBars As LDToolBar
  ''' <summary>
  ''' Filled by FillGrid and read by the load handler and GridDisplayBranchCtlLimit.
  ''' </summary>
  Dim dtComLimit As DataTable
  Dim ldCommonFunctions As LDcommonFunctions
  Dim fobjClientDetails As TORVEDOR.clsLdmasterdetails

  Private Sub FrmldBranchCtclLimit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Top = 0
    Me.Left = 0
    ldCommonFunctions.LD_DisableCloseButton(Me.Handle)
    Try

      Dim arlist As ArrayList
      arlist = New ArrayList
      Dim sId As String = ""
      arlist.Add("New")
      arlist.Add("Save")
      arlist.Add("Edit")
      arlist.Add("Cancel")
      arlist.Add("Refresh")
      arlist.Add("Exit")
      arlist.Add("Add")
      arlist.Add("Help")
      ldToolBars.LD_ToolBar(Me, Me.brMainMenu, Bar1, arlist)

      FillGrid()
      If dtComLimit.Rows.Count > 0 Then
        ' Passes the first row's columns in the order 0, 2, 1, which the grid captions below label
        ' Branch Id, Control and Branch.
        FillList(dtComLimit.Rows(0).Item(0).ToString, dtComLimit.Rows(0).Item(2).ToString, dtComLimit.Rows(0).Item(1).ToString)
        GridDisplayBranchCtlLimit()
      Else
        Dim str As String = "No Company Limit Details Found"
        ' When no rows come back, the grid is not bound and FillList is not called.
        Dim Obj = LD_ShowNomsgBox(Me.grvwbranchctcllimit, str)
      End If

      ldCommonFunctions.LD_EnableChange(Me, False)

      ' LD_EnableChange has just locked the form, so only Save stays disabled and every other
      ' toolbar item is enabled.
      For Each Item In brMainMenu.Items
        If Item.Tag = "Save" Then
          Item.Enabled = False
        Else
          Item.Enabled = True
        End If
        Item.Tag = Item.Tag
      Next

      ' Checked maps to 1D, while unchecked, grayed and null all map to 0D, so stored 1/0 decimals
      ' show as ticked or clear boxes.
      With RepositoryItemCheckEdit1
        .ValueChecked = 1D
        .ValueUnchecked = 0D
        .ValueGrayed = 0D
        .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        .NullText = 0D
        .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
      End With
      WaitForm.Instance.Visible = False
    Catch ex As Exception
      LD_HandleException(ex, Me)
    End Try
  End Sub

#Region "Form Dialog Action"
  Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
    Try


      ' Compares names under Option Compare Text, so "save" also matches "Save". A name outside
      ' these eight raises nothing.
      If e.Item.Name = "New" Then
        RaiseEvent NewEntry()
      ElseIf e.Item.Name = "Edit" Then
        RaiseEvent EditEntry()
      ElseIf e.Item.Name = "Save" Then
        RaiseEvent SaveEntry()
      ElseIf e.Item.Name = "Add" Then
        RaiseEvent AddEntry()
      ElseIf e.Item.Name = "Cancel" Then
        RaiseEvent CancelEntry()
      ElseIf e.Item.Name = "Refresh" Then
        RaiseEvent RefreshEntry()
      ElseIf e.Item.Name = "Help" Then
        RaiseEvent HelpEntry()
      ElseIf e.Item.Name = "Exit" Then
        RaiseEvent ExitEntry()
      End If
    Catch ex As Exception
      LD_HandleException(ex, Me)
    End Try

  End Sub

#End Region

#Region "Grid Function"
  Private Sub FillGrid()
    Try
      Dim strResult As String = ""
      Dim strResultC As String = ""
      Dim getstate As String = ""

      getstate = fobjClientDetails.getLDBranchCtclLimit(CCM_SHORT_CODE, 1, "", "", "", CURRENT_USER_ID)
      ' The display control is bound only when the returned table has rows.
      dtComLimit = fnGetDataTable(getstate, CURRENT_USER_ID)
      If dtComLimit.Rows.Count > 0 Then
        DNFillDisplay.DataSource = dtComLimit.DefaultView
        DNFillDisplay.Refresh()
      End If
    Catch ex As Exception
      LD_HandleException(ex, Me)
    End Try
  End Sub

  ''' <summary>
  ''' Sets captions and widths by column position, so the returned table needs at least seven
  ''' columns in this order. Column 0, the branch id, is hidden.
  ''' </summary>
  Private Sub GridDisplayBranchCtlLimit()
    Try
      grConbranchctcl.DataSource = dtComLimit.DefaultView

      With grvwbranchctcllimit
        .ColumnPanelRowHeight = 30
        .Columns(0).Caption = "Branch Id"
        .Columns(0).Visible = False
        .Columns(0).Width = 30
        .Columns(1).Caption = "Branch"
        .Columns(1).Width = 100
        .Columns(2).Caption = "Control"
        .Columns(2).Width = 100
        .Columns(3).Caption = "IsActive"
        .Columns(3).Width = 95
        .Columns(4).Caption = "Available Limit"
        .Columns(4).Width = 155
        .Columns(5).Caption = "Allocate /Apply"
        .Columns(5).Width = 95
        .Columns(6).Caption = "Not yet Disbursed"
        .Columns(6).Width = 155
      End With
    Catch ex As Exception
      LD_HandleException(ex, Me)
    End Try
  End Sub


  ''' <summary>
  ''' Raised from brMainMenu_ItemClick when the toolbar item of the same name is clicked.
  ''' </summary>
  Private Event AddEntry As AddEntryEventHandler
  Private Event SaveEntry As SaveEntryEventHandler
  Private Event CancelEntry As CancelEntryEventHandler
  Private Event RefreshEntry As RefreshEntryEventHandler
  Private Event ExitEntry As ExitEntryEventHandler
  Private Event HelpEntry As HelpEntryEventHandler
#End Region


End Class
