' Manages a client's DP details screen. On load it builds the toolbar, locks the form, and fills
' the grid editor lists. It then queries for a first client and shows that client unless the
' layout is the auth layout. Escape asks whether to cancel. F10 opens a quick search, except in
' add or edit mode, and loads the client picked there. Refresh unlocks the firm lookup and reloads
' items for the current segment and firm. Option Compare Text makes every string comparison in the
' class case-insensitive, including the caption and mode checks.
Option Compare Text

Imports TORVEDOR
Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Authentication.Security
Imports System.ServiceModel
Imports System.Configuration.ConfigurationSettings
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Net.Mail
Imports CCMService.Sharing
Imports LDCCMSERVICE


Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private objtoolbar As LDToolBar = New LDToolBar
    Private objcommfun As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode; the key handler compares it with the add and edit constants to block
    ''' the quick search.
    ''' </summary>
    Private mcflag As String
    ''' <summary>
    ''' Segment number passed to both the firm query in fillfirm and filllegritems.
    ''' </summary>
    Private mcsegment As Integer
    ''' <summary>
    ''' Client code taken from the first row the load query returns.
    ''' </summary>
    Private mcclientcode As String
    Private ProductImageCombo As RepositoryItemImageComboBox
    Private BargainImageCombo As RepositoryItemGridLookUpEdit
    Private segmentrepo As RepositoryItemGridLookUpEdit
    Private addNewRow As Object
    Private pricetyperepo As RepositoryItemComboBox
    Private objclsclientmaster As TORVEDOR.clsClientMaster = New TORVEDOR.clsClientMaster

    ''' <summary>
    ''' Load handler: toolbar and lock-down come first, then editor setup, then the optional
    ''' automatic client selection.
    ''' </summary>
    Private Sub frmclientMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objcommfun.LD_DisableCloseButton(Me.Handle)
        Dim x As String = ""
        ' Pins the form to the top-left corner of its container.
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = ImgBankMaster
            Dim lstTool As New ArrayList
            Dim cetension As String = ""
            ' These items are handed in this order to LD_ToolBar, which builds Bar2 from them.
            With lstTool
                .Add(LDToolBar.enumToolbarItems.new_)
                .Add(LDToolBar.enumToolbarItems.edit)
                .Add(LDToolBar.enumToolbarItems.save)
                .Add(LDToolBar.enumToolbarItems.cancel)
                .Add(LDToolBar.enumToolbarItems.preview)
                .Add(LDToolBar.enumToolbarItems.ldhistory)
                .Add(LDToolBar.enumToolbarItems.exitform)
            End With
            objtoolbar.LD_ToolBar(Me, brMainMenu, Bar2, lstTool)
            ' Disables the form's inputs until a mode is chosen, then re-enables only the client
            ' code box so a client can still be entered.
            objcommfun.LD_EnableChange(Me, False)
            ctxtclientcode.Enabled = True

            ' Hides the Edit item and shows every other item. Each item's caption is copied into
            ' its Tag.
            For Each bitem As Object In brMainMenu.Items
                If (bitem.Caption = "Edit") Then
                    bitem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Else
                    bitem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                End If
                bitem.Tag = bitem.Caption
            Next

            initializelayout()
            ' Layout slot 16 decides two things: whether the user-defined remarks field is visible
            ' here, and whether the first client is loaded automatically further down.
            If ENUM_MessageDetails.mclayoutdetails(16) = ENUM_LAYOUTID.AUTHLAYOUT Then
                LabelControl8.Visible = True
                ctxtlduserdefinedremarks.Visible = True
            Else
                LabelControl8.Visible = False
                ctxtlduserdefinedremarks.Visible = False
            End If
            leFirm.Enabled = False
            BtnRefresh.Enabled = False


            ' Each entry has display text, a stored value and an image index, e.g. "Client Level"
            ' stores "L" with image 0.
            Me.ProductImageCombo.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Client Level", "L", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Alternate", "A", 1)})
            Me.ProductImageCombo.NullText = "Select "

            Me.pricetyperepo.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Non Promo", "Non Promo", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Promo", "Promo", 1)})
            ' The integer 0 is converted to the string "0", so an empty price type cell shows 0.
            Me.pricetyperepo.NullText = 0
            Me.segmentrepo.NullText = "Select "
            Me.BargainImageCombo.NullText = "Select "

            With addNewRow
                .ItemDragDropButtonDistance = 1D
                .CustomizeEditorsMargin = 0D
                .ButtonType = 0D
                .ShowCopyButton = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
                .ShowButton_Layout1 = 0D
                .ShowCommonButtons = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
                .ItemDragDropButtonDistance = 1D
                .CustomizeEditorsMargin = 0D
                .ButtonType = 0D
                .ShowCopyButton = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
                .ShowButton_Layout1 = 0D
                .ShowCommonButtons = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
            End With
            Me.stbarMaker.Caption = ENUM_MessageDetails.msubmitby
            linkdealers("_CLIENTMASTER")
            Dim mcwhere As String = ""
            Dim dtGrid As New DataTable

            ' Builds the query text; getaccessdata below runs it.
            mcwhere = objclsclientmaster.getfilldnanddisplay(ENUM_DBFields.ldpnum, 1, ENUM_MessageDetails.morder)

            dtGrid = getaccessdata(mcwhere, ENUM_MessageDetails.morder)

            ' With no rows, no client is selected and the form stays empty.
            If dtGrid.Rows.Count > 0 Then

                ' In the auth layout, the first client is not loaded automatically.
                If ENUM_MessageDetails.mclayoutdetails(16) <> ENUM_LAYOUTID.AUTHLAYOUT Then
                    mcclientcode = dtGrid.Rows(0)("client_code").ToString.Trim
                    add_client_select(mcclientcode)
                End If
            End If
            ' The grid and the default-DP checkbox stay read-only until a later action unlocks
            ' them.
            grVwdpdetails.OptionsBehavior.Editable = False
            chkDefaultDPChange.Enabled = False
            WaitForm.Instance("Visible", Nothing) = False
            VerifyAndDisposeTempFile()
            dtGrid.Dispose()
        Catch ex As Exception
            ex.HandleException(Me)
        End Try



    End Sub

    ''' <summary>
    ''' Rebinds the firm lookup to the firms returned for mcsegment and selects the first one.
    ''' </summary>
    Private Sub fillfirm()
        Dim mcwhere As String = ""
        ' The data source is cleared before the new query result is bound.
        leFirm.Properties.DataSource = Nothing
        mcwhere = objclsclientmaster.getldFirmdetails(ENUM_DBFields.ldpnum, 4, "", mcsegment, "", ENUM_MessageDetails.morder)
        With leFirm
            .Properties.DataSource = getaccessdata(mcwhere, ENUM_MessageDetails.morder).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' Columns are added only on the first call, so repeated calls do not duplicate them.
            If .Properties.Columns.Count = 0 Then
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firm_short_name", 20, "SHORT_NAME"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(ENUM_DBFields.firm_id, 20, "firm_name"))
            End If
            .Properties.DisplayMember = "firm_short_name"
            .Properties.ValueMember = ENUM_DBFields.firm_id
            ' The firm id is kept as the value member but hidden from the popup, so only the short
            ' name is shown.
            .Properties.Columns(ENUM_DBFields.firm_id).Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        leFirm.ItemIndex = 0
    End Sub
   

    ''' <summary>
    ''' Receives keys before the focused control because KeyPreview is set on load.
    ''' </summary>
    Private Sub frmclientMaster_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim x As Object
            x = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then
                Dim xResult As String
                xResult = DevExpress.XtraEditors.XtraMessageBox.Show(ENUM_MessageDetails.mcquestion, ENUM_MessageDetails.mctitle, MessageBoxButtons.YesNo, _
                                                       MessageBoxIcon.Question)
                ' 6 and 7 are the DialogResult values for Yes and No. On Yes the form is cancelled
                ' and Refresh becomes available again.
                If xResult = 6 Then
                    mccancelform()
                    BtnRefresh.Enabled = True
                ElseIf xResult = 7 Then
                    Exit Sub
                End If
            End If
            ' Escape has already been handled above, so it works in add or edit mode, but F10 does
            ' not.
            If mcflag = ENUM_MessageDetails.madd Or mcflag = ENUM_MessageDetails.medit Then
                Exit Sub
            End If
            If (e.KeyCode = Keys.F10) Then
                Dim frmlookup As New frmQuickSearch

                frmlookup.SendToBack()
                frmlookup.mcloption = ENUM_MessageDetails.mcclientcodesearch
                frmlookup.MdiParent = Nothing
                frmlookup.StartPosition = FormStartPosition.Manual

                ' Width / 2 yields a Double that is rounded into an Integer. Because the dialog
                ' has no MDI parent and manual placement, these become screen coordinates. For
                ' example, a 1000x600 form puts the dialog at screen point (500,300).
                Dim xx As Integer = Me.Width / 2
                Dim y As Integer = Me.Height / 2
                frmlookup.Location = New Point(xx, y)
                Dim par As New DialogResult
                par = frmlookup.ShowDialog(Me)

                ' An empty code means the search closed without a selection, so nothing is loaded.
                If frmlookup.mcclientcode = "" Then
                    Exit Sub
                End If
                add_client_select(frmlookup.mcclientcode)

            End If

        Catch ex As Exception
            ex.HandleException()
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the firm lookup and reloads items for the selected firm, while the grid remains
    ''' read-only.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRefresh.Click
        Try

            Dim x As String = ""
            Dim dtGrid As New DataTable
            Dim mcwhere As String = ""
            leFirm.Enabled = True
            grVwdpdetails.OptionsBehavior.Editable = False
            ' Called directly rather than through an event handler, so the items reload even when
            ' the firm has not changed.
            leFirm_EditValueChanged()

        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when no firm is selected. Otherwise it passes the segment and the firm id, as
    ''' text, to filllegritems.
    ''' </summary>
    Private Sub leFirm_EditValueChanged()
        If leFirm.EditValue IsNot Nothing Then
            filllegritems(mcsegment, leFirm.EditValue.ToString())
        End If
    End Sub

End Class
