' Lets a user view and edit the rows of the autosms_setting table in a DevExpress grid, driven by
' a custom toolbar whose item clicks are routed through private events to the load, save, layout
' and close handlers. The form opens read-only; the Edit item loads the table and unlocks the
' grid, and the save item writes every grid row back with one UPDATE per row, then returns to
' read-only mode through RefreshToolBar. Edit and save are swapped in visibility, so only one of
' them is offered at a time. Option Compare Text makes the string comparisons here
' case-insensitive, including toolbar item names and the gSqlType check.
Option Compare Text

Imports System.Data
Imports System.String
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing
Imports CCMService.Common

Public Class frmAutosmsmailsetting
    Dim ToolBar As New LDToolBar
    ''' <summary>
    ''' Holds the autosms_setting rows loaded by GetOpenTranMaster and is bound as the grid's data
    ''' source, so cell edits land in this table.
    ''' </summary>
    Dim dtgetdata As New DataTable
    Dim flag As String
    Dim blnEditMode As Boolean
    Dim ocommon As New LDcommonFunctions
    ''' <summary>
    ''' Set only by MFCClose after the user confirms; FormClosing cancels every close attempt while
    ''' it is False.
    ''' </summary>
    Dim flgCloseForm As Boolean
    Dim StrTransDesc As String
    Dim CheckNewRec As Boolean = False
    Dim checkexistsrec As Boolean = False
    Dim datefrom As Date
    Dim dateto As Date
    Dim lastselectedrowcount As Integer
    Dim focusrowindex As Integer
    ''' <summary>
    ''' Private events that decouple toolbar clicks from their handlers; brMainMenu_ItemClick raises
    ''' them and the Handles clauses below pick them up.
    ''' </summary>
    Private Event ToolSave()
    Private Event ToolAdd()
    Private Event ToolDelete()
    Private Event ToolEdit()
    Private Event ToolCancel()
    Private Event ToolRefresh()
    Private Event ToolLayout()
    Private Event ToolClose()
    ''' <summary>
    ''' Check editor for the flag column, configured in Load to store "1" for checked and "0" for
    ''' unchecked or null.
    ''' </summary>
    Dim RepTransID As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Popup memo editor used for the long Mail_content text.
    ''' </summary>
    Dim RepTransDesc As New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit

#Region "Form Events"

    Public Sub New()

        ' The wait form is shown before the controls are built and is hidden again near the end of
        ' Load.
        WaitForm.Instance("Please wait...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmAutosmsmailsetting_Closing() Handles Me.ToolLayout
        Try
            ' Runs when the Layout toolbar item is clicked, not on closing; it stores the grid's
            ' column layout keyed to this form and its caption.
            gv_common.SaveGridLayout(grvwSMSsetting, Me, True, Nothing, Me.Text, False, False, False)
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    Private Sub frmAutosmsmailsetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Escape does not close the form; after confirmation it only leaves edit mode, and
            ' dtgetdata is not reloaded, so unsaved cell edits remain in the table until the next
            ' Edit load.
            If e.KeyCode = Keys.Escape Then

                If XtraMessageBox.Show(LDMsgConst.MsgCloseForm, LDFormCaption.Cap_Close & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    RefreshToolBar()
                End If
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub


    Private Sub frmAutosmsmailsetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Str As New ArrayList
        Dim CloseButtonList As New ArrayList
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True
        Try
            Dim lAddinx As Integer
            Dim lDeleteinx As Integer
            Dim lSaveinx As Integer
            ToolBar = New LDToolBar
            With Str
                lAddinx = .Add(cLDToolBar.TBB_Add)
                lDeleteinx = .Add(cLDToolBar.TBB_Edit)
                .Add(cLDToolBar.TBB_Delete)
                lSaveinx = .Add(cLDToolBar.TBB_Save)
            End With

            ToolBar = New LDToolBar
            ToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, Str)
            Dim objTool As Object

            ' TBB_List_Close is the item that raises ToolSave, so hiding it keeps saving
            ' unavailable until edit mode; each item's Tag is set to its Name.
            For Each objTool In brMainMenu.Items
                If objTool.Name = cLDToolBar.TBB_List_Close Then
                    objTool.Visibility = False
                Else
                    objTool.Visibility = True
                End If
                objTool.Tag = objTool.Name
            Next


            ' String values are stored because the flag column is compared with "1" in FillGrid
            ' and written back as text.
            RepTransID.ValueChecked = "1"
            RepTransID.ValueUnchecked = "0"
            RepTransID.NullStyle = StyleIndeterminate.Unchecked
            RepTransID.ValueGrayed = "0"
            ' The grid stays read-only until the Edit toolbar action has loaded data.
            grvwSMSsetting.OptionsBehavior.Editable = False
            WaitForm.Instance("Please wait...", Nothing) = False
            Str.Clear()
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

#End Region



#Region "FOrm ToolBar Events"


    Private Sub MFCClose() Handles Me.ToolClose
        ' Re-enables the menu entry that opened this form and sets flgCloseForm so FormClosing
        ' lets Close proceed.
        If XtraMessageBox.Show(LDMsgConst.MsgClose, LDFormCaption.Cap_Close & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            flgCloseForm = True
            frmMenu.mnuAutoSMSsetting.Enabled = True
            ocommon = Nothing
            ToolBar = Nothing
            Me.Dispose(True)
            GC.Collect()
            Me.Close()
        End If
    End Sub

    Private Sub GetOpenTranMaster() Handles Me.ToolEdit
        Dim strWhere As String = ""
        Dim strErr As String = ""
        Try
            Dim objTool As Object
            For Each objTool In brMainMenu.Items
                ' Hides Edit and shows the rest, including the save item hidden at load, putting
                ' the form into edit mode.
                If objTool.Name = cLDToolBar.TBB_List_Edit Then
                    objTool.Visibility = False
                Else
                    objTool.Visibility = True
                End If
            Next
            WaitForm.Instance("Loading...", Me) = True
            strWhere = "select "
            strWhere &= "Updated_by,AutosmsID,Description,Trigger_for,subject,Decline_subject,CCmailid,Mail_content,Message_format,flag from autosms_setting order by AutosmsID"
            ' Oracle queries get the ToDatabase marker and a random number appended, then are
            ' encrypted before execution; the log records the text before and after encryption.
            If gSqlType = "ORACLE" Then
                gRandomNo = Rnd()
                strWhere = strWhere & ToDatabase & gRandomNo
                Logger.WriteLog(LogCategory.Common, "autosms_setting Updatequery" & strWhere)
                strWhere = CommonCryptoEngine.EncryptSql(strWhere, FileNames.Common)
                Logger.WriteLog(LogCategory.Common, "autosms_setting Updatequery" & strWhere)
            End If
            dtgetdata = GetDataTable(strWhere, gConnectionString, gDbUser, gDatabaseNames(0), strErr, gSqlType)
            If dtgetdata IsNot Nothing Then
                ' With no rows returned the grid is not rebound and stays read-only, though the
                ' toolbar is already in edit mode.
                If dtgetdata.Rows.Count > 0 Then
                    grvwSMSsetting.BestFitColumns()
                    grConSMSsetting.DataSource = dtgetdata
                    grvwSMSsetting.Columns("Updated_by").Visible = False
                    grvwSMSsetting.Columns("AutosmsID").Caption = "Auto SMS ID"
                    grvwSMSsetting.Columns("Description").Caption = "Description"
                    grvwSMSsetting.Columns("Trigger_for").Caption = "Trigger For"
                    grvwSMSsetting.Columns("subject").Caption = "Subject"
                    grvwSMSsetting.Columns("Decline_subject").Caption = "Decline Subject"
                    grvwSMSsetting.Columns("CCmailid").Caption = "CC Mail ID"
                    grvwSMSsetting.Columns("Mail_content").Caption = "Mail Content"
                    grvwSMSsetting.Columns("Message_format").Caption = "Message Format"
                    grvwSMSsetting.Columns("flag").Caption = "Active"
                    grvwSMSsetting.Columns("flag").ColumnEdit = RepTransID
                    grvwSMSsetting.Columns("Mail_content").ColumnEdit = RepTransDesc
                    grvwSMSsetting.Columns("AutosmsID").Width = 100
                    grvwSMSsetting.Columns("Description").Width = 500
                    grvwSMSsetting.Columns("Trigger_for").Width = 200
                    grvwSMSsetting.Columns("subject").Width = 200
                    grvwSMSsetting.Columns("Decline_subject").Width = 200
                    grvwSMSsetting.Columns("CCmailid").Width = 200
                    grvwSMSsetting.Columns("Mail_content").Width = 200
                    grvwSMSsetting.Columns("Message_format").Width = 200
                    grvwSMSsetting.Columns("flag").Width = 50
                    ' The key and description cannot be edited, so the UPDATE in FillGrid always
                    ' targets the AutosmsID that was loaded.
                    grvwSMSsetting.Columns("AutosmsID").OptionsColumn.AllowEdit = False
                    grvwSMSsetting.Columns("Description").OptionsColumn.AllowEdit = False
                    grvwSMSsetting.OptionsBehavior.Editable = True
                End If
            End If
            WaitForm.Instance("Please wait...", Nothing) = False
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' The List_Close item is the save button for this form: it raises ToolSave, which
            ' FillGrid handles.
            If e.Item.Name = cLDToolBar.TBB_List_Close Then
                RaiseEvent ToolSave()
            ElseIf e.Item.Name = cLDToolBar.TBB_List_Edit Then
                RaiseEvent ToolEdit()
            ElseIf e.Item.Name = cLDToolBar.TBB_Refresh Then
                RaiseEvent ToolRefresh()
            ElseIf e.Item.Name = cLDToolBar.TBB_Layout Then
                RaiseEvent ToolLayout()
            ElseIf e.Item.Name = cLDToolBar.TBB_List_Exit Then
                RaiseEvent ToolClose()
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    Private Sub frmAutosmsmailsetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing from the window frame or any other path is blocked; only MFCClose sets the flag
        ' that allows it.
        If flgCloseForm = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub RefreshToolBar()
        Dim objTool As Object
        For Each objTool In brMainMenu.Items
            If objTool.Name = cLDToolBar.TBB_List_Close Then
                objTool.Visibility = False
            Else
                objTool.Visibility = True
            End If
        Next
        grvwSMSsetting.OptionsBehavior.Editable = False
        lastselectedrowcount = 0
        flag = ""
    End Sub
#End Region

#Region "Sub Forms"

    Private Sub FillGrid() Handles Me.ToolSave
        Try
            ' Commits the cell being edited into the data source so the values read below include
            ' it.
            grvwSMSsetting.CloseEditor()
            Dim okValueOk As Boolean = grvwSMSsetting.ValidateEditor()

            ' The loop index is used as the row handle. Rows are written one by one, so with rows
            ' 0 and 1 valid and row 2 active with a blank Trigger_for, rows 0 and 1 are already
            ' updated when the check stops the save, and no success message appears.
            For irowhandle As Integer = 0 To grvwSMSsetting.RowCount - 1
                If grvwSMSsetting.GetRowCellValue(irowhandle, "flag") = "1" Then
                    If grvwSMSsetting.GetRowCellValue(irowhandle, "Trigger_for").ToString.Trim = "" Then
                        grvwSMSsetting.FocusedRowHandle = irowhandle
                        grvwSMSsetting.FocusedColumn = grvwSMSsetting.Columns("Trigger_for")
                        XtraMessageBox.Show(LDMsgConst.MsgSelectTriggerFor, Me.Text)
                        Exit Sub
                    End If
                End If


                Dim Updatequery As String = ""
                ' Single quotes are stripped from the edited text fields, while Updated_by and
                ' AutosmsID have them doubled; Updated_by is written back with the value that was
                ' loaded, and the update time comes from the database's SYSDATE.
                Updatequery = "update autosms_setting set Trigger_for='" & grvwSMSsetting.GetRowCellValue(irowhandle, "Trigger_for").ToString.Trim.Replace("'", "") & "',subject='" & grvwSMSsetting.GetRowCellValue(irowhandle, "subject").ToString.Trim.Replace("'", "") & "',Decline_subject='" & grvwSMSsetting.GetRowCellValue(irowhandle, "Decline_subject").ToString.Trim.Replace("'", "") & "',flag='" & grvwSMSsetting.GetRowCellValue(irowhandle, "flag").ToString.Trim.Replace("'", "") & "',CCmailid='" & grvwSMSsetting.GetRowCellValue(irowhandle, "CCmailid").ToString.Trim.Replace("'", "") & "',Mail_content='" & grvwSMSsetting.GetRowCellValue(irowhandle, "Mail_content").ToString.Trim.Replace("'", "") & "',Message_format='" & grvwSMSsetting.GetRowCellValue(irowhandle, "Message_format").ToString.Trim.Replace("'", "") & "',Updated_Dt=SYSDATE,Updated_by='" & Convert.ToString(grvwSMSsetting.GetRowCellValue(irowhandle, "Updated_by")).Replace("'", "''") & "'" & "where AutosmsID='" & Convert.ToString(grvwSMSsetting.GetRowCellValue(irowhandle, "AutosmsID")).Replace("'", "''") & "'"
                If gSqlType = "ORACLE" Then
                    gRandomNo = Rnd()
                    Updatequery = Updatequery & ToDatabase & gRandomNo
                    Logger.WriteLog(LogCategory.Common, "autosms_setting Updatequery" & Updatequery)
                    Updatequery = CommonCryptoEngine.EncryptSql(Updatequery, FileNames.Common)
                    Logger.WriteLog(LogCategory.Common, "autosms_setting Updatequery" & Updatequery)
                End If

                Dim rowafected As Integer
                Try
                    ' A failed row is logged and ends the save at once, leaving earlier rows
                    ' written, later rows untouched and the form still in edit mode.
                    rowafected = DBExecute(Updatequery, gSqlType)
                Catch ey As Exception
                    LogError(ey, Nothing)
                    Exit Sub
                End Try
            Next


            ' Reached only when every row was written; the form then returns to read-only mode.
            XtraMessageBox.Show(LDMsgConst.MsgSave, Me.Text)
            RefreshToolBar()

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub Me_resize(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the main menu form's logo and motto controls are sent
        ' behind other controls.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub
End Class
