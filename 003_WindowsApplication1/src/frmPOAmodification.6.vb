' Loads a list of records from a service into a data navigator, prepares the grid's lookup,
' image-combo and check editors, and turns toolbar clicks into form events. On load the toolbar is
' built, LD_BindgridTx fills dt and binds the navigator, and the editors are configured. A second
' service call then yields a row whose IC_CODE becomes strBranchCode, which is passed to
' fillrecords. Navigator clicks work out a target row in dt and reload from that row's first
' column. ModificationInUOB clears and rebinds the form while keeping the navigator position.
' Option Compare Text makes every string comparison here case-insensitive, so "exit" matches
' "Exit".
Option Compare Text

Imports System.Text.RegularExpressions
Imports TORVEDOR

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private clng_ToolBar As LDToolBar
    ''' <summary>
    ''' Rows from the last successful LD_BindgridTx call; the navigator handler bounds its index by
    ''' this table's row count.
    ''' </summary>
    Private dt As DataTable
    Private clng_COMMON As LDcommonFunctions
    Dim strWhere As String

    Public Event OnNew As OnNewEventHandler
    Public Event OnEdit As OnEditEventHandler
    Public Event OnExit As OnExitEventHandler
    Public Event OnSave As OnSaveEventHandler
    Public Event OnCancel As OnCancelEventHandler
    Public Event OnQuery As OnQueryEventHandler

    Friend repositorylokupcombo As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private Cmbx_BankTypeValue As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private Fatca_DocumentType As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private cbo_Refer_IC As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Trimmed IC_CODE from the first row of the institutional client result on load;
    ''' ModificationInUOB passes it to fillrecords again.
    ''' </summary>
    Private strBranchCode As String
    ''' <summary>
    ''' Holds the navigator position across the rebind in ModificationInUOB.
    ''' </summary>
    Private intPosition As Integer
    Private clng_Modification As TORVEDOR.clsModification
    Private clng_MasterOther As TORVEDOR.clsMasterother

    Private Sub ModificationInUOB()
        Try
            strWhere = ""
            clng_COMMON.LD_ClearControls(Me)
            clng_COMMON.LD_EnableChange(Me, False)
            ' Every toolbar item except Exit is enabled, so the form cannot be left through Exit
            ' while in this state.
            For Each mnu As Object In brMainMenu.Items
                If mnu.Caption = "Exit" Then
                    mnu.Enabled = False
                Else
                    mnu.Enabled = True
                End If
            Next
            grvwcdslmasterpoa.OptionsBehavior.Editable = False
            ' The position is saved before rebinding and restored afterwards, so the user comes
            ' back to the same row index rather than wherever the new binding leaves it.
            intPosition = DNFillDisplay.Position
            LD_BindgridTx()
            DNFillDisplay.Position = intPosition
            fillrecords(strBranchCode)
            DNFillDisplay.Enabled = True
            btnTransmitInLD.Enabled = False
        Catch ex As Exception
            Dim STACKFRAME As Integer
            ' Pulls the first "Line n" number out of the stack trace, with a one-second regex
            ' timeout; when the trace has no line text, STACKFRAME stays 0.
            If Regex.IsMatch(ex.StackTrace, "Line\s*\d+", RegexOptions.IgnoreCase, TimeSpan.FromSeconds(1)) Then STACKFRAME = CInt(Regex.Match(ex.StackTrace, "Line\s*(\d+)", RegexOptions.IgnoreCase, TimeSpan.FromSeconds(1)).Groups(1).Value)
            ' The current method's name is shown under the "Error Number" label.
            Dim cmbResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Ooops! Something unexpected happened." & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Error Number: " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & vbNewLine & "Line:" & STACKFRAME, "Error")
        End Try
    End Sub

    Private Sub frmPOAmodification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The close button is disabled and the form is placed at the top-left corner.
        clng_COMMON.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ' KeyPreview lets the form receive key events before its child controls do.
            Me.KeyPreview = True
            brMainMenu.Images = imgBankMaster

            Dim btnCollection As New ArrayList
            Dim strMachineDate As String = ""

            With btnCollection
                .Add("Exit")
                .Add("New")
                .Add("Edit")
                .Add("Save")
                .Add("Cancel")
                .Add("Query")
            End With

            ' The captions are passed to LD_ToolBar in this order.
            clng_ToolBar.LD_ToolBar(Me, brMainMenu, Bar2, btnCollection)
            clng_COMMON.LD_EnableChange(Me, False)
            For Each mnu As Object In brMainMenu.Items
                If mnu.Caption = "Exit" Then
                    mnu.Enabled = False
                Else
                    mnu.Enabled = True
                End If
                ' Each item's Tag keeps its caption.
                mnu.Tag = mnu.Caption
            Next
            LD_BindgridTx()

            'Fatca Document Type
            With Fatca_DocumentType
                ' Each item's value equals its text; the last argument is the image index.
                .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("CRS", "CRS", 0), _
                 New DevExpress.XtraEditors.Controls.ImageComboBoxItem("US PERSON", "US PERSON", 1)})
            End With

            'Bank Type Value
            With Cmbx_BankTypeValue
                .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bank A/c", "Bank A/c", 0), _
                                             New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Cheque Payment", "Cheque Payment", 1), _
                                             New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Foreign A/c", "Foreign A/c", 2)})
            End With

            Dim ldt_BankType As DataTable = Nothing
            ' Mode 2 returns the bank list. LD_ConvertDataTable decodes the response with the data
            ' mode and security key, and its fifth argument receives the status message, which
            ' LD_BindgridTx also reads.
            Dim lstr_ResponseValue As String = clng_Modification.getPOAmodification(CCMUserID, 2, "", "", "", "", "", "", "", False, CCMIP)
            ldt_BankType = LD_ConvertDataTable(lstr_ResponseValue, CCMDataMode, CCMSecurityKey, CCMKeys(0), strMachineDate, CCMIP)
            If Not ldt_BankType Is Nothing Then
                If ldt_BankType.Rows.Count > 0 Then
                    With repositorylokupcombo
                        .DataSource = ldt_BankType.DefaultView
                        .DisplayMember = "BANK_NAME"
                        .ValueMember = "BANK_CODE"
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    ' The lookup is attached to grid column index 4 only when banks were returned,
                    ' so with an empty list that column keeps its default editor.
                    grvwcdslmasterpoa.Columns(4).ColumnEdit = repositorylokupcombo
                End If
            End If
            ' Checked stores decimal 1, while unchecked, grayed and null all map to decimal 0, so
            ' the bound value is always 1 or 0.
            cbo_Refer_IC.ValueChecked = 1D
            cbo_Refer_IC.ValueUnchecked = 0D
            cbo_Refer_IC.ValueGrayed = 0D
            cbo_Refer_IC.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
            cbo_Refer_IC.NullText = 0D
            cbo_Refer_IC.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)

            lstr_ResponseValue = ""

            ' The string was reset just above, so concatenating leaves only this call's response.
            lstr_ResponseValue = lstr_ResponseValue & clng_MasterOther.getInstitutionalClientMast(CCMUserID, 23, "", "", "", "", "", "", "", "", "", "", "", CCMIP)
            ldt_BankType = LD_ConvertDataTable(lstr_ResponseValue, CCMDataMode, CCMSecurityKey, CCMKeys(0), strMachineDate, CCMIP)

            ' strBranchCode is set, and fillrecords runs, only when rows came back and
            ' _Response(16) is not empty.
            If ldt_BankType.Rows.Count > 0 Then
                If _Response(16) <> "" Then
                    strBranchCode = ldt_BankType.Rows(0)("IC_CODE").ToString.Trim
                    fillrecords(strBranchCode)
                End If
            End If
            WaitForm.Instance.Visible = False
            LD_ClearWaitDialog()
        Catch ex As Exception
            LD_FormHandleError(ex, Me)
        End Try

    End Sub

    Private Sub LD_BindgridTx()
        Try
            Dim strMessage As String = ""
            ' Mode 6 query that sends the menu number, a 1 and the server time formatted yyyyMMdd
            ' HH:mm:ss,fff.
            Dim strResponsevalue As String = clng_Modification.getFatcaModification(CCMUserID, 6, "", "", "", CCMMenuNumber, 1, LD_GetServerDate("yyyyMMdd HH:mm:ss,fff", ""), "", CCMIP)

            dt = LD_ConvertDataTable(strResponsevalue, CCMDataMode, CCMSecurityKey, CCMKeys(0), strMessage, CCMIP)
            ' A message starting with "00" means success; otherwise the text after the
            ' two-character code is shown, so "05Not found" displays "Not found". On success with
            ' no rows, the navigator keeps its previous DataSource.
            If strMessage.Trim.Substring(0, 2) = "00" Then
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        DNFillDisplay.DataSource = dt.DefaultView
                    End If
                End If
            Else
                Dim cmbResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strMessage.Trim.Substring(2), "Error Number: " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            LD_FormHandleError(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try

            ' The index starts at the current position. For example, Next at position 2 gives 3,
            ' and Prev at 0 gives -1, which the range check rejects. Any other button type keeps
            ' the current index and reloads that row.
            Dim INTindex As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()
                Case "First"
                    INTindex = 0
                Case "Last"
                    INTindex = dt.Rows.Count - 1
                Case "Next"
                    INTindex += 1
                Case "Prev"
                    INTindex -= 1
            End Select
            If INTindex >= 0 And INTindex <= dt.Rows.Count - 1 Then
                clng_COMMON.LD_ClearControls(Me)
                ' The row's first column is the key handed to fillrecords, after the controls are
                ' cleared.
                fillrecords(dt.Rows(INTindex).Item(0).ToString)
            End If

        Catch ex As Exception
            LD_FormHandleError(ex, Me)
        End Try

    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Each menu item raises the event that matches its name; items with any other name are
            ' ignored.
            If e.Item.Name = "New" Then
                RaiseEvent OnNew()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent OnExit()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent OnEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent OnSave()
            ElseIf e.Item.Name = "Cancel" Then
                RaiseEvent OnCancel()
            ElseIf e.Item.Name = "Query" Then
                RaiseEvent OnQuery()
            End If
        Catch ex As Exception
            LD_FormHandleError(ex, Me)
        End Try
    End Sub


End Class
