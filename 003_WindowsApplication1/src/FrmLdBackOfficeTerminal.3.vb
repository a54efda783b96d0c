' Runs the terminal back-office form's load, toolbar dispatch, grid-to-detail sync and field
' validation. Load builds the toolbar from eight NBar captions, fills the lookups, then loads
' terminal and firm data from the first row of _dtTerminalInfo. Toolbar clicks become form events,
' and a focused grid row reloads the detail fields unless _FormMode is "Loading" or "Copy". Field
' checks call getLDBackofficeTerminal and CallWCFService, and the pro and jobbing client boxes
' lock each other out. Option Compare Text makes string tests case-insensitive, so a _FormMode of
' "copy" still equals "Copy".
Option Compare Text

Imports System.Runtime.Serialization.Formatters
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports Oracle.ManagedDataAccess.Client
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Security
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.OleDb
Imports System.DirectoryServices

Imports System.ServiceModel

Imports clientlevel.ContractWSSoapClient
Imports DevExpress.XtraRichEdit.Export.Html

Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports DevExpress.XtraPrinting
Imports System.Security.Claims

Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Raised from LDBarManager_ItemClick when NBar20 or NBar28 is clicked.
    ''' </summary>
    Private Event onLdImport As onLdImportEventHandler
    Private Event onLdHelp As onLdHelpEventHandler

    ''' <summary>
    ''' Every close request, Escape included, is cancelled until isCancelFormClose is True.
    ''' </summary>
    Private Sub FrmLdBackOfficeTerminal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If isCancelFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdBackOfficeTerminal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            CloseForm()
        End If
    End Sub

    Private Sub FrmLdBackOfficeTerminal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            ' Holds the captions of the same eight items that LDBarManager_ItemClick dispatches
            ' on. Add returns each item's position, so btnNew_Id is 0, btnDelete_Id is 2 and
            ' btnImport_Id is 6, with NBar5 at 1 and NBar28 at 7.
            Dim ToolBarEnableDisableList As New ArrayList()
            Dim btnNew_Id As Integer = ToolBarEnableDisableList.Add(NBar4.Text)
            ToolBarEnableDisableList.Add(NBar5.Text)
            Dim btnDelete_Id As Integer = ToolBarEnableDisableList.Add(NBar6.Text)
            Dim btnHistoric_Id As Integer = ToolBarEnableDisableList.Add(NBar13.Text)
            Dim btnExport_Id As Integer = ToolBarEnableDisableList.Add(NBar17.Text)
            Dim btnPrint_Id As Integer = ToolBarEnableDisableList.Add(NBar19.Text)
            Dim btnImport_Id As Integer = ToolBarEnableDisableList.Add(NBar20.Text)
            ToolBarEnableDisableList.Add(NBar28.Text)
            LD_ToolBar(Me, LDBarManager, Bar1, ToolBarEnableDisableList)
            LD_EnableDisableToolBar(LDBarManager, NBar17.Text)
            PopulateCounty()
            PopulateCenter()
            PopulateCharAppearanceInCode()

            ' Rows(0) needs _dtTerminalInfo to hold at least one row; with none, the load stops
            ' here, and the Catch closes the wait form and shows the error.
            PopulateTerminalID(_dtTerminalInfo.Rows(0).Item("TerminalID"))


            LD_EnableChange(Me, False)
            CmbFirmNumber.Focus()

            SetLanguageInfo()

            ' Takes its serial number from the _SerialNumber field, while the grid handler passes
            ' the focused row's Serial_Number.
            PopulateFirmNumber(_dtTerminalInfo.Rows(0).Item("TerminalID").ToString, _SerialNumber)

            ' Runs as the last step of a successful load; the Catch below does the same when any
            ' earlier step throws.
            WaitForm.Instance("IsClose", Nothing) = False

        Catch ex As Exception
            WaitForm.Instance("IsClose", Nothing) = False
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Items are matched by Name, without regard to case. A click on an item that is not
            ' listed raises nothing.
            Select Case e.Item.Name
                Case NBar4.Name
                    RaiseEvent onLdNew()
                Case NBar5.Name
                    RaiseEvent onLdSavel()
                Case NBar6.Name
                    RaiseEvent onLdDelete()
                Case NBar13.Name
                    RaiseEvent onLdHistoric()
                Case NBar17.Name
                    RaiseEvent onLdExport()
                Case NBar19.Name
                    RaiseEvent onLdPrint()
                Case NBar20.Name
                    RaiseEvent onLdImport()

                Case NBar28.Name
                    RaiseEvent onLdHelp()
            End Select
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub grVwTerminalParam_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwTerminalParam.FocusedRowChanged
        Try

            ' In these two modes a change of grid focus leaves the detail fields and
            ' DnFillDisplay1 as they are.
            If _FormMode <> "Loading" And _FormMode <> "Copy" Then
                ' The index is held in a String and converted back for the comparison below. A
                ' negative value means no data row is focused, and it skips the update.
                Dim row As String = grVwTerminalParam.GetFocusedDataSourceRowIndex
                If row >= 0 Then
                    PopulateTerminalID(grVwTerminalParam.GetRowCellValue(row, "TerminalID"))
                    PopulateFirmNumber(grVwTerminalParam.GetRowCellValue(row, "TerminalID"), grVwTerminalParam.GetRowCellValue(row, "Serial_Number"))
                    ' Moves the navigator to the same data source index, keeping it in step with
                    ' the grid.
                    DnFillDisplay1.Position = row
                End If
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub cTxtTerminalNo_Validating(sender As Object, e As CancelEventArgs) Handles cTxtTerminalNo.Validating
        Try
            If _FormMode <> "Copy" Then
                Select Case True
                    ' A blank terminal number cancels validation, so focus stays in the box until
                    ' it is filled.
                    Case cTxtTerminalNo.Text = ""
                        cToolTipController.ShowToolTip(cTxtTerminalNo, "Please Fill out TerminalNo.", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                        e.Cancel = True
                    Case Else
                        Dim MerchantID As String = ""
                        ' Collects CREATOR from each checked firm row into a comma list. For
                        ' example, rows 0 and 2 checked with creators A and C give "A,C," with a
                        ' trailing comma. _dtFirmNumber is read at the same index i as the grid
                        ' row.
                        For i As Integer = 0 To GrVwFirmNumber.RowCount - 1 Step 1
                            If GrVwFirmNumber.GetRowCellValue(i, "Select") = 1 Then
                                MerchantID &= _dtFirmNumber.Rows(i).Item("CREATOR").ToString & ","
                            End If
                        Next
                        Dim TextToSearch As String = ""
                        Dim strReturn As String = ""
                        Dim dtBO As New DataTable

                        ' Mode 2 queries by the checked merchants and the exchange code. Any row
                        ' in the reply is treated as an existing terminal.
                        TextToSearch = getLDBackofficeTerminal(gUserID, 2, "", MerchantID, leexchangeCode.EditValue, gTenantNo)
                        dtBO = CallWCFService(TextToSearch, gEndpointMode, gChannelMode, gServiceTypes(0), strReturn, gTenantNo)
                        ' Unlike the blank case, this branch leaves e.Cancel False, so only the
                        ' tooltip and the refocus signal the clash.
                        If dtBO IsNot Nothing Then
                            If dtBO.Rows.Count > 0 Then
                                cToolTipController.ShowToolTip(cTxtTerminalNo, "This TerminalNo already exist.", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                                cTxtTerminalNo.Focus()
                            End If
                        End If
                End Select

            End If

        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub


    Private Sub cTxtProClient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtProClient.Validating
        Try
            If _FormMode <> "Copy" Then
                Select Case True
                    ' Clearing the pro client re-enables the jobbing client and turns off both
                    ' character spinners. A value does the reverse, so once one client box holds a
                    ' value, the other is locked.
                    Case cTxtProClient.Text = ""
                        cTxtProClientName.Text = ""
                        cTxtJobbingClient.Enabled = True
                        SPLeftChar.Enabled = False
                        SpRightChar.Enabled = False
                    Case Else
                        cTxtJobbingClient.Enabled = False
                        SPLeftChar.Enabled = True
                        SpRightChar.Enabled = True

                        Dim dt As New DataTable
                        Dim strReturn As String = ""
                        Dim queryGSearch As String = ""
                        ' Mode 3 looks up a customer by the typed text.
                        queryGSearch = getLDBackofficeTerminal(gUserID, 3, cTxtProClient.Text, "", "", gTenantNo)
                        dt = CallWCFService(queryGSearch, gEndpointMode, gChannelMode, gServiceTypes(0), strReturn, gTenantNo)
                        ' No match cancels validation and keeps focus here, while the jobbing
                        ' client stays disabled.
                        If dt.Rows.Count = 0 Then
                            cToolTipController.ShowToolTip(cTxtProClient, "No record found.", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                            e.Cancel = True
                            cTxtProClient.Focus()
                        Else
                            ' The first returned row replaces the typed text with the trimmed
                            ' CustomerNumber and fills the display name.
                            cTxtProClient.Text = dt.Rows(0).Item("CustomerNumber").ToString.Trim
                            cTxtProClientName.Text = dt.Rows(0).Item("SHORT_NAME").ToString.Trim
                        End If
                End Select
            End If

        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub cTxtJobbingClient_Validating(sender As Object, e As CancelEventArgs) Handles cTxtJobbingClient.Validating
        Try
            If _FormMode <> "Copy" Then
                Select Case True

                    ' Mirrors the pro client check: a blank jobbing client frees the pro client
                    ' box, and a value locks it.
                    Case cTxtJobbingClient.Text = ""
                        cTxtJobbingClientName.Text = ""
                        cTxtProClient.Enabled = True
                    Case Else

                        cTxtProClient.Enabled = False

                        Dim dt As New DataTable
                        Dim strReturn As String = ""
                        Dim queryGSearch As String = ""

                        queryGSearch = getLDBackofficeTerminal(gUserID, 3, cTxtJobbingClient.Text, "", "", gTenantNo)
                        dt = CallWCFService(queryGSearch, gEndpointMode, gChannelMode, gServiceTypes(0), strReturn, gTenantNo)
                        ' No match cancels and refocuses. A match overwrites the typed text with
                        ' the first row's trimmed CustomerNumber and SHORT_NAME.
                        If dt.Rows.Count = 0 Then
                            cToolTipController.ShowToolTip(cTxtJobbingClient, "No record found.", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                            e.Cancel = True
                            cTxtJobbingClient.Focus()
                        Else
                            cTxtJobbingClient.Text = dt.Rows(0).Item("CustomerNumber").ToString.Trim
                            cTxtJobbingClientName.Text = dt.Rows(0).Item("SHORT_NAME").ToString.Trim
                        End If
                End Select
            End If

        Catch ex As Exception
            ShowException(ex, Me)
        End Try

    End Sub

    Private Sub cTxtdelCharInCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtdelCharInCode.Validating
        Try
            ' Both dependent controls are turned off only when the code is blank outside Copy
            ' mode. In Copy mode they are turned on even if the box is empty.
            If cTxtdelCharInCode.Text = "" And _FormMode <> "Copy" Then
                CmbcharAppearanceIncode.Enabled = False
                cTxtDeliveryCode.Enabled = False

            Else
                CmbcharAppearanceIncode.Enabled = True
                cTxtDeliveryCode.Enabled = True


            End If

        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub cTxtTerminalNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtTerminalNo.KeyPress
        Try
            ' Each typed character is checked against the "isOnlyNumeric" rule, given the name of
            ' the text box's parent.
            Dim rule As New clsValidate.CustomValidationRule()
            Dim isValid As Boolean = rule.Validate(Me, e.KeyChar, sender.Parent.Name, "isOnlyNumeric", False)
            If Not isValid Then
                ' Swapping in the null character drops the rejected keystroke before it reaches
                ' the text.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub


End Class
