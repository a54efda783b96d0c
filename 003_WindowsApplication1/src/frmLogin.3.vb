' Login form helpers that extract and start an embedded updater, fill and show or hide the firm
' lookup, check that the login fields are filled in, and compare a service archive's timestamp
' with this executable's. RunAutoUpdate and CheckCustomerServiceVersion both depend on
' gcServicePath, and RunAutoUpdate ends the whole application when it is blank. ValidateLogin
' needs moLoginToolTip to be set before it runs. Option Compare Text makes every string = here
' case-insensitive, including the match on the "version.id" entry name.
Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports A

Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows the validation hints in ValidateLogin; it must hold a control before that method runs,
    ''' or the first failed check throws.
    ''' </summary>
    Private moLoginToolTip As CCMToolTipCtrl

    ''' <summary>
    ''' Writes the embedded ZENSATRO.AutoUpdate.zip resource to %LocalAppData%\AutoUpdate\, unzips
    ''' it over any existing files there and starts AutoUpdate.exe with the service path and this
    ''' product's version. Any exception is shown in a message box and is not passed on.
    ''' </summary>
    Private Sub RunAutoUpdate()
        Try
            ' End stops the entire process at once, not just this sub, so a blank service path
            ' closes the application without a message.
            If gcServicePath.Trim = "" Then
                End
            Else
                Dim AutoUpdatefolder As String
                AutoUpdatefolder = String.Format("{0}{1}", Environment.GetEnvironmentVariable("LocalAppData"), "\AutoUpdate\")
                If Not System.IO.Directory.Exists(AutoUpdatefolder) Then
                    Dim diCurrent As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(AutoUpdatefolder)
                End If

                Dim declaredAssembly As Assembly = Assembly.GetExecutingAssembly()
                Dim mystream As Stream
                mystream = declaredAssembly.GetManifestResourceStream("ZENSATRO.AutoUpdate.zip")
                ' The upper bound is Length minus one, so the array holds exactly Length bytes; if
                ' the resource is missing, mystream is Nothing and this line fails into the Catch.
                Dim mybytearray(Convert.ToInt32(mystream.Length) - 1) As Byte
                Dim byteread As Integer = mystream.Read(mybytearray, 0, Convert.ToInt32(mystream.Length))
                mystream.Close()
                mystream = New FileStream(AutoUpdatefolder & "AutoUpdate.zip", FileMode.Create, FileAccess.ReadWrite)
                mystream.Write(mybytearray, 0, mybytearray.Length)
                mystream.Close()
                Dim CompressionArchive As New CCMService.Entity.Archive
                CompressionArchive.UnZipToDirectory(AutoUpdatefolder & "AutoUpdate.zip", AutoUpdatefolder, CCMService.Entity.Archive.OverWrite.Yes)
                CompressionArchive = Nothing
                ' If the archive did not yield AutoUpdate.exe, the whole folder is removed so the
                ' next run extracts into a fresh folder.
                If System.IO.File.Exists(AutoUpdatefolder & "AutoUpdate.exe") = False Then
                    Directory.Delete(AutoUpdatefolder, True)
                    XtraMessageBox.Show("Auto Update file error. Please contact support.", "AutoUpdate", MessageBoxButtons.OK)
                    Return
                End If
                Dim sCMD As String = String.Empty
                sCMD = AutoUpdatefolder
                sCMD &= "AutoUpdate.exe"
                sCMD &= " "
                sCMD &= """" & gcServicePath & """"
                sCMD &= " "
                sCMD &= "/DEBUG"
                sCMD &= " "
                sCMD &= "/PRODUCTVERSION"
                sCMD &= " "
                sCMD &= """" & Application.ProductVersion.Replace(".", "").Trim & """"

                ' Shell starts the updater and returns its process ID without waiting for it to
                ' finish.
                Dim RetVal As Integer = Shell(sCMD, AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
            Dim Result As DialogResult = XtraMessageBox.Show(ex.Message, String.Format("{0} - {1}", "Auto Update", Erl), MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the first table of lddefault.xml to the firm lookup, displaying column 0 and using
    ''' column 1 as the value, then shows or hides the firm and login-type controls.
    ''' </summary>
    Private Sub LoadFirm(showFirm As Boolean)
        Try
            Dim xmlPath As String = ce462171d7d145274b2b1ba71efc12b5e & "lddefault.xml"
            Dim dsLookup As New DataSet
            Dim ReadMode As XmlReadMode = dsLookup.ReadXml(xmlPath)
            If Not dsLookup Is Nothing Then
                With leldfirmname
                    .Properties.DataSource = dsLookup.Tables(0)

                    Dim columnID As String = dsLookup.Tables(0).Columns(0).ColumnName
                    Dim columnMember As String = dsLookup.Tables(0).Columns(1).ColumnName
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' Columns are appended on every call, so calling LoadFirm twice adds the same
                    ' columns again.
                    Dim nameColumnIndex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(columnID, 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(columnMember, 10, "Firm Address"))
                    .Properties.DisplayMember = columnID
                    .Properties.ValueMember = columnMember
                    .Properties.Columns.Item(columnMember).Visible = False
                End With
            End If
            ' With the firm row hidden, the user and password rows move down 20 pixels to fill the
            ' gap; the shift repeats on each call with False.
            If showFirm = False Then
                lblUser.Location = New Point(lblUser.Location.X, lblUser.Location.Y + 20)
                ctxtUser.Location = New Point(ctxtUser.Location.X, ctxtUser.Location.Y + 20)
                lblPassword.Location = New Point(lblPassword.Location.X, lblPassword.Location.Y + 20)
                cTxtPassword.Location = New Point(cTxtPassword.Location.X, cTxtPassword.Location.Y + 20)
            End If
            lblLoginType.Visible = showFirm
            CtrlUCLoginType.Visible = showFirm
            leldfirmname.Visible = showFirm
            lblFirm.Visible = showFirm
        Catch ex As Exception
            ReportException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Checks a non-empty user name, then a non-empty password, then the login-type control's own
    ''' check. It shows a tooltip on the first control that fails and returns False, and returns
    ''' True only when all three pass.
    ''' </summary>
    Private Function ValidateLogin() As Boolean
        If ctxtUser.Text = "" Then
            moLoginToolTip.ShowToolTip(ctxtUser, "พิมพ์ชื่อผู้ใช้ของคุณ", Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf cTxtPassword.Text = "" Then
            ' The password hint is passed through ce3e82117e7d294231707516bbdb874fb, while the
            ' user-name hint is shown as written.
            moLoginToolTip.ShowToolTip(cTxtPassword, "" & ce3e82117e7d294231707516bbdb874fb("กรุณาใส่รหัสผ่าน") & "", Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        ' Item1 carries the message to show and Item2 says whether the login type is valid.
        Dim LoginType As Tuple(Of String, Boolean) = CtrlUCLoginType.ValidateLoginType()
        If LoginType.Item2 = False Then
            moLoginToolTip.ShowToolTip(CtrlUCLoginType, LoginType.Item1, Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True only when c7457ad9fea160df7dfdb04bba8169b89 equals
    ''' ce518afb645be3b4b7a64c691bcc35cb6.Develop, the service folder exists, and the version.id
    ''' entry in CustomerService.zip is newer than this executable. Every other path, including an
    ''' exception, returns the default False.
    ''' </summary>
    Private Function CheckCustomerServiceVersion() As Boolean
        Try
            If String.IsNullOrEmpty(gcServicePath.Trim) Then
                Return False
            End If
            If c7457ad9fea160df7dfdb04bba8169b89 = ce518afb645be3b4b7a64c691bcc35cb6.Develop Then
                If IO.Directory.Exists(gcServicePath) Then
                    Dim localTime As String = String.Empty
                    Dim zipTime As String = String.Empty
                    Dim serviceArchive As New CCMService.Entity.Archive
                    Dim HistoryEntries As System.Collections.ObjectModel.ReadOnlyCollection(Of System.IO.Compression.ZipArchiveEntry) = serviceArchive.GetZipEntries(gcServicePath & "\CustomerService.zip")

                    ' Both times use the format yyyyMMddHHmm, so as numbers they compare in time
                    ' order to the minute; First throws if the archive has no version.id entry,
                    ' and that error lands in the Catch.
                    zipTime = (From arcEntry As ZipArchiveEntry In HistoryEntries Where arcEntry.Name = "version.id" Select arcEntry.LastWriteTime.ToString("yyyyMMddHHmm")).First
                    serviceArchive = Nothing
                    localTime = New System.IO.FileInfo((System.Reflection.Assembly.GetExecutingAssembly.CodeBase.Replace("file:///", "").Replace("/"c, "\"c))).LastWriteTime.ToString("yyyyMMddHHmm")
                    Return CLng(zipTime) - CLng(localTime) > 0
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            ' The error is shown but not rethrown, so the function returns False after the
            ' message.
            Dim RetVal As DialogResult = XtraMessageBox.Show(Me, ex.Message, "CheckCustomerServiceVersion", MessageBoxButtons.OK)
        End Try
    End Function

End Class
