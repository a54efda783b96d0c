' Validates the batch re-initialisation form and lets the user pick an import file that is handed
' to the server. cmdImport_Click stores the chosen folder and bare file name in shared fields, and
' CheckLookupedit later reads the file name to decide whether an import can proceed. Option
' Compare Text makes the = and Select Case string tests below case-insensitive.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Common
Partial Public Class frmReInitBatch
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Dialog whose chosen path cmdImport_Click splits into _strFolderName and a bare file name.
    ''' </summary>
    Private _dlgOpenFile As OpenFileDialog
    ''' <summary>
    ''' After a pick this holds only the file name, not its folder. CheckLookupedit treats Nothing
    ''' or blank as no file chosen.
    ''' </summary>
    Private _strFullFileName As String
    Private _strFolderName As String

#Region "Functions"
    ''' <summary>
    ''' Returns True when input is acceptable. On the first failed check it shows a message, focuses
    ''' a control and returns False. When NotApplicable is true, every check is skipped.
    ''' </summary>
    Private Function CheckLookupedit() As Boolean
        If NotApplicable() Then
            Return True
        Else
            '********Check for LookUpEdit Larget for Account Type *********
            Select Case ccboAccountType.Text
                Case gc_ItemCAccountText,
                    gc_ItemSAccountText,
                    gc_ItemAAccountText,
                    gc_ItemFAccountText,
                    gc_ItemLAccountText,
                    gc_ItemPAccountText
                        ' In import mode a file must already have been picked through cmdImport.
                        ' Without import, the batch lookup must not equal gc_ItemTAccountText.
                        If chkImportFile.Checked Then
                            If ccboAccountType.Text = gc_ItemTAccountText Then
                                XtraMessageBox.Show(gc_strRecordRequire, gc_strMsgTitle & Me.Text, MessageBoxButtons.OK)
                                ccboAccountType.Focus()
                                Return False
                            End If
                            If _strFullFileName Is Nothing OrElse _strFullFileName.Trim = "" Then
                                XtraMessageBox.Show(gc_strImportFileRequire, gc_strMsgTitle & Me.Text, MessageBoxButtons.OK)
                                cmdImport.Focus()
                                Return False
                            End If
                        Else
                            If ccboAccountType.Text = gc_ItemTAccountText Or leBatchNo.Text = gc_ItemTAccountText Then
                                Dim _iret As DialogResult = XtraMessageBox.Show(gc_strRecordRequire, gc_strMsgTitle & Me.Text, MessageBoxButtons.OK)
                                ccboAccountType.Focus()
                                Return False
                            End If
                        End If
                        '********Check for LookUpEdit Larget for Share Type *********
                ' Select Case takes the first matching Case, so gc_ItemLAccountText is handled by
                ' the account branch above.
                Case gc_ItemBShareText,
                    gc_ItemCShareText,
                    gc_ItemDShareText,
                    gc_ItemESCShareText,
                    gc_ItemMUShareText,
                    gc_ItemGShareText,
                    gc_ItemLAccountText,
                    gc_ItemOShareText
                    If ccboAccountType.Text = gc_ItemTAccountText Or leBatchNo.Text = gc_ItemTAccountText Then
                        Dim _iret As DialogResult = XtraMessageBox.Show(gc_strRecordRequire, gc_strMsgTitle & Me.Text, MessageBoxButtons.OK)
                        ccboAccountType.Focus()
                        Return False
                    End If
                Case Else
                    ' Types outside both lists also require leDPID to differ from
                    ' gc_ItemTAccountText.
                    If ccboAccountType.Text = gc_ItemTAccountText Or leDPID.Text = gc_ItemTAccountText Or leBatchNo.Text = gc_ItemTAccountText Then
                        Dim _iret As DialogResult = XtraMessageBox.Show(gc_strRecordRequire, gc_strMsgTitle & Me.Text, MessageBoxButtons.OK)
                        ccboAccountType.Focus()
                        Return False
                    End If
            End Select
            '******************************************************************
            Return True
        End If
    End Function
    ''' <summary>
    ''' String.Equals ignores Option Compare Text and compares ordinally, so case matters here. Only
    ''' surrounding spaces are trimmed first.
    ''' </summary>
    Private Function NotApplicable() As Boolean
        Return ccboAccountType.Text.Trim.Equals(gc_ItemNAText)
    End Function
#End Region

#Region "Properties"
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Ties the form to its menu button through IMenuDetails.
            Return MenuitemReference.DataRecord.mnuInitBatch
        End Get
    End Property
#End Region

#Region "Events"
    Private Sub pnlHeader_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlHeader.Paint

    End Sub

    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImport.Click
        ' A cancelled dialog or an empty name leaves the stored file and folder unchanged.
        If _dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If _dlgOpenFile.FileName = "" Then Exit Sub
            _strFullFileName = _dlgOpenFile.FileName
            ' The folder must be taken from the full path before the next line overwrites the
            ' field with the bare name.
            _strFolderName = System.IO.Path.GetDirectoryName(_strFullFileName)
            _strFullFileName = _dlgOpenFile.SafeFileName
            Dim strLinkServer As String = ""
            ' A blank server or gc_ItemLOCALText uses the trimmed share drive as is. Otherwise
            ' trailing slashes are removed and the server is appended, e.g. share "X/" gives "X" &
            ' gc_ItemSlashSeperate & server & gc_ItemSharedText.
            If AppSetting.server.Trim = "" Or AppSetting.server = gc_ItemLOCALText Then
                strLinkServer = Trim(AppSetting.sharedrive)
            Else
                strLinkServer = Trim(AppSetting.sharedrive).TrimEnd("/"c) & gc_ItemSlashSeperate & AppSetting.server.Trim() & gc_ItemSharedText
            End If
            ' Folder and bare file name are passed as separate arguments.
            AppSetting.ImportFiletoSource_Server(_strFolderName, _strFullFileName)
        End If
    End Sub
#End Region

End Class
