' Loads document master records from the server as query strings run through LD_SQLExecution,
' shows them in a navigator and a grid, and keeps the edit controls on the chosen record. On load
' the toolbar is built, then LoadPriority and fun_documentmaster each replace dtMaster, so the
' grid keeps the mode 1 table while navigation and grid clicks search the mode 4 table bound to
' the navigator. Navigator buttons and grid clicks both pick a dtMaster row and pass its first
' column to ld_display. Toolbar clicks only raise record events. The code and description boxes
' refuse to lose focus while empty outside View mode, and the code box also rejects codes the mode
' 5 query finds. Option Compare Text makes every string comparison in this file, including the
' Select Case on names, ignore case.
Option Compare Text
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports LDClientLogin.LDClientLogin
Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel
Imports TORVEDOR.CollectionMaster
Imports TORVEDOR.DocumentMaster
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports System.Net.Mail
Imports System.Security
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSpellChecker.Parser


Partial Public Class frmCmMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Startup order matters: the grid and navigator must be bound before the first record is shown
    ''' or the controls are cleared.
    ''' </summary>
    Private Sub frmCmMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LD_DisableCloseButton(Me.Handle)
        Dim strModule As String = ""
        Try
            Me.Top = 0
            Me.Left = 0

            ' Holds the toolbar item names that LD_ToolBar places on the bar, in this order.
            Dim ar As New ArrayList()
            Dim arlAuthRights As New ArrayList()

            With ar
                .Add(mnudocmaster.mnudmmaster)
                .Add(mnudocmaster.mnudmNew)
                .Add(mnudocmaster.mnudmEdit)
                .Add(mnudocmaster.mnudmDelete)
                .Add(mnudocmaster.mnudmCopy)

                .Add(mnudocmaster.mnudmFirstRecord)
                .Add(mnudocmaster.mnudmnePrevious)
                .Add(mnudocmaster.mnudmeNext)
                .Add(mnudocmaster.mnudmLastRecord)
            End With

            LD_ToolBar(Me, brMainMenu, BarMainMenu, ar)

            ' LoadPriority binds the grid first; fun_documentmaster then points dtMaster at the
            ' mode 4 result, which the row-count check below and all later navigation use.
            LoadPriority()
            fun_documentmaster()
            LoadDocumentTypes()

            pcDocument.Properties.PopupControl = pcSearchDoc

            ' With at least one row the first record's key is shown. An empty table clears the
            ' controls and turns editing off.
            If dtMaster.Rows.Count <> 0 Then
                ld_display(dtMaster.Rows(0)(0))
            Else
                LD_ClearControls(Me)
                LD_EnableChange(Me, False)
            End If

            ' Hides only the Edit item and shows every other item. Each caption is set to the
            ' item's own name.
            For Each it As Object In brMainMenu.Items
                If it.Name = mnudocmaster.mnudmEdit Then
                    it.Visible = False
                Else
                    it.Visible = True
                End If
                it.Caption = it.Name
            Next
            LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance("ZENSATRO", Nothing) = False
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try

    End Sub
    Private Sub fun_documentmaster()
        Try

            Dim strModule As String = ""
            ' Mode 4 with empty filters is the query whose rows back the navigator.
            Dim strSQLString As String = getDocumentMaster(intOrgId, 4, "", 0, "", "", intUserId)
            dtMaster = (LD_SQLExecution(strSQLString, oWCFAuthentication, oWCFSession, chkValue(0), strModule, intUserId))
            dnFillDisplay.DataSource = dtMaster.DefaultView

        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try
    End Sub
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            grvwCmMaster.OptionsSelection.MultiSelect = False
            ' Starts from the navigator's current position and shifts it by button type. For
            ' example, at position 3 of 10 rows, Next gives 4. Prev at 0 gives -1, and Last on an
            ' empty table gives -1; both fail the range check, so nothing is displayed.
            Dim intPosition As Integer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()
                Case "First"
                    intPosition = 0
                Case "Last"
                    intPosition = dtMaster.Rows.Count - 1
                Case "Next"
                    intPosition = intPosition + 1
                Case "Prev"
                    intPosition = intPosition - 1
            End Select
            If intPosition >= 0 And intPosition <= dtMaster.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, My.Settings.mnudocmaster)
                ld_display(dtMaster.Rows(intPosition)(0).ToString())
            End If
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Each toolbar item maps to one event for subscribers to handle. Names that match no
            ' case do nothing.
            Select Case e.Item.Name
                Case mnudocmaster.mnudmNew
                    RaiseEvent NewRecord()
                Case mnudocmaster.mnudmcopy
                    RaiseEvent CopyRecord()
                Case mnudocmaster.mnudmEdit
                    RaiseEvent EditRecord()
                Case mnudocmaster.mnudmDelete
                    RaiseEvent DeleteRecord()
                Case mnudocmaster.mnuApprove
                    RaiseEvent ApproveRecord()
                Case mnudocmaster.mnudmFirstRecord
                    RaiseEvent FirstRecord()
                Case mnudocmaster.mnudmnePrevious
                    RaiseEvent PreviousRecord()
                Case mnudocmaster.mnudmeNext
                    RaiseEvent NextRecord()
                Case mnudocmaster.mnudmLastRecord
                    RaiseEvent LastRecord()
            End Select
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtDocumentDescription_Validating(sender As Object, e As CancelEventArgs) Handles ctxtDocumentDescription.Validating
        Try
            ' Checks only in New, Edit or other non-View states. Setting Cancel to True keeps
            ' focus in the box until a description is typed.
            If intStatus <> intEnumStatus.View Then
                e.Cancel = False
                If ctxtDocumentDescription.Text = "" Then
                    Dim dg1 = XtraMessageBox.Show("Description Cannot be Blank", Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtDocumentDescription_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtDocumentDescription.KeyDown, ctxtDocumentCode.KeyDown, leDocumenttype.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' F1 opens a topic in the help file chosen by the control's name. A name not
                ' listed opens no help.
                Select Case sender.Name
                    Case "teDocumentCode"
                        Help.ShowHelp(Me, Application.StartupPath & strLD_FilePaths(enumHelpFile.WBS).ToString(), HelpNavigator.TopicId, enumHelp.DocMasterHelp.WBSCode)
                    Case "teDocumentDescription"
                        Help.ShowHelp(Me, Application.StartupPath & strLD_FilePaths(enumHelpFile.WBS).ToString(), HelpNavigator.TopicId, enumHelp.DocMasterHelp.WBSDescription)
                    Case "teStatus"
                        Help.ShowHelp(Me, Application.StartupPath & strLD_FilePaths(enumHelpFile.WBS).ToString(), HelpNavigator.TopicId, enumHelp.DocMasterHelp.Status)
                End Select
            ElseIf e.KeyCode = Keys.Space AndAlso sender Is leDocumenttype Then

                ' Space on the document type lookup opens its dropdown, so the user can choose
                ' without the mouse.
                leDocumenttype.ShowPopup()

            End If
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtdocumentcode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtDocumentCode.Validating

        Try
            If intStatus <> intEnumStatus.View Then
                e.Cancel = False
                If ctxtDocumentCode.Text = "" Then
                    Dim dg1 = XtraMessageBox.Show("Document Code Cannot be Blank", Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                    Exit Sub
                Else
                    Dim strModule As String = ""
                    ' Mode 5 looks up the typed code together with the type text and current
                    ' status. Any row returned counts as a duplicate and keeps focus in the box.
                    Dim STrSQLSTring As String = getDocumentMaster(intOrgId, 5, ctxtDocumentCode.Text, 0, leDocumenttype.Text, intStatus, intUserId)
                    Dim dtChk As DataTable = LD_SQLExecution(STrSQLSTring, oWCFAuthentication, oWCFSession, chkValue(0), strModule, intUserId)
                    If dtChk.Rows.Count > 0 Then
                        XtraMessageBox.Show("Document Code already exists ", Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Reloads dtMaster with the mode 4 query. In View mode the code and type filters are left
    ''' empty; otherwise the current code and type text narrow the result. Nothing is rebound here,
    ''' so bound controls keep their earlier views.
    ''' </summary>
    Private Sub LoadDocumentTypeAndStatus()
        Try
            Dim strModule As String = ""
            Dim strSql As String = ""
            If intStatus = intEnumStatus.View Then
                strSql = getDocumentMaster(intOrgId, 4, "", 0, "", intStatus, intUserId)
            Else
                strSql = getDocumentMaster(intOrgId, 4, ctxtDocumentCode.Text, 0, leDocumenttype.Text, intStatus, intUserId)
            End If
            dtMaster = LD_SQLExecution(strSql, oWCFAuthentication, oWCFSession, chkValue(0), strModule, intUserId)
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Mode 1 rows fill the grid. Turning off ColumnAutoWidth before BestFitColumns lets column
    ''' widths follow their content instead of being squeezed to the grid width.
    ''' </summary>
    Private Sub LoadPriority()
        Try
            Dim strQuery As String = ""
            Dim strModule As String = ""
            strQuery = getDocumentMaster(intOrgId, 1, "", 0, "", "", intUserId)
            dtMaster = LD_SQLExecution(strQuery, oWCFAuthentication, oWCFSession, chkValue(0), strModule, intUserId)
            If dtMaster IsNot Nothing Then
                If dtMaster.Rows.Count > 0 Then
                    grCMMasterDetails.DataSource = dtMaster.DefaultView
                    grvwCmMaster.OptionsView.ColumnAutoWidth = False
                    ' The sequence key column stays in the data but is hidden from view.
                    grvwCmMaster.Columns("iwbs_detail_seq_nbr_pk").Visible = False
                    grvwCmMaster.BestFitColumns()
                    gabs_SetColumnProperties(grvwCmMaster)
                End If
            End If
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Ignores clicks in View or SearchCriteria mode. A negative index means no data row has focus.
    ''' </summary>
    Private Sub grvwCmMaster_Click(sender As Object, e As EventArgs) Handles grCMMasterDetails.Click
        Try
            If intStatus = intEnumStatus.View Or intStatus = intEnumStatus.SearchCriteria Then
                Exit Sub
            End If
            Dim row1 As Integer = grvwCmMaster.GetFocusedDataSourceRowIndex()
            If (row1 < 0) Then
                Exit Sub
            End If
            Dim drGrid As DataRow = grvwCmMaster.GetFocusedDataRow()
            If drGrid Is Nothing Then
                Exit Sub
            End If
            ld_display(drGrid(0))
            ' Moves the navigator to the dtMaster row whose first column, compared as text,
            ' matches the clicked grid row. For example, clicking key 42 when dtMaster holds it at
            ' index 5 sets Position to 5. If no match is found, the position is left unchanged.
            For i As Integer = 0 To dtMaster.Rows.Count - 1
                If dtMaster.Rows(i)(0).ToString() = drGrid(0).ToString() Then
                    dnFillDisplay.Position = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            LD_LogError(ex, Me)
        End Try
    End Sub
End Class
