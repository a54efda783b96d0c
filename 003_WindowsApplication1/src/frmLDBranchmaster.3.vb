' Runs a branch master screen: it handles keys, toolbar clicks and record navigation, and fills
' two lookup editors from database queries. Load builds the toolbar, shows the first row of
' dtbranchmaster through vwBranchmasterDetails and makes both grids read-only. The navigator
' buttons and the P and N keys all go through DNFillDisplay_ButtonClick, which checks the row
' index against dtbranchmaster before loading that row. Toolbar clicks become events according to
' the item name. Option Compare Text makes every string comparison here ignore case, including the
' Select Case matches on button types and item names.
Option Compare Text
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports CCMService
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' brMainMenu_ItemClick raises Delete_Data, Close_Click and Reject_Data; nothing in this file
    ''' raises Refresh_Data.
    ''' </summary>
    Private Event Delete_Data As Delete_DataEventHandler
    Private Event Close_Click As Close_ClickEventHandler
    Private Event Refresh_Data As Refresh_DataEventHandler
    Private Event Reject_Data As Reject_DataEventHandler

    Private Sub frmLDBranchmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close attempt is cancelled while bCanClose is False, including one from the
        ' window's close box.
        If bCanClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmLDBranchmaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape asks for confirmation first, and only a Yes answer calls bExit.
                If XtraMessageBox.Show("Are you want to Close " & Me.Text, "JALVATRA", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    bExit()
                End If
            End If
            ' P and N work as Previous and Next only when cActionMode is neither "3" nor "2". They
            ' press the navigator's own buttons, so the same bounds check in
            ' DNFillDisplay_ButtonClick applies to them.
            If cActionMode <> "3" And cActionMode <> "2" Then
                If e.KeyCode = Keys.P Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                ' F1 opens the help file in the application's startup folder at a fixed topic id.
                Help.ShowHelp(Me, Application.StartupPath & "\HO_Admin.chm", HelpNavigator.TopicId, "16343")
            End If
        Catch ex As Exception
            HandleExceptionMessage(ex, Me)
        End Try


    End Sub

    Private Sub frmLDBranchmaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0

        Try
            ' LD_ToolBar receives this list of actions for brMainMenu and Bar2. Items are added in
            ' the order Add, Edit, Delete, Save, Print, Close, Navigation.
            Dim arr As New ArrayList
            With arr
                .Add(FormActions.Add)
                .Add(FormActions.Edit)
                Dim Add As Integer = .Add(FormActions.Delete)
                Dim Save As Integer = .Add(FormActions.Save)
                Dim Print As Integer = .Add(FormActions.Print)
                .Add(FormActions.Close)
                .Add(FormActions.Navigation)
            End With
            LD_ToolBar(Me, brMainMenu, Bar2, arr)

            Me.DateFromAA()

            Me.FillDPID()


            Me.cTxtPrintBranch.Enabled = False
            ' When dtbranchmaster has no rows, nothing is loaded. Otherwise the CL_REFSRNO value
            ' of the first row is passed to vwBranchmasterDetails.
            If dtbranchmaster.Rows.Count > 0 Then
                vwBranchmasterDetails(dtbranchmaster.Rows(0).Item("CL_REFSRNO").ToString, Nothing)
            End If


            Me.grvwldfirmname.OptionsBehavior.Editable = False
            Me.grvwldbranchdetails.OptionsBehavior.Editable = False

            Me.grvwldbranchdetails.ColumnPanelRowHeight = 30

            ' dl has no declared type, so Name, visible and AccessibleName are looked up at run
            ' time on each toolbar item.
            Dim dl

            For Each tb In Me.brMainMenu.Items
                dl = tb
                ' Only blnClose is hidden, and every other item is forced visible. Each item's
                ' AccessibleName is set to its Name.
                If dl.Name = "blnClose" Then
                    dl.visible = False
                Else
                    dl.visible = True
                End If
                dl.AccessibleName = dl.Name
            Next


            ' The radio-style check editor stores decimal 1 when checked and 0 when unchecked or
            ' grayed. A null shows as unchecked, so the editor only ever writes 0 or 1 back.
            With Me.Repochk
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = CheckStyles.Radio
            End With

            ' Showing the shared wait form and then hiding it at once creates its window now
            ' without leaving it on screen.
            WaitForm.Instance.Show()
            WaitForm.Instance.Visible = False

        Catch ex As Exception
            HandleExceptionMessage(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Rowno starts from the navigator's current Position. Only First, Last, Next, Prev, NextPage and PrevPage
    ''' change it; any other button loads the row at Position as it stands.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Position 4 with Next gives Rowno 5. With five rows the last index is 4, so the check
            ' below fails and nothing loads. Prev at Position 0 gives -1 and is ignored in the
            ' same way.
            Dim Rowno As Int32 = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    Rowno = 0
                Case "Last"
                    Rowno = dtbranchmaster.Rows.Count - 1
                Case "NextPage", "Next"
                    Rowno = Rowno + 1
                Case "PrevPage", "Prev"
                    Rowno = Rowno - 1
            End Select
            If Rowno >= 0 And Rowno <= dtbranchmaster.Rows.Count - 1 Then
                ' The navigate action is audited only for a row that is actually loaded, and that
                ' row is identified by the value in its first column.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, Menus.mnuldbranchmaster)
                vwBranchmasterDetails(dtbranchmaster.Rows(Rowno).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            HandleExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Names are matched without regard to case, so "blnprint" also matches an item named
            ' "blnPrint". An item whose name matches no case does nothing.
            Select Case e.Item.Name
                Case "blnAdd"
                    RaiseEvent Add_Data()
                Case "blnEdit"
                    RaiseEvent Edit_Data()
                Case "blnClose"
                    RaiseEvent Close_Click()
                Case "blnDelete"
                    RaiseEvent Delete_Data()
                Case "blnSave"
                    RaiseEvent Save_Data()
                Case "blnprint"
                    RaiseEvent Print_Report()
                Case "blnApprove"
                    RaiseEvent Approve_Data()
                Case "blnReject"
                    RaiseEvent Reject_Data()
            End Select
        Catch ex As Exception
            HandleExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The list is filled when the control's window handle is created, not in Load. The query runs
    ''' only while the list has no data source, so a recreated handle does not run it again.
    ''' </summary>
    Private Sub lebranchcmsciti_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcmsciti.HandleCreated
        Try
            ' A list that already has a data source returns at once, so the lookup column below is
            ' never added twice.
            If Not lebranchcmsciti.Properties.DataSource Is Nothing Then Exit Sub
            Dim cString As String = ""
            Dim cNewerr As String = ""
            ' The query is built for the CL_MODCD column under LegalEntityCode and run on the
            ' first schema.
            cString = getLDBranchMaster(LegalEntityCode, 1, "", "CL_MODCD", "", "", DatabaseType)
            With Me.lebranchcmsciti.Properties
                .DataSource = GetLookupTable(cString, ConnectionString, UserID, Schemas(0), cNewerr, DatabaseType).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' The list never opens a popup on its own; typing completes text from the data,
                ' and Space is set as the close-up key.
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                Dim viewColumn As DevExpress.XtraEditors.Controls.LookUpColumnInfo = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CL_MODDESC", 20, "CL_MODCD")
                Dim lookUpColumnCollection As Integer = .Columns.Add(viewColumn)
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CL_MODDESC"
                ' Both DisplayMember and ValueMember are CL_MODDESC, so the editor's value is the
                ' description text, not the code.
                .ValueMember = "CL_MODDESC"
            End With
        Catch ex As Exception
            HandleExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub lebranchcmshdfc_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcmshdfc.HandleCreated
        Try
            ' This runs the same pattern as lebranchcmsciti, but for lender codes and
            ' descriptions.
            If Not lebranchcmshdfc.Properties.DataSource Is Nothing Then Exit Sub
            Dim cString As String = ""
            Dim cNewerr As String = ""
            cString = getLDBranchMaster(LegalEntityCode, 1, "", "CL_LENDERCD", "", "", DatabaseType)
            With Me.lebranchcmshdfc.Properties
                .DataSource = GetLookupTable(cString, ConnectionString, UserID, Schemas(0), cNewerr, DatabaseType).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                Dim viewColumn As DevExpress.XtraEditors.Controls.LookUpColumnInfo = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CL_LENDERDESC", 20, "CL_LENDERCD")
                Dim lookUpColumnCollection As Integer = .Columns.Add(viewColumn)
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CL_LENDERDESC"
                ' The value stored here is CL_LENDERDESC, the description, not CL_LENDERCD.
                .ValueMember = "CL_LENDERDESC"
            End With
        Catch ex As Exception
            HandleExceptionMessage(ex, Me)
        End Try
    End Sub

End Class
