' Holds the KRA details form's event handling: keyboard shortcuts, load-time setup, toolbar
' relaying and required-field validation. On load it builds the seven pages of XtraTabControl2,
' each a fixed-size layout inside a scrolling panel, and shows or hides the PAN-wise update
' controls from mePANwiseupb. The fields cls1, cls2, dt and mtooltip must already be set before
' Load, KeyDown, DisplayValue or the validators run, because each of them uses these fields
' directly. mcMode is shared state: Escape sets it to "C", and the entity validator reads it.
' Option Compare Text makes the "=" string tests case-insensitive, so "y" passes the "Y" check.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports System.ComponentModel

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' PAN-wise modify controls, made visible together only when mePANwiseupb is True at load.
    ''' </summary>
    Friend WithEvents pnlPANWiseModify As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl146 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkPANwiseUpdate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lePANClientDetails As CCMSearchLookupEdit

    Private cls1 As LDToolBar
    Private dt As DataTable
    Private cls2 As LDcommonFunctions
    ''' <summary>
    ''' Mode flag, set to "C" when Escape is confirmed; the entity validator tests it for "C" and
    ''' "A".
    ''' </summary>
    Private mcMode As String
    ''' <summary>
    ''' These six events carry no data and are raised only from ToolBarButtonClick, chosen by the
    ''' name of the clicked bar item.
    ''' </summary>
    Public Event PrintClick As PrintClickEventHandler
    Public Event CloseButtonClick As CloseButtonClickEventHandler
    Public Event RefreshData As RefreshDataEventHandler
    Public Event ExtraClick As ExtraClickEventHandler
    Public Event NextClick As NextClickEventHandler
    Public Event PreviousClick As PreviousClickEventHandler
    ''' <summary>
    ''' Shows the exclamation tooltips used by the Validating handlers.
    ''' </summary>
    Private mtooltip As CCMToolTipCtrl

    Private Sub FrmKRADetails_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F10 Then
                ' F10 opens quick search as an MDI child of frmMain, passing this form's Name and
                ' option "1", and makes the director grid read-only.
                Dim frmqs As New frmQuickSearch
                frmqs.moFormName = Name
                frmqs.mcloption = "1"
                frmqs.MdiParent = frmMain
                Me.BringToFront()
                frmqs.Show()
                grVwkradirector.OptionsBehavior.Editable = False
            End If
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Are you sure, You want to Cancel...", "Confirmation Dialog", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    ' After confirmation the toolbar returns to the parent's mode, mcMode becomes
                    ' "C" and the form's controls are disabled; the two delete checkboxes are then
                    ' switched back on so they stay usable.
                    cls1.LD_EnableDisableToolBar(LDBarManager, mcModeParent)
                    mcMode = "C"
                    cls2.LD_EnableChange(Me, False)
                    ChkSHDelete.Enabled = True
                    ChkTHDelete.Enabled = True
                End If
            End If
            If e.KeyCode = Keys.Delete Then
                If XtraMessageBox.Show("Are you sure, You want to Delete Selected Rows...", "Confirmation Dialog", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    ' Only the focused row is deleted, and only when more than one row exists, so
                    ' with RowCount 1 confirming does nothing and the last row remains.
                    If grVwkradirector.RowCount > 1 Then
                        grVwkradirector.DeleteRow(grVwkradirector.FocusedRowHandle)
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any exception is handed to gExceptN together with this form instead of escaping the
            ' key handler.
            gExceptN(ex, Me)
        End Try
    End Sub

    Private Sub FrmKRADetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mccode As String
        Dim mcworkingyear As String

        Try

            mccode = ""
            mcworkingyear = ""
            Left = 0
            Top = 0
            Dim toolbarItems As ArrayList = New ArrayList
            ' The order is three Tb items followed by three Sh items, passed as one list to
            ' LD_ToolBar.
            toolbarItems.Add(mcTb1KRAdetl)
            toolbarItems.Add(mcTb2CRA)
            toolbarItems.Add(mcTb3Others)
            toolbarItems.Add(mcSh1KRAdetls)
            toolbarItems.Add(mcSh2CRA)
            toolbarItems.Add(mcSh3Others)
            cls2.LD_EnableChange(Me, False)
            cls1.LD_ToolBar(Me, LDBarManager, Bar1, toolbarItems)
            cls1.LD_EnableDisableToolBar(LDBarManager, mcModeParent)

            ' Each name becomes one page in XtraTabControl2, in this order.
            Dim tabNames As New List(Of String) From {
                "KRA Details",
                "Communication Address of the Account Holder",
                "Identity Proof of the Account Holder",
                "PROOF OF ADDRESS",
                "Entity Details",
                "Entity Address Details",
                "Additional KRA Details"
            }
            For Each tabName In tabNames
                Dim xtrTabPage As New XtraTabPage() With {.Text = tabName}

                ' The scroll panel fills the page, while the layout inside it is undocked at a
                ' fixed size, so scroll bars appear once the page is smaller than the layout.
                Dim scrollControl As New XtraScrollableControl With {
    .Dock = System.Windows.Forms.DockStyle.Fill,
    .AutoScroll = True
}
                xtrTabPage.Controls.Add(scrollControl)

                Dim layoutControlInstance As New LayoutControl
                With layoutControlInstance
                    .Parent = scrollControl
                    .Dock = System.Windows.Forms.DockStyle.None
                    .Location = New System.Drawing.Point(0, 0)
                End With
                ' Logs the sizes before the layout is resized to 1600 by 1600.
                Console.WriteLine($"Client size: {scrollControl.ClientSize}, Label size: {layoutControlInstance.Size}")
                layoutControlInstance.Size = New System.Drawing.Size(1600, 1600)
                scrollControl.HorizontalScroll.Visible = True
                scrollControl.VerticalScroll.Visible = True

                ' This Resize handler is empty, so resizing the panel triggers nothing.
                AddHandler scrollControl.Resize, Sub(sender1 As Object, e1 As EventArgs)


                                                 End Sub

                ' String.Contains is ordinal and case-sensitive, and Option Compare Text does not
                ' change it; "KRA Details" and "Additional KRA Details" both match, so each of
                ' those two pages gets all twelve CreateSampleTextEditControlClient calls, and the
                ' other five get none.
                If tabName.Contains("KRA Details") Then
                    CreateSampleTextEditControlClient(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient1(layoutControlInstance, tabName)

                    CreateSampleTextEditControlClient2(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient3(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient4(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient5(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient6(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient7(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient8(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient9(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient10(layoutControlInstance, tabName)
                    CreateSampleTextEditControlClient11(layoutControlInstance, tabName)


                End If
                XtraTabControl2.TabPages.Add(xtrTabPage)
                XtraTabControl2.SelectedTabPage = xtrTabPage
            Next


            populatelookup()
            ' The account type is set from the first row when dt has at least one row. With no rows it is
            ' left unset.
            If dt.Rows.Count > 0 Then
                LeAcType.Text = dt.Rows(0)("It_acty").ToString
            End If


            ChkSHDelete.Enabled = True
            ChkTHDelete.Enabled = True

            XtraTabControl1.SelectedTabPage = XtraTabPage1
            XtraTabControl2.SelectedTabPage = XtraTabPage2
            ' The second tab control is disabled, so its pages can be viewed but not interacted
            ' with until something enables it.
            XtraTabControl2.Enabled = False


            ' Setting both the layout group's visibility and the controls' own Visible keeps the
            ' group and its four controls in step, all shown or all hidden.
            If mePANwiseupb = True Then
                LayoutControlGroup71.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always


                pnlPANWiseModify.Visible = True
                LabelControl146.Visible = True
                chkPANwiseUpdate.Visible = True
                lePANClientDetails.Visible = True
            Else
                LayoutControlGroup71.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                pnlPANWiseModify.Visible = False
                LabelControl146.Visible = False
                chkPANwiseUpdate.Visible = False
                lePANClientDetails.Visible = False
            End If


            WaitForm.Instance.Displaylogo = False ' --..  for remove the company Logo at the starting of the form 
        Catch ex As Exception
            gExceptN(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the screen from the first row of dt, passing its mcComclcd to the three Show routines;
    ''' with no rows nothing changes.
    ''' </summary>
    Private Sub DisplayValue()
        Try
            If dt.Rows.Count > 0 Then


                ShowKRADetails(dt.Rows(0)("mcComclcd").ToString)
                ShowKRAGrid(dt.Rows(0)("mcComclcd").ToString)

                ShowCAddressGrid(dt.Rows(0)("mcComclcd").ToString)
                ' The director grid is made read-only after its data is loaded.
                grVwkradirector.OptionsBehavior.Editable = False
                cTxtClientCode.Text = dt.Rows(0)("mcClNum").ToString
                cTxtClientName.Text = dt.Rows(0)("mcName").ToString

            End If
        Catch ex As Exception
            gExceptN(ex, Me)
        End Try


    End Sub

    Private Sub ctxtkra1PlaceofBirth_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtkra1PlaceofBirth.EditValueChanged
        ' Any edit to place of birth moves focus on to the correspondence address proof lookup;
        ' the Boolean result of Focus is ignored.
        Dim mc = leshkracorraddproof.Focus()
    End Sub

    Private Sub ctxtthkraIPVOrgname_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtthkraIPVOrgname.EditValueChanged
        ' Editing the IPV organisation name switches to tab page 4 and focuses the director grid.
        XtraTabControl1.SelectedTabPage = XtraTabPage4
        Dim mc = grConkradirector.Focus()

    End Sub

    Private Sub ToolBarButtonClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' A bar item whose name is not listed here raises no event.
            Select Case e.Item.Name
                Case "barbtnPrint"
                    RaiseEvent PrintClick()
                Case "barbtnClose"
                    RaiseEvent CloseButtonClick()
                Case "barbtnRef1"
                    RaiseEvent RefreshData()
                Case "barbtnEdit"
                    RaiseEvent ExtraClick()
                Case "barbtnNex"
                    RaiseEvent NextClick()
                Case "barbtnPre"
                    RaiseEvent PreviousClick()
            End Select
            Exit Sub
        Catch ex As Exception
            gExceptN(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub ctxtfhkraentity_Validating(sender As Object, e As CancelEventArgs)
        ' In mode "C" an empty entity keeps focus in the field and shows the tooltip.
        If mcMode = "C" Then
            If ctxtfhkraentity.Text = "" Then
                mtooltip.ShowToolTip(ctxtfhkraentity, "Entity Required Field....", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        End If
        ' Tab page 4 is enabled only in mode "A" with the entity set to "Y" ("y" also passes under
        ' Option Compare Text); any other combination disables it, including in mode "C".
        If mcMode = "A" And ctxtfhkraentity.Text <> "" And ctxtfhkraentity.Text = "Y" Then
            XtraTabPage4.PageEnabled = True
        Else
            XtraTabPage4.PageEnabled = False
        End If
    End Sub

    Private Sub ddpfhkraappldt_Validating(sender As Object, e As CancelEventArgs) Handles ddpfhkraappldt.Validating
        ' Required in every mode: an empty date cancels the focus change, so the user cannot leave
        ' the field until it is filled.
        If ddpfhkraappldt.Text = "" Then
            mtooltip.ShowToolTip(ddpfhkraappldt, "Application Date Required Field....", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
            Exit Sub

        End If
    End Sub

    Private Sub ctxtfhkraapplno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtfhkraapplno.Validating
        ' Required in every mode like the date: an empty application number keeps focus here and
        ' shows the tooltip.
        If ctxtfhkraapplno.Text = "" Then
            mtooltip.ShowToolTip(ctxtfhkraapplno, "Application No Required Field....", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
            Exit Sub

        End If
    End Sub
End Class
