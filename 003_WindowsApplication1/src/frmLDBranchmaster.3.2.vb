' Maintains branch master records in a DevExpress form: Load builds the toolbar, calls the fill
' routines and shows the first row of moDataTable, which acts as the record list for navigation.
' The navigator and the P/N keys move through moDataTable by index and pass the chosen row's key
' to DisplayRecords. Toolbar clicks are forwarded as form events, so the real Add/Edit/Save work
' sits in their handlers. Each bank lookup editor fills itself the first time its window handle is
' created, with location codes for one bank code read over a database link. Option Compare Text
' makes string comparisons here case-insensitive, including the toolbar name checks and the
' navigator Select Case.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports CCMService.Common
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Record list for navigation: a navigator position is used directly as a row index, so row
    ''' order here defines the Prev/Next order.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moExcelExp As New DataTable
    Dim lnFirmnumber As Integer = 0

#Region "Events"

    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
#End Region

    ''' <summary>
    ''' The wait form is raised before InitializeComponent so it covers control creation; Load
    ''' lowers it on both its success and failure paths.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "Events"

    ''' <summary>
    ''' A window close is cancelled unless IsExiting is True, so closing has to go through code that
    ''' sets that flag first.
    ''' </summary>
    Private Sub frmLDBranchmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.IsExiting = False Then e.Cancel = True
    End Sub

    Private Sub frmLDBranchmaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape clears the form only after a Yes confirmation; No leaves every field as it
            ' was.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Call ClearForm()
                End If
            End If
            ' Keyboard navigation is blocked while mcUact is "I" or "U", so a record being
            ' inserted or updated is not replaced on screen by another record.
            If mcUact <> "I" And mcUact <> "U" Then
                If e.KeyCode = Keys.P Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                ' Opens a fixed topic ID in the compiled help file that sits beside the
                ' executable.
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3037")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmLDBranchmaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Dim lswith As ArrayList
        Try
            lswith = New ArrayList
            ' Each entry holds a caption, with & marking its access key, and a number after $;
            ' LD_ToolBar reads this list to build the bar.
            lswith.Add("&Add$0")
            lswith.Add("&Edit$1")
            lswith.Add("&Delete$2")
            lswith.Add("&Save$3")
            lswith.Add("&Find$4")
            lswith.Add("&Browse$5")
            lswith.Add("E&xit$6")
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar2, lswith)

            ' The row count check below reads moDataTable after these calls, so they must run
            ' before it for a first record to appear.
            Call FillDNFillDisplay()
            Call FillDPID()
            Me.cTxtPrintBranch.Enabled = False
            ' With an empty table nothing is displayed and the form stays blank.
            If moDataTable.Rows.Count > 0 Then
                Call DisplayRecords(moDataTable.Rows(0).Item("BRANCHCODE").ToString(), Nothing)
            End If

            Me.grvwldfirmname.OptionsBehavior.Editable = False
            Me.grvwldbranchdetails.OptionsBehavior.Editable = False
            Me.grvwldbranchdetails.ColumnPanelRowHeight = 30
            ' Save starts disabled and every other item enabled; each item's hint is set to its
            ' own name.
            For Each ToolBarItem In Me.brMainMenu.Items
                If ToolBarItem.name = "Save" Then
                    ToolBarItem.enabled = False
                Else
                    ToolBarItem.enabled = True
                End If
                ToolBarItem.hint = ToolBarItem.name
            Next
            ' The check editor stores decimals: checked writes 1 and unchecked or grayed writes 0,
            ' so the bound column only ever receives 0 or 1 from it.
            With Repochk
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = 0

                .NullText = 0D
                .CheckStyle = -1

            End With
            ' Lowered here and again in the Catch, so an exception during load never leaves the
            ' wait form showing.
            WaitForm.Instance("Loading...") = False
        Catch sysex As System.Exception
            WaitForm.Instance("Loading...") = False
            Call CatchOperations(sysex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out a target row from the button pressed and shows it only if it is in range. With 5
    ''' rows and position 2, Next gives 3 and Last gives 4; Prev at position 0 gives -1, which fails
    ''' the check, so nothing is shown and nothing is audited. Any other button type keeps the
    ''' current position and shows the same row again.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnpos As Integer
        Dim lcCmd As String
        Try
            lnpos = DNFillDisplay.Position
            lcCmd = e.Button.ButtonType.ToString
            Select Case lcCmd
                Case "First"
                    lnpos = 0
                Case "Last"
                    lnpos = moDataTable.Rows.Count - 1
                Case "Next"
                    lnpos = lnpos + 1
                Case "Prev"
                    lnpos = lnpos - 1
            End Select
            ' Both bounds are checked because Next past the end gives Rows.Count and Prev before
            ' the start gives -1.
            If lnpos >= 0 And lnpos <= moDataTable.Rows.Count - 1 Then
                ' The navigation is audited only after the range check passes, so refused moves
                ' leave no audit entry.
                Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuldbranchmaster)
                ' The key is read from column 0, so that column must hold the value DisplayRecords
                ' expects as a record key.
                Call DisplayRecords(moDataTable.Rows(lnpos).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatch is by item name, which must match the names LD_ToolBar gives the items; the
            ' comparison ignores case.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If

        Catch sysex As Exception
            CatchOperations(sysex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Lookups are filled lazily when the editor first gets a handle. The DataSource guard stops a
    ''' recreated handle from querying again and from adding the column below a second time.
    ''' </summary>
    Private Sub lebranchcmsciti_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcmsciti.HandleCreated
        Dim lcSql As String
        Dim lcReturn As String
        Try
            If Not lebranchcmsciti.Properties.DataSource Is Nothing Then Exit Sub

            lcSql = ""
            lcReturn = ""

            ' The aliases are double-quoted so the database keeps them exactly as written,
            ' matching the DisplayMember and ValueMember names set below.
            lcSql = lcSql & "SELECT CLOCATIONCODE AS " & Chr(34) & "CCITIPRINTLOCATION" & Chr(34) & " ,"
            lcSql = lcSql & " CLOCATIONNAME AS  " & Chr(34) & "CCITILOCATIONNAME" & Chr(34) & " FROM LDBO.TBLEPAYLOOKUP@CMLDLINK "

            ' trim makes padded bank codes match too.
            lcSql = lcSql & "WHERE trim(CBANKCODE)='CITI' "
            lcSql = lcSql & "ORDER BY CLOCATIONNAME"
            With lebranchcmsciti.Properties
                ' The editor binds to the table's DefaultView.
                .DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcReturn).DefaultView
                .SearchMode = SearchMode.AutoComplete
                ' There is no automatic popup: the user types and AutoComplete fills in a matching
                ' code, and Space closes an open popup.
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New LookUpColumnInfo("CCITIPRINTLOCATION", 20, "CITI"))
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CCITIPRINTLOCATION"

                ' Display and value are the same column, so the editor both shows and stores the
                ' location code, not the name.
                .ValueMember = "CCITIPRINTLOCATION"

            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as the CITI lookup, limited to HDFC location codes.
    ''' </summary>
    Private Sub lebranchcmshdfc_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcmshdfc.HandleCreated
        Dim lcSql As String
        Dim lcReturn As String
        Try
            If Not lebranchcmshdfc.Properties.DataSource Is Nothing Then Exit Sub

            lcSql = ""
            lcReturn = ""

            lcSql = lcSql & "SELECT CLOCATIONCODE AS " & Chr(34) & "CHDFCPRINTLOCATION" & Chr(34) & " ,"
            lcSql = lcSql & " CLOCATIONNAME AS  " & Chr(34) & "CHDFCLOCATIONNAME" & Chr(34) & " FROM LDBO.TBLEPAYLOOKUP@CMLDLINK "
            lcSql = lcSql & "WHERE trim(CBANKCODE)='HDFC' "
            lcSql = lcSql & "ORDER BY CLOCATIONNAME"

            With lebranchcmshdfc.Properties
                ' The DataSource set here also serves as the guard that stops a second fill.
                .DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcReturn).DefaultView
                .SearchMode = SearchMode.AutoComplete
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New LookUpColumnInfo("CHDFCPRINTLOCATION", 20, "HDFC"))
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CHDFCPRINTLOCATION"

                .ValueMember = "CHDFCPRINTLOCATION"

            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Same pattern as the CITI lookup, limited to ICICI location codes.
    ''' </summary>
    Private Sub lebranchcmsicici_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcmsicici.HandleCreated
        Dim lcSql As String
        Dim lcReturn As String
        Try
            If Not lebranchcmsicici.Properties.DataSource Is Nothing Then Exit Sub

            lcSql = ""
            lcReturn = ""

            lcSql = lcSql & "SELECT CLOCATIONCODE AS " & Chr(34) & "CICICIPRINTLOCATION" & Chr(34) & " ,"
            lcSql = lcSql & " CLOCATIONNAME AS  " & Chr(34) & "CICICILOCATIONNAME" & Chr(34) & " FROM LDBO.TBLEPAYLOOKUP@CMLDLINK "
            lcSql = lcSql & "WHERE trim(CBANKCODE)='ICICI' "
            lcSql = lcSql & "ORDER BY CLOCATIONNAME"

            With lebranchcmsicici.Properties
                .DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcReturn).DefaultView
                .SearchMode = SearchMode.AutoComplete
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                ' The single visible column is captioned with the bank code.
                .Columns.Add(New LookUpColumnInfo("CICICIPRINTLOCATION", 20, "ICICI"))
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CICICIPRINTLOCATION"

                .ValueMember = "CICICIPRINTLOCATION"

            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the editor named for IDBI, although its query and column caption use the NORBENO code.
    ''' </summary>
    Private Sub lebranchcmsidbi_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcmsidbi.HandleCreated
        Dim lcSql As String
        Dim lcReturn As String
        Try
            If Not lebranchcmsidbi.Properties.DataSource Is Nothing Then Exit Sub

            lcSql = ""
            lcReturn = ""

            lcSql = lcSql & "SELECT CLOCATIONCODE AS " & Chr(34) & "CIDBIPRINTLOCATION" & Chr(34) & " ,"
            lcSql = lcSql & " CLOCATIONNAME AS  " & Chr(34) & "CIDBILOCATIONNAME" & Chr(34) & " FROM LDBO.TBLEPAYLOOKUP@CMLDLINK "
            ' Same query and editor setup as the CITI lookup, filtered to NORBENO rows.
            lcSql = lcSql & "WHERE trim(CBANKCODE)='NORBENO' "
            lcSql = lcSql & "ORDER BY CLOCATIONNAME"

            With lebranchcmsidbi.Properties
                .DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcReturn).DefaultView
                .SearchMode = SearchMode.AutoComplete
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                ' The caption follows the bank code used in the filter, not the editor's name.
                .Columns.Add(New LookUpColumnInfo("CIDBIPRINTLOCATION", 20, "NORBENO"))
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CIDBIPRINTLOCATION"

                .ValueMember = "CIDBIPRINTLOCATION"

            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as the CITI lookup, limited to SCB location codes.
    ''' </summary>
    Private Sub lebranchcmsscb_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcmsscb.HandleCreated

        Dim lcSql As String
        Dim lcReturn As String
        Try
            If Not lebranchcmsscb.Properties.DataSource Is Nothing Then Exit Sub

            lcSql = ""
            lcReturn = ""

            lcSql = lcSql & "SELECT CLOCATIONCODE AS " & Chr(34) & "CSCBPRINTLOCATION" & Chr(34) & " ,"
            lcSql = lcSql & " CLOCATIONNAME AS  " & Chr(34) & "CSCBLOCATIONNAME" & Chr(34) & " FROM LDBO.TBLEPAYLOOKUP@CMLDLINK "
            lcSql = lcSql & "WHERE trim(CBANKCODE)='SCB' "
            lcSql = lcSql & "ORDER BY CLOCATIONNAME"

            ' Reached only on the first handle creation, thanks to the guard above.
            With Me.lebranchcmsscb.Properties
                .DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcReturn).DefaultView
                .SearchMode = SearchMode.AutoComplete
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New LookUpColumnInfo("CSCBPRINTLOCATION", 20, "SCB"))
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CSCBPRINTLOCATION"

                .ValueMember = "CSCBPRINTLOCATION"

            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the other lookups for UTI, except that the popup shows the location name
    ''' next to the code.
    ''' </summary>
    Private Sub lebranchcmsuti_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcmsuti.HandleCreated
        Dim lcSql As String
        Dim lcReturn As String
        Try
            If Not lebranchcmsuti.Properties.DataSource Is Nothing Then Exit Sub


            lcSql = ""
            lcReturn = ""

            lcSql = lcSql & "SELECT CLOCATIONCODE AS " & Chr(34) & "CUTIPRINTLOCATION" & Chr(34) & " ,"
            lcSql = lcSql & " CLOCATIONNAME AS  " & Chr(34) & "CUTILOCATIONNAME" & Chr(34) & " FROM LDBO.TBLEPAYLOOKUP@CMLDLINK "
            lcSql = lcSql & "WHERE trim(CBANKCODE)='UTI' "
            lcSql = lcSql & "ORDER BY CLOCATIONNAME"

            With Me.lebranchcmsuti.Properties
                .DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcReturn).DefaultView
                .SearchMode = SearchMode.AutoComplete
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New LookUpColumnInfo("CUTIPRINTLOCATION", 20, "UTI Code"))
                ' The name column is for display only; the value stored is still the code, since
                ' ValueMember is CUTIPRINTLOCATION.
                .Columns.Add(New LookUpColumnInfo("CUTILOCATIONNAME", 20, "UTI Name"))
                .CloseUpKey = New KeyShortcut(Keys.Space)
                .DisplayMember = "CUTIPRINTLOCATION"

                .ValueMember = "CUTIPRINTLOCATION"

            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


#End Region

End Class
