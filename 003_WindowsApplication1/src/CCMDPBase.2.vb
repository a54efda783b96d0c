' Uploads a file to a depository, selected by the Depository enum, and backs a grid view whose
' first column works as a checkbox-style "1"/"0" selection flag. FileTransferToDP runs a
' per-depository query for FTP settings. If a row comes back it uploads through Ftp_Transfer,
' which hands off to SFTP or builds an FTP URI with GetProperFtpHostName; if not, it copies the
' file into the depository's output folder. CCMDPBase holds shared depository state and reads
' third-party flags from globals. CCMSearchLookupEditView toggles the flag on click or Space, and
' resets it from the active filter.
Option Compare Text
Imports DevExpress.XtraNavBar
Public Class CCMDPBase

    ''' <summary>
    ''' True only when the global flag, trimmed and upper-cased, is exactly "Y"; the two properties
    ''' below follow the same rule for their own globals.
    ''' </summary>
    Public ReadOnly Property IsLDThirdParty As Boolean
        Get
            Return (gcLDThirdParty.Trim().ToUpper().Equals("Y"))
        End Get
    End Property

    Public ReadOnly Property IsCDSLThirdParty As Boolean
        Get
            Return gcCDSLThirdParty.Trim().ToUpper().Equals("Y")
        End Get
    End Property

    Public ReadOnly Property IsNSDLThirdParty As Boolean
        Get
            Return gcNSDLThirdParty.Trim().ToUpper().Equals("Y")
        End Get
    End Property

    Public Enum Depository
        LD = 5
        CDSL = 7
        NSDL = 9
    End Enum

    ''' <summary>
    ''' Pairs a depository with an optional form and caption. Each constructor sets only the fields
    ''' it receives, so the others stay Nothing.
    ''' </summary>
    Public Class DpDetail
        Public DpType As Depository
        Public DpForm
        Public DpFormText As String

        'constructors for initialization with different params
        Public Sub New(pDpType As Depository, pDpForm As Object, pFormText As String)
            DpType = pDpType
            DpForm = pDpForm
            DpFormText = pFormText
        End Sub

        Public Sub New(pDpType As Depository, pFormText As String)
            DpType = pDpType
            DpFormText = pFormText
        End Sub

        Public Sub New(pDpType As Depository, pDpForm As Object)
            DpType = pDpType
            DpForm = pDpForm
        End Sub

        Public Sub New(pDpType As Depository)
            DpType = pDpType
        End Sub
    End Class

    Public FormInstance = Nothing
    ''' <summary>
    ''' Starts at LD until other code switches it.
    ''' </summary>
    Public CurrentDepository As Depository = Depository.LD
    Public DepositoryShown As New List(Of DpDetail)

    'navigation control of which we want to rearrange the items when switch DP.
    Public NavCtrl As NavBarControl = Nothing
End Class

Public Class CCMFileTransfer
    ''' <summary>
    ''' Returns False after showing or logging a problem, and True once the upload or copy succeeds.
    ''' Any exception inside the Try goes to CatchOperations and yields False rather than
    ''' propagating.
    ''' </summary>
    Public Function FileTransferToDP(pcFilePath As String, moFrm As DevExpress.XtraEditors.XtraForm, Optional pDpName As CCMDPBase.Depository = CCMDPBase.Depository.LD, Optional pFtpExtraPath As String = Nothing) As Boolean
        Dim fileInfo = New IO.FileInfo(pcFilePath)

        ' Checked before any query or network work, so a missing file never reaches the FTP or
        ' copy paths.
        If Not fileInfo.Exists Then
            ZensatroShowMessage("Specified file doesn't exists.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrm)
            Return False
        End If

        Dim lc_FtpHostName As String = String.Empty
        ' Stays -1 when the result has no PortNo column. This is the case for the NSDL query, and
        ' -1 makes GetProperFtpHostName leave the port out of the URI.
        Dim lc_FtpPortNo As Integer = -1
        Dim lc_UserName As String = String.Empty
        Dim lc_Pwd As String = String.Empty

        Dim lc_FtpDtlQuery As String = GetFtpDetailsQuery(pDpName)

        Try
            Dim lct_FtpDtl As DataTable = GetDataTable(lc_FtpDtlQuery)

            ' A nonzero row count converts to True here, so zero rows falls through to the folder
            ' copy.
            If lct_FtpDtl IsNot Nothing AndAlso lct_FtpDtl.Rows.Count Then

                Dim lcr_FtpDtl As DataRow = lct_FtpDtl.Rows(0)

                lc_FtpHostName = lcr_FtpDtl("HostName").ToString().Trim()
                lc_UserName = lcr_FtpDtl("UserName").ToString().Trim()
                lc_Pwd = lcr_FtpDtl("Password").ToString().Trim()

                ' The NSDL query selects FirmNumber instead of PortNo, so this test keeps the NSDL
                ' path from indexing a missing column.
                If lct_FtpDtl.Columns.Contains("PortNo") Then
                    ' The LD and CDSL queries already exclude rows whose port is null or 0, so a
                    ' returned value should convert to a real port number.
                    lc_FtpPortNo = lcr_FtpDtl("PortNo")
                End If

                If Not Ftp_Transfer(pcFilePath, lc_FtpHostName, lc_UserName, lc_Pwd, lc_FtpPortNo) Then
                    Return False
                End If

            Else
                'copy file in specific directory if FTP not available
                Dim loDp = New IO.DirectoryInfo(Me.GetDpOutputPath(pDpName))

                ' A missing output folder is reported by name and path, and nothing is copied.
                If Not loDp.Exists Then
                    ZensatroShowMessage(GetDpName(pDpName) & " network drive " & GetDpOutputPath(pDpName) & " not present or not logged in.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrm)
                    Return False
                End If

                Dim pcFileName = GetDpOutputPath(pDpName) & "\" & fileInfo.Name

                ' File.Copy without the overwrite flag throws when the target exists, so an
                ' earlier copy is deleted first; the new file always replaces it.
                If IO.File.Exists(pcFileName) Then IO.File.Delete(pcFileName)
                System.IO.File.Copy(fileInfo.FullName, GetDpOutputPath(pDpName) & "\" & fileInfo.Name)

            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Takes every connection setting as an argument, unlike Ftp_Transfer1, which falls back to
    ''' globals. Returns True once the whole file has been written to the request stream.
    ''' </summary>
    Public Function Ftp_Transfer(pfilepath As String, pftpHostName As String, pftpUserName As String, pftpPwd As String, pftpPortNo As Integer) As Boolean

        Dim finfo = New IO.FileInfo(pfilepath)

        ' The SFTP choice depends on the global gcHostname, not on pftpHostName. Under Option
        ' Compare Text, "SFTP" also matches.
        If Strings.Left(Trim(gcHostname), 4) = "sftp" Then
            Return CopyFileusingSFTP(pfilepath, (Trim(finfo.Name)), Val(pftpPortNo), pftpHostName, pftpUserName, pftpPwd, "N", Nothing)
        End If

        Dim lcURIName As String = String.Format("{0}/{1}", GetProperFtpHostName(pftpHostName, pftpPortNo), finfo.Name)

        Try

            Dim request As Net.FtpWebRequest = DirectCast(Net.WebRequest.Create(lcURIName), Net.FtpWebRequest)

            request.Credentials = New Net.NetworkCredential(pftpUserName, pftpPwd)
            request.Method = Net.WebRequestMethods.Ftp.UploadFile
            request.UsePassive = gbUsePassive
            request.KeepAlive = gbkeepalive
            request.Proxy = Nothing
            request.EnableSsl = pftpHostName.ToUpper().Contains("FTPS://")

            ' The whole file is read into memory and written in one call, so memory use grows with
            ' file size.
            Dim bytes As Byte() = IO.File.ReadAllBytes(pfilepath)

            Using uploadStream As IO.Stream = request.GetRequestStream()
                uploadStream.Write(bytes, 0, bytes.Length)
            End Using

            Return True


        Catch ex As Net.WebException
            ' Without an FTP response, such as a DNS or connect failure, the raw exception is
            ' logged as is.
            Dim ftpResponse As Net.FtpWebResponse = TryCast(ex.Response, Net.FtpWebResponse)
            If ftpResponse Is Nothing Then
                CatchOperations(ex, Nothing)
                Return False
            End If
            Dim errorCode As Net.FtpStatusCode = ftpResponse.StatusCode
            Dim errorStatus As String = ftpResponse.StatusDescription.ToString()
            ' Throwing and catching at once turns the server's status description into the message
            ' of a new exception, with the WebException as its inner exception, before it goes to
            ' CatchOperations.
            Try
                Throw New Exception(errorStatus, ex)
            Catch f As Exception
                CatchOperations(f, Nothing)
            End Try
            Return False
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Each argument left as Nothing, or the port left at -1, falls back to a global host, user or
    ''' password, or to port 21. The optional extra path adds a folder between host and file name.
    ''' </summary>
    Public Function Ftp_Transfer1(pfilepath As String, Optional pftpHostName As String = Nothing, Optional pftpUserName As String = Nothing, Optional pftpPwd As String = Nothing, Optional pftpPortNo As Integer = -1, Optional pFtpExtraPath As String = Nothing) As Boolean


        Dim lcFtppath, lcpwd, lcUserID As String
        Dim lcFtpPortNo As String
        Dim lcRestAddPath = String.Empty
        Dim finfo = New IO.FileInfo(pfilepath)
        Dim lcURI As String = String.Empty

        If pftpHostName Is Nothing Then
            ' Trailing slashes are removed so the "/" added when the URI is built is not doubled.
            lcFtppath = gcHostname.TrimEnd("/"c)
        Else
            lcFtppath = pftpHostName.TrimEnd("/"c)
        End If

        lcUserID = String.Empty
        If pftpUserName Is Nothing Then
            lcUserID = gcFTPUserID
        Else
            lcUserID = pftpUserName
        End If

        lcpwd = String.Empty
        If pftpPwd Is Nothing Then
            lcpwd = gcFTPUserpassword
        Else
            lcpwd = pftpPwd
        End If


        ' Example: port -1 gives "21" and port 990 gives "990"; the port always appears in the
        ' URI.
        lcFtpPortNo = IIf(pftpPortNo <> -1, pftpPortNo.ToString(), 21)
        If pFtpExtraPath IsNot Nothing Then
            ' Both ends are trimmed, so "/in/" becomes "in" and fits between the two slashes of
            ' the format string.
            lcRestAddPath = pFtpExtraPath.TrimEnd("/"c).TrimStart("/"c)
        End If

        If pFtpExtraPath IsNot Nothing Then
            lcURI = IIf(lcFtppath.ToUpper().Contains("FTP:"), String.Format("{0}:{1}/{2}/{3}", lcFtppath, lcFtpPortNo, lcRestAddPath, finfo.Name), String.Format("ftp://{0}:{1}/{2}/{3}", lcFtppath, lcFtpPortNo, lcRestAddPath, finfo.Name))
        Else
            lcURI = IIf(lcFtppath.ToUpper().Contains("FTP:"), String.Format("{0}:{1}/{2}", lcFtppath, lcFtpPortNo, finfo.Name), String.Format("ftp://{0}:{1}/{2}", lcFtppath, lcFtpPortNo, finfo.Name))
        End If


        Try

            ' Unlike Ftp_Transfer, no EnableSsl is set and there is no SFTP hand-off, so this path
            ' always uses a plain FtpWebRequest.
            Dim request As Net.FtpWebRequest = DirectCast(Net.WebRequest.Create(lcURI), Net.FtpWebRequest)

            request.Credentials = New Net.NetworkCredential(lcUserID, lcpwd)
            request.Method = Net.WebRequestMethods.Ftp.UploadFile
            request.UsePassive = gbUsePassive
            request.KeepAlive = gbkeepalive
            request.Proxy = Nothing

            Dim bytes As Byte() = IO.File.ReadAllBytes(pfilepath)

            Using uploadStream As IO.Stream = request.GetRequestStream()
                uploadStream.Write(bytes, 0, bytes.Length)
            End Using

            Return True


        Catch ex As Net.WebException
            ' The error handling matches Ftp_Transfer: the FTP status description is wrapped and
            ' logged, and other failures are logged directly.
            Dim ftpResponse As Net.FtpWebResponse = TryCast(ex.Response, Net.FtpWebResponse)
            If ftpResponse Is Nothing Then
                CatchOperations(ex, Nothing)
                Return False
            End If
            Dim errorCode As Net.FtpStatusCode = ftpResponse.StatusCode
            Dim errorStatus As String = ftpResponse.StatusDescription.ToString()
            Try
                Throw New Exception(errorStatus, ex)
            Catch f As Exception
                CatchOperations(f, Nothing)
            End Try
            Return False
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try


    End Function

    Private Function GetDpName(pDpName As CCMDPBase.Depository) As String
        Return GetProperDpValue(pDpName, "LD", "CDSL", "NSDL")
    End Function

    Private Function GetDpOutputPath(pDpName As CCMDPBase.Depository) As String
        ' LD uses its configured folder directly, while CDSL and NSDL add a fixed subfolder under
        ' their configured root.
        Return GetProperDpValue(pDpName, gcLDoutput, gcCDSLoutput & "\CDSLoutput", gcNSDLoutput & "\NSDLoutput")
    End Function

    Private Function GetFtpDetailsQuery(pDpName As CCMDPBase.Depository) As String
        ' Each query reads at most one settings row across a database link and skips rows with
        ' blank credentials. The LD and CDSL queries also skip rows whose port is 0, and all
        ' columns are aliased to the names FileTransferToDP reads.
        Return GetProperDpValue(pDpName,
                " select tblfirmbehaviour.chostname           as ""HostName"",        tblfirmbehaviour.CloginUser     as ""UserName"",        tblfirmbehaviour.cloginpassword as ""Password"",        tblfirmbehaviour.Nportnumber    as ""PortNo"" " &
                "  from tblfirmbehaviour@cmldlink  where rownum = 1 " &
                "   and trim(tblfirmbehaviour.chostname) is not null " &
                "   and trim(tblfirmbehaviour.CloginUser) is not null " &
                "   and trim(tblfirmbehaviour.cloginpassword) is not null " &
                "   and trim(tblfirmbehaviour.Nportnumber) <> 0 ",
                " select Chostname     as ""HostName"",        cloginuser     as ""UserName"",        cloginpassword as ""Password"",        nportnumber    as ""PortNo"" " &
                "  from tblfirmbehaviour@cmcdsllink  where rownum = 1 " &
                "   and trim(tblfirmbehaviour.Chostname) is not null " &
                "   and trim(tblfirmbehaviour.cloginuser) is not null " &
                "   and trim(tblfirmbehaviour.cloginpassword) is not null " &
                "   and trim(tblfirmbehaviour.nportnumber) <> 0 ",
                " select nFirmnumber as ""FirmNumber"",        cFTPpath    as ""HostName"",        cftpuserid  as ""UserName"",        cftppwd     as ""Password"" " &
                "  from tblparameter@cmnsdllink  where rownum = 1 " &
                "   and trim(tblparameter.cFTPpath) is not null " &
                "   and trim(tblparameter.cftpuserid) is not null " &
                "   and trim(tblparameter.cftppwd) is not null ")
    End Function

    ''' <summary>
    ''' Picks the argument that matches the depository. For any value outside LD, CDSL and NSDL, no
    ''' branch returns, so the function returns Nothing.
    ''' </summary>
    Private Function GetProperDpValue(pDpName As CCMDPBase.Depository, poLD As Object, poCDSL As Object, poNSDL As Object) As Object
        If pDpName.Equals(CCMDPBase.Depository.LD) Then
            Return poLD
        ElseIf pDpName.Equals(CCMDPBase.Depository.CDSL) Then
            Return poCDSL
        ElseIf pDpName.Equals(CCMDPBase.Depository.NSDL) Then
            Return poNSDL
        End If
    End Function

    Private Function GetProperFtpHostName(pcftpHostName As String, Optional pcftpPortNo As Integer = -1) As String

        Dim lcftpHostName As String = String.Empty
        Dim lcftpPortNo As String = String.Empty

        ' Removes one trailing slash only; "host//" keeps one.
        If pcftpHostName.LastIndexOf("/") = pcftpHostName.Length - 1 Then
            lcftpHostName = pcftpHostName.Substring(0, pcftpHostName.Length - 1)
        Else
            lcftpHostName = pcftpHostName
        End If

        If (pcftpHostName.ToUpper().Contains("FTPS:")) Then
            lcftpHostName = Strings.Replace(lcftpHostName, "ftps://", "ftp://", 1, 1, CompareMethod.Text)
        ElseIf (pcftpHostName.ToUpper().Contains("FTP:")) Then
            lcftpHostName = String.Format("{0}", lcftpHostName)
        Else
            lcftpHostName = String.Format("{0}{1}", "ftp://", lcftpHostName)
        End If

        If pcftpPortNo <> -1 Then
            lcftpHostName = lcftpHostName & ":" & pcftpPortNo & "/"
        Else
            lcftpHostName = lcftpHostName & "/"
        End If

        Return lcftpHostName

    End Function
End Class

Public Class CCMSearchLookupEditView
    Inherits DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents RepositoryItemCheckEdit0 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend LookUpTextEdit As DevExpress.XtraEditors.TextEdit = Nothing
    ''' <summary>
    ''' True only while ColumnFilterChanged clears the old flags, which lets other handlers tell
    ''' these edits from user edits.
    ''' </summary>
    Friend IsWorkInProgress As Boolean = False
    ''' <summary>
    ''' Nothing means "use the first column of the data table"; ColumnFilterChanged fills it in on
    ''' first use.
    ''' </summary>
    Private _SelectColumnName As String = Nothing

    Sub New()

        OnInitialise()

    End Sub

    Public Property SelectColumnName As String
        Get
            Return _SelectColumnName
        End Get
        Set(value As String)
            _SelectColumnName = value
        End Set
    End Property

    Private Function AlterDigit(pGrvw As DevExpress.XtraGrid.Views.Grid.GridView,
                                pCol As DevExpress.XtraGrid.Columns.GridColumn,
                                pRowHandle As Integer) As String
        ' Flips the flag: a cell equal to "0" becomes "1", and any other value, including "1",
        ' becomes "0".
        Return IIf(pGrvw.GetRowCellValue(pRowHandle, pCol).Equals("0"), "1", "0")
    End Function

    Private Sub OnInitialise()
        'checkbox property
        RepositoryItemCheckEdit0 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()

        RepositoryItemCheckEdit0.AutoHeight = False
        RepositoryItemCheckEdit0.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        ' Grayed and unchecked both map to "0", so the cell only ever holds "1" or "0" through
        ' this editor.
        RepositoryItemCheckEdit0.ValueChecked = "1"
        RepositoryItemCheckEdit0.ValueGrayed = "0"
        RepositoryItemCheckEdit0.ValueUnchecked = "0"

    End Sub

    Private Sub SetSelection(pGrvw As DevExpress.XtraGrid.Views.Grid.GridView, pRowHandle As Integer)
        ' With several rows selected, each row flips on its own value, so rows with mixed states
        ' swap rather than all being set the same.
        If pGrvw.SelectedRowsCount > 1 Then
            Dim selectedRows As Integer() = pGrvw.GetSelectedRows()
            'Iterate through the array 
            For Each i As Integer In selectedRows
                pGrvw.SetRowCellValue(i, pGrvw.Columns(0), AlterDigit(pGrvw, pGrvw.Columns(0), i))
            Next
        Else
            ' Reads the focused row but writes pRowHandle; the only caller passes
            ' FocusedRowHandle, so both are the same row.
            pGrvw.SetRowCellValue(pRowHandle, pGrvw.Columns(0), AlterDigit(pGrvw, pGrvw.Columns(0), pGrvw.FocusedRowHandle))
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the selection so that exactly the rows passing the new filter are flagged "1". If
    ''' the lookup text is blank, all flags are just cleared.
    ''' </summary>
    Private Sub CCMSearchLookupEditView_ColumnFilterChanged(sender As Object, e As EventArgs) Handles Me.ColumnFilterChanged

        Dim dt As System.Data.DataTable = Nothing

        ' Only DataView and DataTable sources are handled; with any other source dt stays Nothing
        ' and the next step fails.
        If TypeOf Me.DataSource Is DataView Then
            dt = TryCast(Me.DataSource, DataView).Table
        ElseIf TypeOf Me.DataSource Is DataTable Then
            dt = CType(Me.DataSource, DataTable)
        End If

        Dim keyColumn = dt.Columns(0)

        If _SelectColumnName Is Nothing Then
            _SelectColumnName = keyColumn.ColumnName
        End If


        ' The query is deferred and runs when the loop below enumerates it. With Option Compare
        ' Text the "1" comparison is text-based.
        Dim rowstoBeCleared = From row As DataRow In dt.Rows.Cast(Of Object)()
                              Where row(SelectColumnName) = "1"
                              Select row


        IsWorkInProgress = True
        For Each row As DataRow In rowstoBeCleared
            row.Item(SelectColumnName) = "0"
        Next
        IsWorkInProgress = False

        ' LookUpTextEdit must be assigned before any filter change, because it is read here
        ' without a Nothing check.
        If LookUpTextEdit.Text.Trim().Equals(String.Empty) Then
            Return
        End If

        Dim lclt1 = Me.DataController.GetAllFilteredAndSortedRows()

        ' Each filtered row object is indexed by column name, so it must expose the same columns
        ' as dt.
        For Each obj In lclt1
            obj(SelectColumnName) = "1"
        Next

        dt.Dispose()
        dt = Nothing

    End Sub

    Private Sub SearchLookUpEdit1View_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles Me.RowClick

        ' Only left clicks on data rows toggle the flag; negative handles, such as group or header
        ' rows, are ignored.
        If Not e.Button.Equals(MouseButtons.Left) Then
            Return
        End If

        If e.RowHandle < 0 Then
            Return
        End If
        Me.SetRowCellValue(e.RowHandle, Me.Columns(0), AlterDigit(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView),
                                                                 Me.Columns(0), e.RowHandle))

    End Sub

    Private Sub SearchLookUpEdit1View_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Space toggles the flag on all selected rows, or on the focused row when at most one is
        ' selected.
        If Not e.KeyCode.Equals(Keys.Space) Then
            Return
        End If

        SetSelection(Me, Me.FocusedRowHandle)

    End Sub

    Private Sub SearchLookUpEdit1View_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.CalcHitInfo(e.Location)
        If (Not hi.InColumnPanel AndAlso hi.RowHandle >= 0) Then
            ' Marking clicks on data rows as handled stops the view's default mouse processing,
            ' leaving RowClick to toggle the flag; header clicks still reach the view.
            TryCast(e, DevExpress.Utils.DXMouseEventArgs).Handled = True
        End If
    End Sub

    Private Sub SearchLookUpEdit1View_DataSourceChanged(sender As Object, e As EventArgs) Handles Me.DataSourceChanged
        ' A source with no columns leaves nothing to bind. Otherwise each new source gets the
        ' checkbox editor on its first column and checked-list filter popups on every column.
        If Me.Columns.Count = 0 Then Return
        Me.Columns(0).ColumnEdit = RepositoryItemCheckEdit0

        For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.Columns
            col.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
            col.AppearanceHeader.Font = New Font("Bookman Old Style", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            col.AppearanceHeader.Options.UseFont = True
            col.AppearanceHeader.Options.UseTextOptions = True
            col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Next
    End Sub

End Class
