' Sets up the signature-scan form. The constructor shows a wait form before the controls are
' built, and Load fills the account-type lookup from TBLACCOUNTTYPE, configures the check and
' holder editors, disables the action buttons, then hides the wait form. Load sets IsExiting to
' True, and FormClosing reads it to decide whether a close is cancelled. Option Compare Text makes
' every String comparison in the file case-insensitive.
Option Compare Text
Imports CCMService.Entity.OracleConnection.ChilsoftConnection
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Imaging
Imports iTextSharp.text.pdf
Imports iTextSharp.text


Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    Private mcsign As String = ""
    Private mcSignFileName As String = ""
    Private mcOptionSelectd As String = ""
    ''' <summary>
    ''' Shared holder editor; its items are added in Load and it is attached to the first column of
    ''' grViewNSDlAuthSign.
    ''' </summary>
    Dim repolensdlholder As New RepositoryItemComboBox
    Dim mnClnumber As Integer = 0
    ''' <summary>
    ''' Has no As clause, so the property is typed Object, as is pcTargetFile below.
    ''' </summary>
    Private Property pcSourceFile
        Get
            Return mcSourceFile
        End Get
        Set(ByVal value)
            mcSourceFile = value
        End Set
    End Property

    Private Property pcTargetFile
        Get
            Return mcTargetFile
        End Get
        Set(ByVal value)
            mcTargetFile = value
        End Set
    End Property

    Private mcClientcode As String = ""
    Private mcClientstatus As String = ""
    Private mcclientname As String = ""
    Private mcUact As String = ""
    Private inSignatureNumber As Integer = 0
    Private lcFileName As String = ""

    'For image scan
    Dim FileImgCol As ArrayList

    Public Sub New()
        MyBase.New()
        ' Shown before InitializeComponent so it covers control creation; Load hides it again once
        ' setup is finished.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmScanSignature_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled unless IsExiting is True, which Load sets.
        If Not IsExiting Then
            e.Cancel = True
        End If
        ' Runs on every close attempt, including one that was cancelled above.
        frmMenu.mnuScan.Enabled = True

    End Sub

    ''' <summary>
    ''' Receives keys before the focused control because Load turns on KeyPreview. Escape clears the
    ''' form, Ctrl+R clicks Refresh and Ctrl+X clicks Exit.
    ''' </summary>
    Private Sub frmScanSignature_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Clearform()
            End If
            If e.Control Then
                If e.KeyCode = Keys.R Then
                    btnRefresh.PerformClick()
                ElseIf e.KeyCode = Keys.X Then
                    btnExit.PerformClick()
                End If
            End If
        Catch ex As System.Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmScanSignature_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim xSqlQuery As String = ""
            Dim xAccountType As String = ""
            Me.Top = 0
            Me.Left = 0
            IsExiting = True

            Me.KeyPreview = True
            rdgrptypeofrecord.Enabled = True
            ''''''''''''

            xSqlQuery = " "
            xSqlQuery &= " SELECT TBLACCOUNTTYPE.CACCOUNTDESC AS ""CACCOUNTDESC"", TBLACCOUNTTYPE.NACCOUNTTYPE AS ""NACCOUNTTYPE"" "
            xSqlQuery &= " FROM TBLACCOUNTTYPE TBLACCOUNTTYPE "
            xSqlQuery &= " ORDER BY TBLACCOUNTTYPE.NACCOUNTTYPE "

            ' The query orders rows by account type number, and the lookup is left disabled after
            ' it is filled.
            xAccountType = LD_FillLookUpCombo(Me.leActype, xSqlQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            Me.leActype.Enabled = False
            ' Hides the second selected column, NACCOUNTTYPE, so only the description shows.
            Me.leActype.Properties.Columns(1).Visible = False

            ''''''''''''

            With repCheckSelection
                ' Stores 1 for a checked row and 0 otherwise; the grayed state also maps to 0, so
                ' it counts as unchecked.
                .ValueChecked = 1
                .ValueUnchecked = 0
                .ValueGrayed = 0
            End With
            'load grid view
            grViewClient.HideFindPanel()

            btnRefresh.Enabled = False
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False
            btnImportSign.Enabled = False

            With repolensdlholder.Items
                ' Values 0 to 2 are the three holders, and 3 to 5 are the authorised signatories
                ' of those holders, in the same order.
                .AddRange(New ImageComboBoxItem() {
                    New ImageComboBoxItem("First Holder", "First Holder", 0),
                    New ImageComboBoxItem("Second Holder", "Second Holder", 1),
                    New ImageComboBoxItem("Third Holder", "Third Holder", 2),
                    New ImageComboBoxItem("1st Hldr Auth.Sign", "1st Hldr Auth.Sign", 3),
                    New ImageComboBoxItem("2nd Hldr Auth.Sign", "2nd Hldr Auth.Sign", 4),
                    New ImageComboBoxItem("3rd Hldr Auth.Sign", "3rd Hldr Auth.Sign", 5)})
            End With

            grViewNSDlAuthSign.Columns.Item(0).ColumnEdit = repolensdlholder

            ' When the company code in slot 16 is "0028", the first client column is captioned
            ' "Form Code".
            If gCompanyinfo(16) = "0028" Then
                grViewClient.Columns(0).Caption = "Form Code"
            End If

            WaitForm.Instance("Loading...", Nothing) = False
            chkScanAuth.Enabled = False

        Catch ex1 As System.Exception
            CatchOperations(ex1, Me)
        End Try
    End Sub
End Class
