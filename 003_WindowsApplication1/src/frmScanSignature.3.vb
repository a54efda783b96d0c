' Scans a signature for one client and action code into a bitmap file, shows it in the viewer and
' rejects it if it is too large. Load builds the client query from shared column fragments and
' encrypts it with a fresh token when the application server is active under code CCM002. It then
' fills the account-type lookup, disables the scan buttons and attaches the action-code combo to
' the authorised-signatory grid. btnScanSignatureClick derives the file path, drives the scanner
' and checks the file size. The ScanDone handler stops scanning and closes the scanner once a scan
' finishes.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports ScanLibCtl
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraReports.UI
Imports System.Data.OleDb
Imports ChilkatDotNet4.Global
Imports System.ServiceModel
Imports clientlevel.ApplicationService
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.Utils.Extensions
Imports DevExpress.Office.Utils
Imports CCMService.Entity
Imports DevExpress.XtraExport.Helpers
Imports System.IO
Imports CCMService.Common

Partial Public Class frmScanSignature
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the file name without the image folder prefix. It is reassigned each time a scan
    ''' starts.
    ''' </summary>
    Private strFilefolder As String
    Private ActionCode As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private actionDelete As Boolean
    ''' <summary>
    ''' Concatenated into the scan file name. For client 123 and action code 2, the name part
    ''' becomes "1232" followed by Doccorrfile.
    ''' </summary>
    Private SingleClientCode As Integer

    Private Sub frmScanSignature_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            Dim strSql, strRes As String
            strRes = ""
            strSql = ""
            actionDelete = True
            Me.KeyPreview = True
            rdgrptypeofrecord.Enabled = True
            ' The fragments are appended in a fixed order: client columns, NSDL columns, the
            ' signature filter, then ordering. The ORDER BY clause must stay last.
            strSql = strSelectcolsClient

            strSql += strSelectcolsNSDL

            strSql += strSelectIsSign

            strSql += strOrderByLastName
            ' Encryption happens only when both conditions hold; otherwise the plain SQL goes to
            ' GetData.
            If CurrentApplication.AppServer_Active = "Yes" Then
                If appCodeContron = "CCM002" Then
                    CCMService.Common.Cryptography_GOauth.AuthenTicationLogin = GetCurrentLoadUserName()
                    Logger.WriteLog(LogCategory.Debug, "User: " + CCMService.Common.Cryptography_GOauth.AuthenTicationLogin)
                    ' The token must be generated before EncryptSql reads Cryptography_GOauth.key.
                    CCMService.Common.Cryptography_GOauth.GenerateToken()
                    Logger.WriteLog(LogCategory.Debug, "Token: " + CCMService.Common.Cryptography_GOauth.AuthenTicationLogin)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, CCMService.Common.Cryptography_GOauth.key)
                    Logger.WriteLog(LogCategory.Debug, "Encrypted: " + strSql)
                End If
            End If
            ' Fills the leActype lookup with the query result, which is then locked against
            ' editing.
            strRes = GetData(leActype, strSql, strcolsClientCorrepondence, 0, , , appCodeContron)
            leActype.Enabled = False
            leActype.Properties.Columns(1).Visible = False
            ' Stores 1 or 0 in the grid cell; the grayed state also maps to 0, so an indeterminate
            ' box counts as unchecked.
            With repCheckSelection
                .ValueChecked = 1
                .ValueUnchecked = 0
                .ValueGrayed = 0
            End With
            grViewClient.HideFindPanel()
            btnRefresh.Enabled = False
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False

            ' Each item's value equals its display text, and the third argument is the image
            ' index, 0 through 5.
            ActionCode.Items.AddRange(New Object() {
                                       New DevExpress.XtraEditors.Controls.ImageComboBoxItem("M", "M", 0),
                                       New DevExpress.XtraEditors.Controls.ImageComboBoxItem("R", "R", 1),
                                       New DevExpress.XtraEditors.Controls.ImageComboBoxItem("U", "U", 2),
                                       New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Returned Mail Proc", "Returned Mail Proc", 3),
                                       New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Unworked Record", "Unworked Record", 4),
                                       New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NSC Return", "NSC Return", 5)
                                   })
            ' The combo becomes the editor for the first column of the authorised-signatory grid.
            grViewNSDlAuthSign.Columns(0).ColumnEdit = ActionCode
            WaitForm.Instance("Infringement") = False
            chkScanAuth.Enabled = False
        Catch ex As Exception
            AppException(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Runs on ScanDone, so the scanner is released after every completed scan.
    ''' </summary>
    Private Sub frmScanSignature_ScanStarted(sender As Object, e As EventArgs) Handles AxImgScan.ScanDone
        Try
            Dim result As Integer = AxImgScan.StopScan()
            Dim c As Integer = AxImgScan.CloseScanner()
        Catch ex As Exception
            AppException(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when a new scan passes the size check. It returns False when the user
    ''' keeps an existing file or the file is too large. After an exception it returns False, the
    ''' default Boolean.
    ''' </summary>
    Private Function btnScanSignatureClick(ByVal ActionCode As Integer) As Boolean
        Try
            ' Str puts a leading space before positive numbers, so Trim turns " 2" into "2" before
            ' concatenation.
            Dim strfile As String = gstrImgDocument & strClientCorrepondence &
                               SingleClientCode & Trim(Str(ActionCode)) & Doccorrfile
            strFilefolder = SingleClientCode & Trim(Str(ActionCode)) & Doccorrfile
            AxImgMain.ClearDisplay()
            ImgCl.ClearDisplay()

            ' An existing image is deleted only after the user confirms replacement.
            If File.Exists(strfile) Then
                If XtraMessageBox.Show("The Scanned Image has already existed! Would You Like:" + Chr(13) + Chr(13) + "Replace it?", "Scan Signature: " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Return False
                End If
                Kill(strfile)
            End If
            ' Scans straight to a new BMP file at strfile, showing the scanner setup dialog first.
            With AxImgScan
                .ScanTo = ScanToConstants.FileOnly
                .Image = strfile
                .PageOption = PageOptionConstants.CreateNewFile
                .FileType = FileTypeConstants.BMP_Bitmap
                .StopScanBox = False
                .ShowSetupBeforeScan = True
                Dim intScan As Integer = .StartScan()
            End With

            With AxImgMain
                .Image = AxImgScan.Image
                .Image = strfile
                .FitTo(FitOptions.FitOn)
                .Page = 1
            End With

            Dim strImg As String = GetLoadImageType(strfile)

            ' Option Compare Text makes these comparisons case-insensitive. TIFF and PDF files may
            ' reach 50000 bytes, other types 14000. So a 20000-byte bitmap is rejected while a
            ' 20000-byte TIFF passes.
            If strImg = userImageTiff Or strImg = userImagePDF Then
                If FileLen(strfile) > 50000 Then
                    Dim resultreturn As DialogResult = XtraMessageBox.Show("Your current file has been exceed the 50KB" & Chr(13) & "The file was deleted" & Chr(13) & "Please reinput", "Scan Signature: " & Text)
                    ImgCl.ClearDisplay()
                    strfile = ""
                    Return False
                End If
            Else
                If FileLen(strfile) > 14000 Then
                    Dim resultreturn As DialogResult = XtraMessageBox.Show("Your current file has been exceed the 14KB" & Chr(13) & "The file was deleted" & Chr(13) & "Please reinput", "Scan Signature: " & Text)
                    ImgCl.ClearDisplay()
                    strfile = ""
                    Return False
                End If
            End If
            Return True


        Catch ex As Exception
            AppException(ex, Me)

        End Try

    End Function

End Class
