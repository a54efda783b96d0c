' Keeps a list of coded SMS message records (code, description and message text), shows them in a
' record navigator and a grid, and lets the user change the message text of one record and save
' it. Every read builds its SQL through getCDSLSMSMessageDetails and runs it with
' funcCCMDB.GetDataTable. Every save sends an "U" parameter list through funcCCMDB.ExecFn, then
' reloads both lists. Toolbar clicks raise private events, and each event is handled by one
' routine. The fields mdtdbGrid, mcNewOrDuplicate and gnRowPosi carry state between those
' routines, so an edit must set the mode and the saved position before a save reads them.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting

Public Class FrmCDSLSMSMessageDetails
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the SQL text for every read; its second argument picks the query variant (1 for the
    ''' navigator list, 2 for the grid, detail and browse).
    ''' </summary>
    Dim clsCDSLMasterdetails1 As New TORVEDOR.clsCDSLMasterdetails
    Dim lodToolBar As New LDToolBar
    ''' <summary>
    ''' Rows behind dnFillDisplay; navigator positions and the row indexes used after a save both
    ''' point into this table.
    ''' </summary>
    Dim mdtdbGrid As New DataTable
    ''' <summary>
    ''' Stays False until CloseForm confirms, so FormClosing blocks every other way of closing the
    ''' form.
    ''' </summary>
    Dim formloadingcomplete As Boolean
    Dim commonFunc As New LDcommonFunctions
    Public moLocCombo As LocationTrio = Nothing
    ''' <summary>
    ''' Edit mode: "" when viewing, otherwise a mode name sent with the save and used to choose
    ''' which record to redisplay afterwards.
    ''' </summary>
    Dim mcNewOrDuplicate As String
    ''' <summary>
    ''' Navigator position saved when editing starts; it is held as a string and converted
    ''' implicitly when used as a row index.
    ''' </summary>
    Dim gnRowPosi As String

    Private Event Adding()
    Private Event Editing()
    Private Event Deleting()
    Private Event Saving()
    Private Event Printing()
    Private Event Searching()
    Private Event Browse()
    Private Event Exiting()

    ''' <summary>
    ''' Replaces mdtdbGrid with a fresh query result, so any row index taken before this call may
    ''' point at a different record afterwards.
    ''' </summary>
    Public Sub FillDataNavigator()
        Dim mcSqlString As String = ""
        Dim lcErrorMessage As String = ""
        mcSqlString = clsCDSLMasterdetails1.getCDSLSMSMessageDetails(gcLoginCompCode, 1, "", pCoDBMode)
        mdtdbGrid = funcCCMDB.GetDataTable(mcSqlString, pCoDataIn, pCoServiceUrl, pCoDbConnDetl(0), lcErrorMessage, pCoDBMode)
        dnFillDisplay.DataSource = mdtdbGrid
    End Sub
    Public Sub GetGridDetails()
        Dim mcSqlString As String = ""
        Dim lcErrorMessage As String = ""
        mcSqlString = clsCDSLMasterdetails1.getCDSLSMSMessageDetails(gcLoginCompCode, 2, "", pCoDBMode)
        grConMessageDetails.DataSource = funcCCMDB.GetDataTable(mcSqlString, pCoDataIn, pCoServiceUrl, pCoDbConnDetl(0), lcErrorMessage, pCoDBMode)
    End Sub
    ''' <summary>
    ''' Reloads one record by code with query variant 2. Only the first returned row fills the
    ''' fields; when nothing returns, the fields keep their previous values.
    ''' </summary>
    Public Sub DisplayRecords(ByVal SMSCode As String)
        Dim mcSqlString As String = ""
        Dim mdtDisplay As New DataTable
        Dim lcErrorMessage As String = ""

        mcSqlString = clsCDSLMasterdetails1.getCDSLSMSMessageDetails(gcLoginCompCode, 2, SMSCode, pCoDBMode)
        mdtDisplay = funcCCMDB.GetDataTable(mcSqlString, pCoDataIn, pCoServiceUrl, pCoDbConnDetl(0), lcErrorMessage, pCoDBMode)

        If mdtDisplay.Rows.Count > 0 Then
            cTxtSMSCode.Text = mdtDisplay.Rows(0).Item("Code").ToString
            cTxtDescription.Text = mdtDisplay.Rows(0).Item("Description").ToString
            MeMessage.Text = mdtDisplay.Rows(0).Item("Message").ToString
        End If
        mdtDisplay.Dispose()
    End Sub

    ''' <summary>
    ''' Only a Yes answer acts; No and Cancel leave the edit in progress. On Yes, the stored record
    ''' is reloaded over the screen, discarding typed changes.
    ''' </summary>
    Public Sub RefreshData()
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure to Cancel ?", "Confirm", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            dnFillDisplay.Enabled = True
            commonFunc.LD_EnableChange(Me, False)
            lodToolBar.LD_EnableDisableToolBar(LDBarManager, "EnableAll")
            MeMessage.Enabled = True
            MeMessage.Properties.ReadOnly = True
            mcNewOrDuplicate = ""
            DisplayRecords(cTxtSMSCode.Text)
        End If
    End Sub


    ''' <summary>
    ''' Centres a 420 by 222 box inside the control and returns screen coordinates. For a 1000 by
    ''' 600 control it gives (290, 189) client points; a 300-wide control gives -60, which is
    ''' clamped to 10.
    ''' </summary>
    Private Function Formlocation(aContol As Control) As Point
        Dim Dbx As Double = 0.0
        Dim Dby As Double = 0.0
        Dim msgplace As Point
        Dbx = (aContol.Size.Width - 420) / 2
        Dby = (aContol.Size.Height - 222) / 2
        'if form location is negative ; put message form inside
        If Dbx <= 0 Then Dbx = 10
        If Dby <= 0 Then Dby = 10
        msgplace = aContol.PointToScreen(New Point(Dbx, Dby))
        Return msgplace
    End Function

    ''' <summary>
    ''' Cancels every close request until CloseForm has set formloadingcomplete, so only the
    ''' confirmed Exit path closes the form.
    ''' </summary>
    Private Sub FrmCDSLSMSMessageDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If formloadingcomplete = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub BrowseRecords() Handles Me.Browse
        Dim frmBrowse As New FrmCommonBrowse
        Dim mcSqlString As String = ""
        Dim mcarrayRetString() As String  ''store the Returned string

        mcSqlString = clsCDSLMasterdetails1.getCDSLSMSMessageDetails(gcLoginCompCode, 2, "", pCoDBMode)

        With frmBrowse
            .pcBrowFormCap = "CDSL SMS Details Browse"
            .pcBrowQuery = mcSqlString
            .mbmultivalue = True
            .ShowDialog(Me)
        End With
        'backups calling form variables to arrstring
        mcarrayRetString = Split(frmBrowse.pcBrowRetString, "|")
        If frmBrowse.pcBrowRetString <> "" Then
            DisplayRecords(mcarrayRetString(0))
        End If
        frmBrowse.Dispose()
    End Sub

    ''' <summary>
    ''' Needs the "E" right. It sets the mode to "Duplicate" and stores the navigator position,
    ''' which SaveRecord later uses to show the same row again. It also locks the navigator and the
    ''' Exit item so the user cannot move away mid-edit.
    ''' </summary>
    Private Sub EditRecord() Handles Me.Editing
        Dim lcFormName As String = "CDSLSMSMessageDetails"
        Dim lcRight As String = "E"
        If CheckUserRights(lcFormName, lcRight) Then
            mcNewOrDuplicate = "Duplicate"
            gnRowPosi = dnFillDisplay.Position
            lodToolBar.LD_EnableDisableToolBar(LDBarManager, "ToolStripButtonEdit")
            dnFillDisplay.Enabled = False
            For Each loItem As Object In LDBarManager.Items
                If loItem.Name = "Exit" Then
                    loItem.Enabled = False
                End If
            Next
            MeMessage.Properties.ReadOnly = False
            MeMessage.Enabled = True
            MeMessage.Focus()
        End If
    End Sub

    Private Sub PrintGrid() Handles Me.Printing
        Try
            PrintGridView(grVwMessageDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub CloseForm() Handles Me.Exiting
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure to Close ?", "Exit", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
            formloadingcomplete = True
            ' Re-enables the main menu entries, including this form's own entry, so the screen can
            ' be opened again after it closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuCDSLSMSMessageDetails.Enabled = True
            End With
            mdtdbGrid.Dispose()
            Me.Close()
        End If
    End Sub

    Private Sub SearchRecords() Handles Me.Searching
        Dim frmSearch As New frmCommonSearch
        Dim mcSqlString As String = ""
        Dim mcarrayRetString() As String  ''store the Returned string

        mcSqlString = clsCDSLMasterdetails1.getCDSLSMSMessageDetails(gcLoginCompCode, 1, "", pCoDBMode)

        ' In mode "L" the built SQL is decrypted and split on Chr(28), and only the first part is
        ' handed to the search form.
        If pCoDBMode = "L" Then
            mcSqlString = CCMService.Common.CommonCryptoEngine.DecryptSql(mcSqlString, "<SQL_DECRYPT_KEY>")
            mcarrayRetString = Split(mcSqlString, Chr(28))
            mcSqlString = mcarrayRetString(0) & ""
        End If

        With frmSearch
            .pcSearchFormCap = "CDSL SMS Details Search"
            .SearchSQL = mcSqlString
            ' Field captions are separated by "|" for the search form.
            .SearchFiledsList = "SMS Code|Descriptioin"
            .ShowDialog()
        End With
        If frmSearch.pcSearchRetString <> "" Then
            DisplayRecords(frmSearch.pcSearchRetString)
        End If
        frmSearch.Dispose()
    End Sub


    ''' <summary>
    ''' A No answer to the save prompt goes to RefreshData, which asks again before discarding
    ''' changes. When ChkSaveInNSDL is checked, the update is first sent with untrimmed code and
    ''' message. After that, the update is sent again with trimmed values whether or not the box is
    ''' checked. Each reply starts with "OK" on success; the text after the first two characters is
    ''' shown to the user.
    ''' </summary>
    Private Sub SaveRecord() Handles Me.Saving
        Dim lcYesNo As String = ""
        lcYesNo = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to Save ", "EnableAll", MessageBoxButtons.YesNo)
        If lcYesNo = Windows.Forms.DialogResult.Yes Then
            If ChkSaveInNSDL.CheckState = CheckState.Checked Then
                Dim mcUpdate As New ArrayList
                mcUpdate.Clear()
                mcUpdate.Add("U")
                mcUpdate.Add("Trace=" & pCLoginTraceNumber.ToString.Trim)
                mcUpdate.Add("NewOrDuplicate=" & mcNewOrDuplicate)
                mcUpdate.Add("Code=" & cTxtSMSCode.Text)
                mcUpdate.Add("Message=" & MeMessage.Text)
                Dim lcSelect As String = ""
                lcSelect = funcCCMDB.ExecFn("CPHOldershortfall", mcUpdate, pCoDataIn, pCoServiceUrl, pCoDbConnDetl(0), 1L)

                ' A reply that is not "OK" stops the whole save, so the second send below is
                ' skipped.
                If lcSelect.Substring(0, 2) <> "OK" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcSelect.Substring(2), "CISMO")
                    Exit Sub
                End If

                FillDataNavigator()
                GetGridDetails()
                dnFillDisplay.Enabled = True
                lodToolBar.LD_EnableDisableToolBar(LDBarManager, "EnableAll")

                If mcNewOrDuplicate = "New" Then
                    ' Row 0 of the reloaded list is shown after a "New" save.
                    DisplayRecords(mdtdbGrid.Rows(0).Item("Code"))
                ElseIf mcNewOrDuplicate = "Duplicate" Then
                    ' After an edit, gnRowPosi (for example "3") selects row 3 of the reloaded
                    ' list, and the navigator is moved to the same position.
                    DisplayRecords(mdtdbGrid.Rows(gnRowPosi).Item("Code"))
                    dnFillDisplay.Position = gnRowPosi
                ElseIf mcNewOrDuplicate = "Edit" Then
                    DisplayRecords(cTxtSMSCode.Text)
                End If

            End If

            Dim mcAdd As New ArrayList
            mcAdd.Clear()
            mcAdd.Add("U")
            mcAdd.Add("Trace=" & pCLoginTraceNumber.ToString.Trim)
            mcAdd.Add("NewOrDuplicate=" & mcNewOrDuplicate)
            mcAdd.Add("Code=" & cTxtSMSCode.Text.Trim)
            mcAdd.Add("Message=" & MeMessage.Text.Trim)
            Dim lcSelectNew As String = ""
            lcSelectNew = funcCCMDB.ExecFn("CPHOldershortfall", mcAdd, pCoDataIn, pCoServiceUrl, pCoDbConnDetl(0), 1L)

            ' A reply shorter than two characters would make Substring throw here and in the check
            ' above.
            If lcSelectNew.Substring(0, 2) <> "OK" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcSelectNew.Substring(2), "CISMO")
                Exit Sub
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(lcSelectNew.Substring(2), "CISMO")
                FillDataNavigator()
                GetGridDetails()
                dnFillDisplay.Enabled = True
                MeMessage.Enabled = True
                MeMessage.Properties.ReadOnly = True
                lodToolBar.LD_EnableDisableToolBar(LDBarManager, "EnableAll")

                If mcNewOrDuplicate = "New" Then
                    DisplayRecords(mdtdbGrid.Rows(0).Item("Code"))
                ElseIf mcNewOrDuplicate = "Duplicate" Then
                    DisplayRecords(mdtdbGrid.Rows(gnRowPosi).Item("Code"))
                    dnFillDisplay.Position = gnRowPosi
                ElseIf mcNewOrDuplicate = "Edit" Then
                    DisplayRecords(cTxtSMSCode.Text)
                End If
                ' Clearing the mode only after the redisplay lets the grid's FocusedRowChanged
                ' handler update the fields again.
                mcNewOrDuplicate = ""
            End If
        ElseIf lcYesNo = Windows.Forms.DialogResult.No Then
            RefreshData()
        End If
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Returns the main menu entry that opens this form, as IMenuDetails requires.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuCDSLSMSMessageDetails
        End Get
    End Property


    ''' <summary>
    ''' Escape acts like Cancel and goes through the same confirmation.
    ''' </summary>
    Private Sub FrmCDSLSMSMessageDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            RefreshData()
        End If
    End Sub

    Private Sub FrmCDSLSMSMessageDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0
        Dim mcEnabled As New ArrayList
        mcEnabled.Add("New")
        mcEnabled.Add("Edit")
        mcEnabled.Add("Save")
        mcEnabled.Add("Cancel")
        mcEnabled.Add("Search")
        mcEnabled.Add("Print")
        ' Builds the toolbar with only the listed buttons, then locks the form's inputs until Edit
        ' is chosen.
        lodToolBar.LD_ToolBar(Me, LDBarManager, Bar1, mcEnabled)
        commonFunc.LD_EnableChange(Me, False)
        MeMessage.Enabled = True
        lodToolBar.LD_EnableDisableToolBar(LDBarManager, "EnableAll")
        ' The navigator table is filled before the first record is shown from it; the row-count
        ' check covers an empty list.
        FillDataNavigator()
        GetGridDetails()
        If mdtdbGrid.Rows.Count > 0 Then
            DisplayRecords(mdtdbGrid.Rows(0).Item("Code").ToString)
        End If
        MeMessage.Enabled = True
    End Sub


    ''' <summary>
    ''' Works out the target row from the button type and the current position. For example, with 5
    ''' rows at position 4, Next gives 5, which fails the bounds check, so the display is left
    ''' unchanged. Other button types keep the current position.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim llRowPosi As Integer = dnFillDisplay.Position

        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
            llRowPosi = 0
        ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
            llRowPosi = mdtdbGrid.Rows.Count - 1
        ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
            llRowPosi += 1
        ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
            llRowPosi -= 1
        End If
        If (llRowPosi >= 0) And (llRowPosi < mdtdbGrid.Rows.Count) Then
            DisplayRecords(mdtdbGrid.Rows(llRowPosi).Item("Code").ToString)
        End If
    End Sub

    ''' <summary>
    ''' Skipped while any edit mode is set, so moving in the grid cannot overwrite a message being
    ''' edited. Otherwise the focused row handle is copied into the navigator position.
    ''' </summary>
    Private Sub grVwMessageDetails_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwMessageDetails.FocusedRowChanged
        If grVwMessageDetails.RowCount > 0 Then
            If mcNewOrDuplicate <> "Edit" And mcNewOrDuplicate <> "Duplicate" And mcNewOrDuplicate <> "New" Then
                DisplayRecords(grVwMessageDetails.GetRowCellValue(grVwMessageDetails.FocusedRowHandle, "Code"))
                dnFillDisplay.Position = grVwMessageDetails.FocusedRowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by item name. The save button is the item named "EnableAll", which
    ''' is also the name passed to LD_EnableDisableToolBar elsewhere in this form.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        If e.Item.Name = "ToolStripButtonEdit" Then
            RaiseEvent Editing()
        ElseIf e.Item.Name = "EnableAll" Then
            RaiseEvent Saving()
        ElseIf e.Item.Name = "ToolStripButtonPrint" Then
            RaiseEvent Printing()
        ElseIf e.Item.Name = "ToolStripButtonSearch" Then
            RaiseEvent Searching()
        ElseIf e.Item.Name = "ToolStripButtonBrowse" Then
            RaiseEvent Browse()
        ElseIf e.Item.Name = "Exit" Then
            RaiseEvent Exiting()
        End If
    End Sub
End Class
