' Loads the eKYC documents saved for the current form code, sorts them by DOC_TYPE (99 as a PDF, 1
' as the profile image, 98 as a video, 2 and 3 as other pictures) and shows them in the PDF
' viewer, picture editors and media player. LoadEkycDocuments fills the shared tables _dtdata,
' _dtVideodata and _dtOtherDocpic, which LoadPdfDocument and LoadVideo then read, so it must run
' first. The database connection is opened through checkconnection only around the fetch. Other
' members build the eKYC tab pages, switch controls to read-only, zoom or rotate the preview
' image, and fetch a TOTP value. Option Compare Text makes string comparisons and Select Case
' matches here case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Source of the document rows that LoadEkycDocuments fetches for the current form code.
    ''' </summary>
    Dim objekyc As newekyc.newekycdata
    ''' <summary>
    ''' Holds the bytes of the last type 99 row with data that LoadEkycDocuments loaded.
    ''' </summary>
    Dim imgDataNric() As Byte


    ''' <summary>
    ''' Type 99 rows copied out by LoadEkycDocuments and read again by LoadPdfDocument.
    ''' </summary>
    Private _dtdata As DataTable
    ''' <summary>
    ''' Type 2 and 3 rows, assigned only when at least one such row exists.
    ''' </summary>
    Private _dtOtherDocpic As DataTable
    ''' <summary>
    ''' Type 98 rows, assigned only when a video row exists, and read by LoadVideo.
    ''' </summary>
    Private _dtVideodata As DataTable
    ''' <summary>
    ''' Each of these three flags decides whether LoadEkycTabs adds its nominee/guardian tab.
    ''' </summary>
    Private _IsNomGuard As Boolean
    Private _IsNomGuard2nd As Boolean
    Private _IsNomGuard3rd As Boolean


    ''' <summary>
    ''' Opens or closes the "CCM" or "LD" connection. Any other option matches neither block and
    ''' does nothing. A connection is opened only when it does not exist yet or is Closed.
    ''' </summary>
    Function checkconnection(ByVal lbconnopen As Boolean, ByVal stroption As String)
        Try
            If stroption = "CCM" Then
                If lbconnopen = True Then 'open connection
                    If Not oCCMcon.gcConn Is Nothing Then
                        If oCCMcon.gcConn.State = ConnectionState.Closed Then
                            ' The returned string stays in this local and is not used further.
                            Dim strdbcon As String = oCCMcon.CCMInitconnection(strSQLSource(0), strSQLUser, strSQLPassword)
                        End If
                    Else
                        Dim strdbcon As String = oCCMcon.CCMInitconnection(strSQLSource(0), strSQLUser, strSQLPassword)
                    End If
                End If

                ' Close runs only in the Open state, so any other state leaves the connection
                ' untouched.
                If lbconnopen = False Then 'close connection
                    If Not oCCMcon.gcConn Is Nothing Then
                        'CCF Connection
                        If oCCMcon.gcConn.State = ConnectionState.Open Then
                            oCCMcon.gcConn.Close()

                        End If

                    End If
                End If
            End If

            If stroption = "LD" Then
                If lbconnopen = True Then 'open connection
                    If Not oLdcon.gcConn Is Nothing Then
                        'LD connection
                        If oLdcon.gcConn.State = ConnectionState.Closed Then
                            Dim strdbcon As String = oLdcon.CCMInitconnection(tcSqlsource, tcSqluser, tcSQlpassword)
                        End If

                    Else
                        Dim strdbcon As String = oLdcon.CCMInitconnection(tcSqlsource, tcSqluser, tcSQlpassword)
                    End If
                End If

                If lbconnopen = False Then 'close connection
                    If Not oLdcon.gcConn Is Nothing Then
                        'LD connection
                        If oLdcon.gcConn.State = ConnectionState.Open Then
                            oLdcon.gcConn.Close()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown, so the caller carries on even if opening failed.
            logStraceExceptons(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Needs _dtdata from LoadEkycDocuments. Each matching row is loaded into the viewer in turn,
    ''' so the last row with data is the one left showing.
    ''' </summary>
    Private Sub LoadPdfDocument()
        Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream
        Dim pdfData() As Byte
        For i As Integer = 0 To _dtdata.Rows.Count - 1
            ' DOC_TYPE is trimmed and converted to a number, so " 99 " matches as 99.
            If CDbl(_dtdata.Rows(i)("DOC_TYPE").ToString.Trim) = 99 Then
                If Not IsDBNull(_dtdata.Rows(i)("DOC_DATA")) Then
                    pdfData = CType(_dtdata.Rows(i)("DOC_DATA"), Byte())
                    ms = New System.IO.MemoryStream(pdfData)
                    PdfViewer1.LoadDocument(ms)
                End If
                ' The description is set even when DOC_DATA is null.
                ctxtpdfdesc.Text = _dtdata.Rows(i)("DOC_DESC").ToString.Trim
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the first video row's bytes to a new file under StartupPath\EkycVideo and points the
    ''' media player at that file.
    ''' </summary>
    Private Sub LoadVideo()
        If Not System.IO.Directory.Exists(Application.StartupPath & "\EkycVideo") Then
            Dim ds As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(Application.StartupPath & "\EkycVideo")
        End If
        Dim fs As System.IO.FileStream
        Dim strFileName As String = String.Empty
        ' The name is unique per call and has no extension: form code "AB12" with tick count 123
        ' gives "V_AB12123".
        strFileName = "V_" & mcformcode.Trim & CStr(Now.Ticks)
        ' OpenOrCreate makes the file before any data is checked, so an empty file remains when
        ' there is no video.
        fs = New System.IO.FileStream(Application.StartupPath & "\EkycVideo\" & strFileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
        Dim videoData() As Byte
        ' _dtVideodata is set only by LoadEkycDocuments, and only when type 98 rows exist.
        If _dtVideodata.Rows.Count > 0 Then
            If Not IsDBNull(_dtVideodata.Rows(0)("DOC_DATA")) Then
                videoData = CType(_dtVideodata.Rows(0)("DOC_DATA"), Byte())
                If videoData.Length > 0 Then
                    fs.Write(videoData, 0, videoData.Length)
                    ' The stream is closed before the URL is set, so the player opens a fully
                    ' written file. The later Close call does nothing on a stream that is already
                    ' closed.
                    fs.Close()
                    AxWindowsMediaPlayer1.URL = Application.StartupPath & "\EkycVideo\" & strFileName
                End If
            Else
                ' A null DOC_DATA clears the player. An empty byte array leaves the player's
                ' current URL as it was.
                AxWindowsMediaPlayer1.URL = Nothing
            End If
        End If
        fs.Close()
    End Sub

    Private Sub LoadEkycDocuments()
        Try
            Dim dtDocs As DataTable = New DataTable
            Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream
            Dim imgData() As Byte
            Dim dtProfile As DataTable = New DataTable
            checkconnection(True, "CCM")
            ' Fetches every document row for mcformcode and keeps only the first table of the
            ' result.
            dtDocs = objekyc.getEkycData(oCCMcon, 2, 4, "", "", mcformcode, 0, "", "", "ALL").Tables(0)
            ' The connection is closed right after the fetch. All later steps work on the
            ' in-memory table.
            checkconnection(False, "CCM")
            Dim pdfRows() As DataRow = dtDocs.Select("DOC_TYPE = 99")
            Dim videoRows() As DataRow
            If pdfRows.Count > 0 Then
                ' CopyToDataTable throws on an empty row set, so this is guarded by the count
                ' check.
                _dtdata = dtDocs.Select("DOC_TYPE = 99").CopyToDataTable
                For i As Integer = 0 To _dtdata.Rows.Count - 1
                    If CDbl(_dtdata.Rows(i)("DOC_TYPE").ToString.Trim) = 99 Then
                        If Not IsDBNull(_dtdata.Rows(i)("DOC_DATA")) Then
                            imgDataNric = CType(_dtdata.Rows(i)("DOC_DATA"), Byte())
                            ms = New System.IO.MemoryStream(imgDataNric)
                            PdfViewer1.LoadDocument(ms)
                        End If
                        ctxtpdfdesc.Text = _dtdata.Rows(i)("DOC_DESC").ToString.Trim
                    End If
                Next
            End If
            Dim profileRows() As DataRow = dtDocs.Select("DOC_TYPE = 1")
            ' With no type 1 rows, dtProfile stays an empty table, so the check below sees zero
            ' rows.
            If profileRows.Length > 0 Then dtProfile = profileRows.CopyToDataTable
            If dtProfile.Rows.Count > 0 Then
                If Not IsDBNull(dtProfile.Rows(0)("DOC_DATA")) Then
                    imgData = CType(dtProfile.Rows(0)("DOC_DATA"), Byte())
                    ms = New System.IO.MemoryStream(imgData)
                    ' The image is copied into a new Bitmap because Image.FromStream needs its
                    ' stream to stay open. The copy lets the stream be closed below.
                    PictureEditProfile.Image = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(ms))
                    ' Rewinds the stream, because the first read left it at the end and the second
                    ' FromStream would otherwise fail.
                    ms.Position = 0
                    ctxtDocDescription.Text = dtProfile.Rows(0)("DOC_DESC").ToString.Trim & " - " & dtProfile.Rows(0)("DOC_NAME").ToString.Trim
                    ' PctImage gets its own copy, so rotating it in cmdRotate_Click leaves the
                    ' profile picture unchanged.
                    PctImage.Image = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(ms))
                    ms.Close()
                Else
                    PictureEditProfile.Image = Nothing
                End If
            Else
                PictureEditProfile.Image = Nothing
            End If
            videoRows = dtDocs.Select("DOC_TYPE = 98")
            ' When there is no type 98 row, _dtVideodata keeps whatever it held before.
            If videoRows.Count > 0 Then _dtVideodata = dtDocs.Select("DOC_TYPE = 98").CopyToDataTable
            If dtDocs.Rows.Count > 0 Then
                Dim otherRows() As DataRow = dtDocs.Select("DOC_TYPE = 2 OR DOC_TYPE = 3")
                ' Type 2 and type 3 rows are copied when at least one row of either type exists.
                If otherRows.Count > 0 Then _dtOtherDocpic = dtDocs.Select("DOC_TYPE = 2 OR DOC_TYPE = 3").CopyToDataTable
            Else
                ' Clears the profile picture when the fetch returned no rows at all.
                PictureEditProfile.Image = Nothing
            End If
        Catch ex As Exception
            logStraceExceptons(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the tabs in this fixed sequence. The KYC check control is docked at the top and the
    ''' others fill their page.
    ''' </summary>
    Private Sub LoadEkycTabs()
        Try
            Dim strCaption As String = String.Empty
            Dim dtTab As DataTable = New DataTable
            Dim strName As String = String.Empty
            lousrAcEkyckYCcheck.Dock = DockStyle.Top
            AddTabPage("KYC Check", "KYC Check", lousrAcEkyckYCcheck)
            lousrAcEkycProfile.Dock = DockStyle.Fill
            AddTabPage("Profile", "tabProfile", lousrAcEkycProfile)
            lousrEkycAddress.Dock = DockStyle.Fill
            AddTabPage("Address", "tabAddress", lousrEkycAddress)
            lousrAcEkycBankandIncome.Dock = DockStyle.Fill
            AddTabPage("Bank and Income", "tabBankandIncome", lousrAcEkycBankandIncome)
            lousrAcEkycOthers.Dock = DockStyle.Fill
            AddTabPage("Others", "tabOthers", lousrAcEkycOthers)
            lousrAcEkycTradingSegment.Dock = DockStyle.Fill
            AddTabPage("Trading Segment", "tabTradingSegment", lousrAcEkycTradingSegment)
            ' The three nominee/guardian tabs share a caption but have different names. Each is
            ' added only when its flag is True.
            If _IsNomGuard Then
                lousrAcEkycNomGuardian.Dock = DockStyle.Fill
                AddTabPage("Nominee / Guardian", "tabNomGuardian", lousrAcEkycNomGuardian)
            End If
            If _IsNomGuard2nd Then
                lousrAcEkycNomGuardian2nd.Dock = DockStyle.Fill
                AddTabPage("Nominee / Guardian", "tabNomGuardian2nd", lousrAcEkycNomGuardian2nd)
            End If
            If _IsNomGuard3rd Then
                lousrAcEkycNomGuardian3rd.Dock = DockStyle.Fill
                AddTabPage("Nominee / Guardian", "tabNomGuardian3rd", lousrAcEkycNomGuardian3rd)
            End If
        Catch ex As Exception
            logStraceExceptons(ex, Me)
        End Try
    End Sub

    Private Sub ZoomTrackBarControl1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ZoomTrackBarControl1.ValueChanged
        ' Each track bar step is ten percent, so a value of 15 gives 150% zoom.
        PctImage.Properties.ZoomPercent = ZoomTrackBarControl1.Value * 10
    End Sub

    ''' <summary>
    ''' e is typed Object, so ReadOnly, Properties and Controls are resolved at run time. Types are
    ''' matched by exact full name, so a subclass of a listed editor falls to Case Else and is
    ''' searched through its Controls instead.
    ''' </summary>
    Public Sub LD_ReadOnly_ekyc(ByVal e As Object, ByVal p_ReadOnly As Boolean)
        Try
            Select Case e.GetType.FullName
                Case "IPCtrlLib.IPLookup"
                    e.ReadOnly = p_ReadOnly
                    e.Properties.ReadOnly = p_ReadOnly

                Case "DevExpress.XtraEditors.TextEdit"
                    e.ReadOnly = p_ReadOnly
                    e.Properties.ReadOnly = p_ReadOnly

                Case "DevExpress.XtraEditors.ComboBoxEdit"
                    e.ReadOnly = p_ReadOnly
                    e.Properties.ReadOnly = p_ReadOnly

                Case "DevExpress.XtraEditors.DateEdit"
                    e.ReadOnly = p_ReadOnly
                    e.Properties.ReadOnly = p_ReadOnly

                Case "DevExpress.XtraEditors.CheckEdit"
                    e.ReadOnly = p_ReadOnly
                    e.Properties.ReadOnly = p_ReadOnly

                Case Else
                    ' Data objects are skipped because they have no Controls. Any other object
                    ' without Controls throws inside that call only, so its siblings are still
                    ' processed.
                    If TypeOf e Is System.Data.DataTable Or TypeOf e Is System.Data.DataSet Or TypeOf e Is System.Data.DataRow Then
                        'do nothing
                    Else
                        For Each ctrl In e.Controls
                            LD_ReadOnly_ekyc(ctrl, p_ReadOnly)
                        Next
                    End If
            End Select
        Catch ex As Exception
            logStraceExceptons(ex, Me)
        End Try
    End Sub

    Private Sub cmdRotate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRotate.Click
        Try
            Dim img As System.Drawing.Image = PctImage.Image
            If img Is Nothing Then
            Else
                ' Rotates the bitmap in place by 90 degrees clockwise. Assigning it back makes the
                ' editor show the change.
                img.RotateFlip(RotateFlipType.Rotate90FlipNone)
                PctImage.Image = img
            End If
        Catch ex As Exception
            logStraceExceptons(ex, Me)
        End Try
    End Sub

#Region " ENHANCEMENT GOOGLE AUTHENTICATOR 21/02/2019 "
    ''' <summary>
    ''' This function is for retrieve totp encixrypted code
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checktotpcode() As String
        ' Builds the query and, in debug mode, appends a random sync key, then encrypts and logs
        ' the text before sending it through CyberdealerResponse. Returns the first cell of the
        ' first row, or an empty string when nothing comes back. After an exception the function
        ' returns Nothing.
        Try
            Dim timeRequest As String = ""

            timeRequest = "select Logic_TOTP from userm"

            If IsDebugApp = "1" Then
                ' Rnd gives a value from 0 up to but not including 1. It is stored in
                ' sn_Time_request, which is declared outside this method.
                sn_Time_request = Rnd()
                timeRequest = timeRequest + "; try this sync key " + sn_Time_request
                Logger.WriteLog(LogCategory.Application, "debug : sn asp.net sent : " & timeRequest)
                timeRequest = CommonCryptoEngine.EncryptSql(timeRequest, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Application, "debug : sn asp.net encrypted : " & timeRequest)
            End If

            ' The debug flag is passed along with the query text, which is plain or encrypted
            ' depending on that flag.
            Dim ldt As DataTable = CyberdealerResponse(timeRequest, IsDebugApp)

            If ldt Is Nothing Then
                Return String.Empty
            Else
                If ldt.Rows.Count > 0 Then
                    Return CStr(CheckDBNull(Of String)(ldt.Rows(0)(0)))
                Else
                    Return String.Empty
                End If
            End If

        Catch ex As Exception
            logStraceExceptons(ex, Me)

        End Try
    End Function

#End Region

End Class
