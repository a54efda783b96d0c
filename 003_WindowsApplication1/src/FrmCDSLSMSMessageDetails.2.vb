' Shows and edits the SMS message texts in tblsmstype, read through the cmcdsllink database link,
' using a record navigator, a grid and three text fields. Load builds the toolbar and fills the
' navigator's code table and the grid, then shows the first code. After that, toolbar clicks raise
' private events that the handlers below catch. mcuAct holds the current action and blocks
' grid-driven display while it is set, mncount keeps the navigator position, and dtDataNavigator
' maps navigator positions to codes. Save runs one or two stored procedures, then reloads
' everything. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Math
Imports System.Runtime.InteropServices
Imports Devexpress.XtraPrinting
Imports Devexpress.XtraGrid.Columns
Imports Devexpress.XtraGrid.Views.Grid
Imports Devexpress.XtraSpellChecker
Imports System.Diagnostics.Process
Imports Devexpress.XtraReports
Imports Devexpress.XtraPdfViewer
Imports System.IO.Directory
Imports Devexpress.Xpo
Imports Devexpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraReports.Parameters
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.io
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo


Public Class FrmCDSLSMSMessageDetails
    Implements IMenuDetails

    Private moldToolBar As New LDToolBar
    Private dtDataNavigator As New DataTable
    Private mbClose As Boolean
    Private moldCommonfunction As New LDcommonFunctions
    ''' <summary>
    ''' Each toolbar action has its own parameterless delegate and private event, so
    ''' LDBarManager_ItemClick only raises the event and the matching Handles Me.FrmX method does
    ''' the work.
    ''' </summary>
    Private Delegate Sub FrmAddEventHandler()
    Private Delegate Sub FrmEditEventHandler()
    Private Delegate Sub FrmDeleteEventHandler()
    Private Delegate Sub FrmSaveEventHandler()
    Private Delegate Sub FrmExcelEventHandler()
    Private Delegate Sub FrmFindEventHandler()
    Private Delegate Sub FrmBrowseEventHandler()
    Private Delegate Sub FrmExitEventHandler()
    Private Event FrmAdd As FrmAddEventHandler
    Private Event FrmEdit As FrmEditEventHandler
    Private Event FrmDelete As FrmDeleteEventHandler
    Private Event FrmSave As FrmSaveEventHandler
    Private Event FrmExcel As FrmExcelEventHandler
    Private Event FrmFind As FrmFindEventHandler
    Private Event FrmBrowse As FrmBrowseEventHandler
    Private Event FrmExit As FrmExitEventHandler
    ''' <summary>
    ''' Empty means view mode; Edit sets "U". FocusedRowChanged and Save branch on this value.
    ''' </summary>
    Private mcuAct As String
    ''' <summary>
    ''' Navigator position saved when Edit starts, kept as a String and used again as a row index
    ''' after Save reloads dtDataNavigator.
    ''' </summary>
    Private mncount As String
    Public moLocCombo As LocationTrio = Nothing

    ''' <summary>
    ''' Loads only the codes. Their row order defines the navigator positions that ButtonClick and
    ''' Save turn back into codes. Any database error text returned in cDBerror is ignored.
    ''' </summary>
    Public Sub FillDataNavigator()
        Dim cquery As String = ""
        Dim cDBerror As String = ""
        cquery = "select tblsmstype.nsmsoutputtype as ""SMS Code"" from tblsmstype@cmcdsllink"
        dtDataNavigator = ModDataCall.LD_DataTable(cquery, gcUserId, gcUserPass, gcDataString(0), cDBerror)
        dnFillDisplay.DataSource = dtDataNavigator
    End Sub
    ''' <summary>
    ''' Binds the three-column list to the grid. FocusedRowChanged copies the grid row handle into
    ''' the navigator position, which relies on this query and FillDataNavigator returning rows in
    ''' the same order.
    ''' </summary>
    Public Sub GetGridDetails()
        Dim cquery As String = ""
        Dim cDBerror As String = ""
        cquery = cquery & " select tblsmstype.nsmsoutputtype as ""SMS Code"","
        cquery = cquery & " tblsmstype.csmsoutputdesc as ""Description"","
        cquery = cquery & " tblsmstype.csmsmessage    as ""Message"""
        cquery = cquery & " from tblsmstype@cmcdsllink "
        grConMessageDetails.DataSource = ModDataCall.LD_DataTable(cquery, gcUserId, gcUserPass, gcDataString(0), cDBerror)
    End Sub
    ''' <summary>
    ''' Fetches one record by code and fills the code, description and message fields. Each single
    ''' quote is doubled so it stays inside the literal, so O'X becomes 'O''X'. If no row matches,
    ''' the fields keep their previous values.
    ''' </summary>
    Public Sub DisplayRecords(ByVal SMSCode As String)
        Dim cquery As String = ""
        Dim dtshow As New DataTable
        Dim cDBerror As String = ""

        cquery = cquery & " select tblsmstype.nsmsoutputtype as ""SMS Code"","
        cquery = cquery & " tblsmstype.csmsoutputdesc as ""Description"","
        cquery = cquery & " tblsmstype.csmsmessage    as ""Message"""
        cquery = cquery & " from tblsmstype@cmcdsllink "
        cquery = cquery & " where tblsmstype.nsmsoutputtype='" & Replace(SMSCode, "'", "''") & "'"
        dtshow = ModDataCall.LD_DataTable(cquery, gcUserId, gcUserPass, gcDataString(0), cDBerror)
        If dtshow.Rows.Count > 0 Then
            Me.cTxtSMSCode.Text = dtshow.Rows(0).Item("SMS Code").ToString
            Me.cTxtDescription.Text = dtshow.Rows(0).Item("Description").ToString
            Me.MeMessage.Text = dtshow.Rows(0).Item("Message").ToString
        End If
    End Sub

    ''' <summary>
    ''' RefreshData puts the form back into read-only view and shows the stored record again.
    ''' Escape also leads here.
    ''' </summary>
    Public Sub RefreshData()
        ' Only Yes acts. No or Cancel leaves any edit in progress untouched. Clearing mcuAct lets
        ' grid selection drive the display again. The message box is re-enabled but set read-only
        ' after LD_EnableChange, and the record is reloaded by its code, so unsaved text is thrown
        ' away.
        If XtraMessageBox.Show("Do You want to Refresh ?", "Refresh SMS Details", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            mcuAct = ""
            dnFillDisplay.Enabled = True
            moldCommonfunction.LD_EnableChange(Me, False)
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            MeMessage.Enabled = True
            MeMessage.Properties.ReadOnly = True
            DisplayRecords(cTxtSMSCode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns the screen point that centres a 420 by 222 area inside ctrl. A 1000 by 600 control
    ''' gives (290, 189) before PointToScreen. A 300-wide control gives -60, which is moved to 10,
    ''' so the area never starts left of or above the control.
    ''' </summary>
    Private Function GetCenterLocation(ctrl As System.Windows.Forms.Control) As Point
        Dim nLeft As Double = 0
        Dim nTop As Double = 0
        nLeft = (ctrl.Size.Width - 420) / 2
        nTop = (ctrl.Size.Height - 222) / 2
        If nLeft <= 0 Then
            nLeft = 10
        End If
        If nTop <= 0 Then
            nTop = 10
        End If
        Return ctrl.PointToScreen(New Point(nLeft, nTop))
    End Function

    ''' <summary>
    ''' Cancels every close request, such as the title-bar button or Alt+F4, unless FrmExit has set
    ''' mbClose first.
    ''' </summary>
    Private Sub FrmCDSLSMSMessageDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If mbClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmCDSLSMSMessageDetails_FrmBrowse() Handles Me.FrmBrowse
        Dim frmBrowse As New FrmCommonBrowse
        Dim cquery As String = ""
        cquery = ""
        cquery = cquery & " select tblsmstype.nsmsoutputtype as ""SMS Code"","
        cquery = cquery & " tblsmstype.csmsoutputdesc as ""Description"","
        cquery = cquery & " tblsmstype.csmsmessage    as ""Message"""
        cquery = cquery & " from tblsmstype@cmcdsllink "
        With frmBrowse
            .pcBrowFormCap = "Browse : SMS Message Details "
            .pcBrowQuery = cquery
            .mbmultivalue = True
            .ShowDialog(Me)
        End With
        ' The browse dialog can return several comma-separated rows, and only the first code is
        ' shown. Splitting an empty string still gives one element, so the emptiness test below
        ' keeps DisplayRecords from being called with "". The navigator position is not moved
        ' here.
        Dim SMSCode() As String = Split(frmBrowse.pcBrowRetString, ",")
        If frmBrowse.pcBrowRetString <> "" Then
            DisplayRecords(SMSCode(0))
        End If
        frmBrowse.Dispose()
    End Sub

    Private Sub FrmCDSLSMSMessageDetails_FrmEdit() Handles Me.FrmEdit
        ' Only users who pass the CDSLSMSMessageDetailsEdit role check enter edit mode.
        If Checkrole("CDSLSMSMessageDetailsEdit", " ") Then
            mcuAct = "U"
            ' Remembered so Save can put the navigator back on the same record after it reloads.
            mncount = dnFillDisplay.Position
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
            ' The navigator and the Exit item are disabled, so the user can only leave edit mode
            ' through Save or Refresh. The loop relies on late binding to reach name and enabled.
            dnFillDisplay.Enabled = False
            For Each lbar As Object In Me.LDBarManager.Items
                If lbar.name = "Exit" Then
                    lbar.enabled = False
                End If
            Next
            MeMessage.Properties.ReadOnly = False
            MeMessage.Enabled = True
            MeMessage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sends the grid view to the spreadsheet viewer. Any exception goes to CatchOperations instead
    ''' of escaping the toolbar click.
    ''' </summary>
    Private Sub FrmCDSLSMSMessageDetails_FrmExcel() Handles Me.FrmExcel
        Try
            FrmSpreadSheet.ShowDocument(Me.grVwMessageDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmCDSLSMSMessageDetails_FrmExit() Handles Me.FrmExit
        If XtraMessageBox.Show("Do You want to Exit this Form ?", "Exit", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            ' Must be set before Me.Close, or FormClosing cancels the close. The main-menu items
            ' below are re-enabled so the form can be opened again.
            mbClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuCDSLSMSMessageDetails.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

    Private Sub FrmCDSLSMSMessageDetails_FrmFind() Handles Me.FrmFind
        ' Searches on the code column only. The returned string is used directly as one code.
        Dim frmSearch As New frmCommonSearch
        Dim cquery As String = ""
        cquery = ""
        cquery = " select tblsmstype.nsmsoutputtype as ""SMSCode"" from tblsmstype@cmcdsllink"
        With frmSearch
            .pcSearchFormCap = "Search : SMS Message Details"
            .SearchSQL = cquery
            .SearchFiledsList = "SMSCode§tblsmstype.nsmsoutputtype"
            .ShowDialog()
        End With
        If frmSearch.pcSearchRetString <> "" Then
            DisplayRecords(frmSearch.pcSearchRetString)
        End If
        frmSearch.Dispose()
    End Sub

    Private Sub FrmCDSLSMSMessageDetails_FrmSave() Handles Me.FrmSave
        Dim iResult As String = ""
        ' The DialogResult is stored in a String and compared numerically. DialogResult.Yes is 6
        ' and No is 7, and No goes to RefreshData, which asks again.
        iResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do You want save this record", "Save", System.Windows.Forms.MessageBoxButtons.YesNo)
        If iResult = 6 Then
            ' The code and message are captured before the optional NSDL save, because that
            ' branch's DisplayRecords reloads the text boxes from the database and would replace
            ' the edited text before the CDSL procedure reads it.
            Dim cSMSCode As String = cTxtSMSCode.Text
            Dim cSMSMessage As String = MeMessage.Text
            ' When checked, the NSDL procedure runs first. If it fails, the method exits before
            ' the CDSL save.
            If ChkSaveInNSDL.CheckState = Windows.Forms.CheckState.Checked Then
                Dim ReturnParameters1 As New ArrayList
                ReturnParameters1.Clear()
                ReturnParameters1.Add("Oresult¥O¥C¥")
                ReturnParameters1.Add("INFIRMNUMBER¥I¥N¥" & gnFirmnumber.ToString.Trim)
                ReturnParameters1.Add("ICUACT¥I¥C¥" & mcuAct)
                ReturnParameters1.Add("INSMSOUTPUTTYPE¥I¥N¥" & cTxtSMSCode.Text)
                ReturnParameters1.Add("ICSMSMESSAGE¥I¥C¥" & MeMessage.Text)
                Dim cerror As String = ""
                cerror = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_NSDLSMSMessageDetails", ReturnParameters1, gcUserId, gcUserPass, gcDataString(0), 1)
                ' For this procedure a result starting with "99" counts as success. Any other
                ' result shows the text after its first two characters. The result must be at
                ' least two characters long for Substring to work.
                If cerror.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(cerror.Substring(2), "SMS Message Details Save")
                    Exit Sub
                Else
                    FillDataNavigator()
                    GetGridDetails()
                    dnFillDisplay.Enabled = True
                    moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                    If mcuAct = "D" Then
                        DisplayRecords(dtDataNavigator.Rows(0).Item("SMS Code"))
                    ElseIf mcuAct = "U" Then
                        ' mncount is converted from String to the row index saved at Edit, so the
                        ' same position is shown again after the reload.
                        DisplayRecords(dtDataNavigator.Rows(mncount).Item("SMS Code"))
                        dnFillDisplay.Position = mncount
                    ElseIf mcuAct = "I" Then
                        DisplayRecords(Me.cTxtSMSCode.Text)
                    End If
                End If
            End If
            Dim ReturnParameters As New ArrayList
            ReturnParameters.Clear()
            ReturnParameters.Add("oresult¥O¥C¥")
            ReturnParameters.Add("infirmnumber¥I¥N¥" & gnFirmnumber.ToString.Trim)
            ReturnParameters.Add("imuact¥I¥C¥" & mcuAct)
            ReturnParameters.Add("INSMSOUTPUTTYPE¥I¥N¥" & cSMSCode.Trim)
            ReturnParameters.Add("ICSMSMESSAGE¥I¥C¥" & cSMSMessage.Trim)
            Dim cerror1 As String = ""
            cerror1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_CDSLSMSMessageDetails", ReturnParameters, gcUserId, gcUserPass, gcDataString(0), 1)
            ' For the CDSL procedure success is the prefix "OK". Its message text is shown whether
            ' the save worked or not.
            If cerror1.Substring(0, 2) <> "OK" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(cerror1.Substring(2), "SMS Message Details Save")
                Exit Sub
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(cerror1.Substring(2), "SMS Message Details Save")
                FillDataNavigator()
                GetGridDetails()
                dnFillDisplay.Enabled = True
                MeMessage.Enabled = True
                MeMessage.Properties.ReadOnly = True
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                If mcuAct = "D" Then
                    DisplayRecords(dtDataNavigator.Rows(0).Item("SMS Code"))
                ElseIf mcuAct = "U" Then
                    DisplayRecords(dtDataNavigator.Rows(mncount).Item("SMS Code"))
                    dnFillDisplay.Position = mncount
                ElseIf mcuAct = "I" Then
                    DisplayRecords(Me.cTxtSMSCode.Text)
                End If
                ' Ends edit mode, so grid focus changes display records again.
                mcuAct = ""
            End If
        ElseIf iResult = 7 Then
            RefreshData()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Escape goes through the same confirmation as Refresh.
    ''' </summary>
    Private Sub FrmCDSLSMSMessageDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            RefreshData()
        End If
    End Sub

    Private Sub FrmCDSLSMSMessageDetails_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0
        Dim ToolbarItems As New ArrayList
        ' Each entry is a caption, with & marking the access key, followed by $ and a number for
        ' LD_ToolBar.
        ToolbarItems.Add("&Edit$1")
        ToolbarItems.Add("&Save$3")
        ToolbarItems.Add("Ex&cel$4")
        ToolbarItems.Add("&Find$5")
        ToolbarItems.Add("&Browse$6")
        ToolbarItems.Add("E&xit$7")
        moldToolBar.LD_ToolBar(Me, LDBarManager, Bar1, ToolbarItems)
        ' Locks the controls, then re-enables the message box while keeping the Save item disabled
        ' until Edit.
        moldCommonfunction.LD_EnableChange(Me, False)
        MeMessage.Enabled = True
        moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
        ' The code table must be loaded before Rows(0) is read. The form needs at least one
        ' tblsmstype row to finish loading.
        FillDataNavigator()
        GetGridDetails()
        DisplayRecords(dtDataNavigator.Rows(0).Item("SMS Code").ToString)
        MeMessage.Enabled = True
    End Sub

    ''' <summary>
    ''' Works out the target index from the current position and the button pressed, and shows that
    ''' record only if the index is within range. With 5 rows at position 4, Next gives 5, which
    ''' fails the check, so nothing changes.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim ncount As Integer
        ncount = dnFillDisplay.Position
        If e.Button.ButtonType = NavigatorButtonType.First Then
            ncount = 0
        ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
            ncount = dtDataNavigator.Rows.Count - 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
            ncount = ncount + 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
            ncount = ncount - 1
        End If
        If ncount >= 0 And ncount < dtDataNavigator.Rows.Count Then
            DisplayRecords(dtDataNavigator.Rows(ncount).Item("SMS Code").ToString)
        End If
    End Sub

    ''' <summary>
    ''' Only outside Insert, Update or Delete mode does the focused grid row drive the fields and
    ''' the navigator position, so an edit in progress is not overwritten.
    ''' </summary>
    Private Sub grVwMessageDetails_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwMessageDetails.FocusedRowChanged
        If Me.grVwMessageDetails.RowCount > 0 Then
            If mcuAct <> "I" And mcuAct <> "U" And mcuAct <> "D" Then
                DisplayRecords(Me.grVwMessageDetails.GetRowCellValue(Me.grVwMessageDetails.FocusedRowHandle, "SMS Code"))
                dnFillDisplay.Position = Me.grVwMessageDetails.FocusedRowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Routes each toolbar item to its private event by item name, matched without regard to case.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        If e.Item.Name = "Edit" Then
            RaiseEvent FrmEdit()
        ElseIf e.Item.Name = "Save" Then
            RaiseEvent FrmSave()
        ElseIf e.Item.Name = "Excel" Then
            RaiseEvent FrmExcel()
        ElseIf e.Item.Name = "Find" Then
            RaiseEvent FrmFind()
        ElseIf e.Item.Name = "Browse" Then
            RaiseEvent FrmBrowse()
        ElseIf e.Item.Name = "Exit" Then
            RaiseEvent FrmExit()
        End If
    End Sub

#Region "InterfaceMembers"
    ''' <summary>
    ''' Gives the main-menu item tied to this form through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return (frmMenu.mnuCDSLSMSMessageDetails)
        End Get
    End Property
#End Region

End Class
