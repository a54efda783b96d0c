' Holds the state of a document upload form in its fields and controls how the form closes.
' FormClosing cancels every close until IsExiting is true. The exit button sets that flag only
' after the user confirms, then re-enables a set of frmMenu items, records an exit audit action
' and closes the form. Pressing Escape asks whether to clear the entry controls and the client
' grid, and pressing X runs the same confirmed exit.
Imports Chilkat
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports CCMService.Client

Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mcSignFileName As String = ""
    Dim mcOptionSelectd As String = ""
    Dim repolensdlholder As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim mcClientcode As String = ""
    Dim mcClientstatus As String = ""
    Dim mcUact As String = ""
    Dim moGridSet As New DataTable
    Dim loPcLoadDoc As New PopupContainerControl
    Dim loPdfViewerLoadDoc As New DevExpress.XtraPdfViewer.PdfViewer
    Dim lopicedit As DevExpress.XtraEditors.PictureEdit = New PictureEdit
    Dim mcfilename As String = ""
    Dim lcfilepath As String = ""
    Dim moLdcommFunc As New LDcommonFunctions()
    Dim mckraentity As String = "I"
    Dim mcImpexpOption As String = ""

    ''' <summary>
    ''' The wait window is registered for this form before InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        'Instantiate wait window
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Any close, including the window's close box, is blocked until IsExiting is true, so code
    ''' that closes the form must set the flag first or the form stays open.
    ''' </summary>
    Private Sub frmUploadDocuments_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The value passes in and out of mcImpexpOption unchanged, with no checks on what it holds.
    ''' </summary>
    Public Property pcImpexpOption() As String
        Get
            Return mcImpexpOption
        End Get
        Set(value As String)
            mcImpexpOption = value
        End Set
    End Property

    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If (DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
            ' This must be set before Me.Close, or the FormClosing handler cancels the close.
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldglobalmodification.Enabled = True
                .mnuUploadDocuments.Enabled = True
                .mnuModifyUploadDocuments.Enabled = True
            End With
            ' The exit is logged against the mnuUploadDocuments menu item.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, My.Forms.frmMenu.mnuUploadDocuments)
            Me.Close()
        End If
    End Sub

    Private Sub frmUploadDocuments_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim ldKeyCollection As Object = System.Windows.Forms.Keys.ControlKey
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Escape
                    Dim lcRes As String = DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & "DP Details Master", System.Windows.Forms.MessageBoxButtons.YesNo)
                    ' Yes resets the client, document, account type, holder, POA/PAN and
                    ' transaction inputs, unbinds the grid, hides the POA/PAN lookup and its
                    ' label, disables image editing and enables refresh.
                    If lcRes = Windows.Forms.DialogResult.Yes Then
                        ctxtClientCode.Text = ""
                        ctxtClientName.Text = ""
                        leDocId.EditValue = Nothing
                        btnLoadDoc.Text = ""
                        pcDocument.Text = ""
                        leActype.EditValue = Nothing
                        cmdImageEdit.Enabled = False
                        grConClientList.DataSource = Nothing
                        pcDocument.EditValue = Nothing
                        cboHolderNo.Text = ""
                        lePoaPanNumber.EditValue = Nothing
                        lePoaPanNumber.Visible = False
                        lblPoaPanNumber.Visible = False
                        cmdRefresh.Enabled = True
                        ctxtTranNumber.Text = ""
                    ElseIf lcRes = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                ' X with no modifier check goes through cmdExit, so the same confirmation, menu
                ' restore and audit apply.
                Case System.Windows.Forms.Keys.X
                    cmdExit.PerformClick()
            End Select
        Catch ex As Exception
            ' Errors in the key handling go to CatchOperations with Nothing as the second
            ' argument.
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class
