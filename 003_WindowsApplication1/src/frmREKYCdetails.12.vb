' Runs the re-KYC review form for one client change request: it loads the client's segment data
' into grids, pages and rotates the scanned document images, locks editors, and sends the approval
' to a stored procedure. Approval gets a new sequence number from get_requestsequence, then calls
' SP_BTABREKYCDETAILSAPPROVAL with the request fields built from the form's shared fields. On an
' "EX" reply it also logs an alert and sends an SMS. Option Compare Text makes every string
' comparison in the file case-insensitive, so "c" matches "C" and "ok" matches "OK".
Option Compare Text
Imports System.IO
Imports System.Windows.Forms
Imports CCMService.Entity
Imports CCMService.Common
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mbolclose As Boolean
    Dim mnChnagerequestid As Integer
    Dim cinputpan As String
    Dim mlbIsMobileChanged As Boolean
    Dim mlbIsEmailChanged As Boolean
    Dim mlbIsekycProcess As Boolean
    ''' <summary>
    ''' Scanned pages read from the column "IMAGE" as byte arrays, shown in PctImage one row at a
    ''' time.
    ''' </summary>
    Dim mDtImage As DataTable
    ''' <summary>
    ''' Index of the next image row to show. cmdNextImage_Click advances it and wraps it back to 0.
    ''' </summary>
    Dim mnCurrentPageIndex As Integer
    ''' <summary>
    ''' Stays False until the first next-image click. That click steps past row 0 before showing
    ''' anything.
    ''' </summary>
    Dim mlbRotated As Boolean
    Dim cIncomeGroup As String
    Dim cOccupationCode As String
    Dim mcNewEmail As String
    Dim mcNewMobile As String
    ''' <summary>
    ''' This count and mnCurrentsegindex together decide whether CmdApprove_Click lets approval go
    ''' ahead.
    ''' </summary>
    Dim mnVisiblesegcount As Integer
    Dim mnCurrentsegindex As Integer

    ''' <summary>
    ''' Runs three queries from the same builder, with selectors 1, 2 and 3. Their results feed the
    ''' broker scheme editor, the active segment grid and the deactivated segment grid. A table that
    ''' comes back as Nothing leaves that control as it was. An empty broker table leaves the editor
    ''' value unchanged.
    ''' </summary>
    Public Sub showSegmentdetails()
        Try
            Dim lcSql As String = ""
            Dim lcservername As String = ""
            Dim dtSegementActive As New DataTable
            Dim dtSegmentdeact As New DataTable
            Dim lcBrokScheme As New DataTable
            lcSql = ""
            lcSql = m_clsRekycdetails.showsegmentdetails(1, mncommonclientnumber, cinputpan,
                                                         mnChnagerequestid, mcfirmnumber, gOperationMode)
            lcBrokScheme = DBHelper.GetDatatable(lcSql, gcUserId, gcServerName, gcLogDbConn(0), lcservername, gOperationMode)
            If lcBrokScheme IsNot Nothing AndAlso lcBrokScheme.Rows.Count > 0 Then lousrekycsegment.lebrokscheme.EditValue = lcBrokScheme.Rows(0).Item("ACTIONTYPE").ToString
            lcSql = ""
            lcSql = m_clsRekycdetails.showsegmentdetails(2, mncommonclientnumber, cinputpan,
                                                         mnChnagerequestid, mcfirmnumber, gOperationMode)
            dtSegementActive = DBHelper.GetDatatable(lcSql, gcUserId, gcServerName, gcLogDbConn(0), lcservername, gOperationMode)
            If dtSegementActive IsNot Nothing Then
                lousrekycsegment.grConSegmentActivate.DataSource = dtSegementActive
            End If
            lcSql = ""
            lcSql = m_clsRekycdetails.showsegmentdetails(3, mncommonclientnumber, cinputpan,
                                                         mnChnagerequestid, mcfirmnumber, gOperationMode)
            dtSegmentdeact = DBHelper.GetDatatable(lcSql, gcUserId, gcServerName, gcLogDbConn(0), lcservername, gOperationMode)
            If dtSegmentdeact IsNot Nothing Then lousrekycsegment.grConSegmentDeActivate.DataSource = dtSegmentdeact

        Catch ex As Exception
            CCMStrackcatch(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only when stroption is "C". It opens the shared connection if asked to open and it is
    ''' closed, or closes it if asked to close and it is open. It has no return value, so it returns
    ''' Nothing.
    ''' </summary>
    Public Function checkconnection(lbconnopen As Boolean, stroption As String)
        If stroption = "C" Then
            If lbconnopen = True Then
                If oCCMcon.gcConn.State = ConnectionState.Closed Then
                    oCCMcon.gcConn.Open()
                End If
            End If
            If lbconnopen = False Then
                If oCCMcon.gcConn.State = ConnectionState.Open Then
                    oCCMcon.gcConn.Close()
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Marks the form as closing and resets the image index before the form disposes and closes
    ''' itself.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        mnCurrentPageIndex = 0
        mbolclose = True
        System.GC.Collect()
        System.GC.SuppressFinalize(Me)
        Dispose(True)
        MyBase.Close()
    End Sub
    ''' <summary>
    ''' With 3 rows and a fresh form, the first click moves the index from 0 to 1 and shows row 1,
    ''' and the index becomes 2. The next click shows row 2 and wraps the index to 0. The click
    ''' after that shows row 0. With one row or none, clicking does nothing.
    ''' </summary>
    Private Sub cmdNextImage_Click(sender As Object, e As EventArgs) Handles cmdNextImage.Click
        If (mDtImage.Rows.Count > 1) Then
            If mlbRotated = False Then
                mnCurrentPageIndex = mnCurrentPageIndex + 1
            End If
            If mnCurrentPageIndex < mDtImage.Rows.Count Then
                mlbRotated = True
                Dim lcBytefile As Byte()
                Dim ofilestream As MemoryStream
                lcBytefile = mDtImage.Rows(mnCurrentPageIndex).Item("IMAGE")
                ' The stream stays open because GDI+ needs the source stream for as long as the
                ' image it loaded is in use.
                ofilestream = New MemoryStream(lcBytefile)
                Dim loOldImage As Drawing.Image = PctImage.Image
                PctImage.Image = Image.FromStream(ofilestream)
                ' The old image is disposed only after the new one is assigned, so the control
                ' never holds a disposed image.
                If loOldImage IsNot Nothing Then loOldImage.Dispose()
                If mnCurrentPageIndex = mDtImage.Rows.Count - 1 Then
                    mnCurrentPageIndex = 0
                Else
                    mnCurrentPageIndex = mnCurrentPageIndex + 1
                End If
            End If
        End If

    End Sub

    Private Sub ZoomTrackBarControl1_ValueChanged(sender As Object, e As EventArgs) Handles ZoomTrackBarControl1.ValueChanged
        ' A trackbar value of 5 gives 50 percent zoom.
        PctImage.Properties.ZoomPercent = (ZoomTrackBarControl1.Value * 10)
    End Sub
    ''' <summary>
    ''' Calls on e are late-bound. A known editor is matched by its exact type name, so a subclass
    ''' of these editors does not match. It is searched for child controls instead. Data objects are
    ''' skipped before the recursion through the Controls collections. An object without Controls
    ''' raises an error that is reported here and stops only that branch.
    ''' </summary>
    Public Sub LD_ReadOnly_ekyc(ByVal e As Object, ByVal p_ReadOnly As Boolean)
        Try
            If e.GetType.FullName = "DevExpress.XtraEditors.TextEdit" Then
                e.TabStop = Not p_ReadOnly
                e.Properties.Readonly = p_ReadOnly
                Exit Sub
            End If
            If e.GetType.FullName = "DevExpress.XtraEditors.MemoEdit" Then
                e.TabStop = Not p_ReadOnly
                e.Properties.Readonly = p_ReadOnly
                Exit Sub
            End If
            If e.GetType.FullName = "DevExpress.XtraEditors.ComboBoxEdit" Then
                e.TabStop = Not p_ReadOnly
                e.Properties.Readonly = p_ReadOnly
                Exit Sub
            End If
            If e.GetType.FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                e.TabStop = Not p_ReadOnly
                e.Properties.Readonly = p_ReadOnly
                Exit Sub
            End If
            If e.GetType.FullName = "DevExpress.XtraEditors.DateEdit" Then
                e.TabStop = Not p_ReadOnly
                e.Properties.Readonly = p_ReadOnly
                Exit Sub
            End If
            If TypeOf e Is DataTable Or TypeOf e Is DataSet Or TypeOf e Is DataRow Then Exit Sub
            For Each lc In e.Controls
                LD_ReadOnly_ekyc(lc, p_ReadOnly)
            Next lc
        Catch ex As Exception
            CCMStrackcatch(ex, Me)
        End Try
    End Sub

    Private Sub CmdRotate_Click(sender As Object, e As EventArgs) Handles cmdRotate.Click
        Dim oImage As Drawing.Image
        Try
            oImage = PctImage.Image
            Select Case True
                Case oImage Is Nothing
                Case Else
                    ' Rotates the current image in place by 90 degrees. Assigning it back makes
                    ' the control show the change. With no image loaded, nothing happens.
                    oImage.RotateFlip(Drawing.RotateFlipType.Rotate90FlipNone)
                    PctImage.Image = oImage
            End Select
        Catch ex As Exception
            CCMStrackcatch(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' In operation mode 1, the query gets a local-only marker and a random token. It is logged,
    ''' then encrypted before it is run. If no row comes back, the result is an empty string. If an
    ''' error is caught, the function falls through and returns Nothing, which is the case
    ''' CmdApprove_Click checks for.
    ''' </summary>
    Private Function get_requestsequence() As String
        Try
            Dim lcSql As String = "SELECT REQUESTSEQ.NEXTVAL FROM DUAL"
            If gOperationMode = 1 Then
                gcRandomToken = CStr(Rnd())
                lcSql = lcSql & " %ONLYLOCAL" & gcRandomToken
                Logger.WriteLog(LogCategory.Debug, NameOf(get_requestsequence) & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<SQL_PASSPHRASE>")
            End If

            Dim lotable As DataTable = GetLocalDatatable(lcSql, gOperationMode)
            If lotable IsNot Nothing Then
                If lotable.Rows.Count > 0 Then
                    Return CStr(GetDbValue(Of String)(lotable.Rows(0).Item(0)))
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            CCMStrackcatch(ex, Me)
        End Try
    End Function
    Private Sub CmdApprove_Click(sender As Object, e As EventArgs) Handles CmdApprove.Click
        Try
            ' With 3 visible segments, an index of 1 or 2 blocks approval. An index of 0 or 3 lets
            ' it go ahead.
            If mnCurrentsegindex >= 1 And mnCurrentsegindex <> mnVisiblesegcount Then
                ShowMessage("Please edit the rest of the segment and hit approve button", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Exit Sub
            End If
            Dim lastropt = ShowMessage("Are you sure want to update the member details?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
            ' Any dialog result other than Yes or No also ends the click without doing anything.
            If lastropt = Windows.Forms.DialogResult.Yes Then
                ' The button stays disabled and the wait panel stays shown until the reply is
                ' handled, so a second click cannot send the request twice.
                CmdApprove.Enabled = False
                Dim loPreCon As Object
                If mlbIsekycProcess = True Then
                    loPreCon = connect_clock()
                End If
                WaitForm.Instance("IsPanelTransparent", Nothing) = True
                Dim lcReqSeq As String = get_requestsequence()
                If lcReqSeq Is Nothing Then
                    CmdApprove.Enabled = True
                    WaitForm.Instance("IsPanelTransparent", Nothing) = False
                    Exit Sub
                End If
                Dim loAppInput As New ArrayList
                With loAppInput
                    ' The first two entries come before the key=value pairs that the procedure
                    ' receives.
                    .Add("D")
                    .Add("^")
                    .Add("REQUESTSEQ=" & mnChnagerequestid)
                    .Add("CUSTOMERNUMBER=" & mncommonclientnumber)
                    .Add("FIRMNUMBER=" & mcfirmnumber)
                    .Add("NEWPAN=" & cinputpan)
                    .Add("FATHNAME=" & gcUserId)
                    .Add("ISTEMP=" & "TRUE")
                    ' The next sequence value travels under the DOB key. If the lookup returns no
                    ' row, this becomes "DOB=" with nothing after it.
                    .Add("DOB=" & lcReqSeq)
                    .Add("INCOMEGROUP=" & cIncomeGroup)
                    .Add("OCCUCODE=" & cOccupationCode)
                End With
                Dim lcSQL = "SP_BTABREKYCDETAILSAPPROVAL"
                Dim loRes As Object = DBHelper.GetSingleResult(lcSQL, loAppInput, gcUserId, gcServerName, gcLogDbConn(0), 1)
                ' A reply starting with "OK" or "EX" must contain "^" so that lcToken(1) exists.
                ' For any other reply, lcToken(0) is the text before the first "^", or the whole
                ' reply.
                Dim lcToken() As String = Split(loRes, "^")
                If loRes.Substring(0, 2) = "OK" Then
                    ShowMessage(lcToken(1), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                ElseIf loRes.Substring(0, 2) = "EX" Then
                    ' The alert and SMS go to the new email and mobile only when the matching
                    ' change flag is set. Otherwise they use the values already on the form.
                    If mlbIsEmailChanged = True Then
                        mcNewEmail = lousrEkycEmail.ctxtNewEmail.Text.ToString.Trim
                    Else
                        mcNewEmail = ctxtemail.Text.ToString.Trim
                    End If
                    If mlbIsMobileChanged = True Then
                        mcNewMobile = lousrEkycMobile.ctxtNewMobile.Text.ToString.Trim
                    Else
                        mcNewMobile = ctxtMobile.Text.ToString.Trim
                    End If
                    Dim lcremarks As String = get_Alertremarks("eko.email")
                    call_ziAlertlog("", lcremarks)
                    call_ziAlertminimal()
                    Dim lcSMS As String = get_Alertremarks("kamsing.newclientbindmobile")
                    ' The SMS goes to the mobile number chosen just above.
                    SendSMS(lcSMS, mcNewMobile)

                    ShowMessage(lcToken(1), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Else
                    ShowMessage(lcToken(0), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

                End If
                ' If anything above throws, the catch below does these two steps instead.
                CmdApprove.Enabled = True
                WaitForm.Instance("IsPanelTransparent", Nothing) = False
            ElseIf lastropt = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Catch ex As Exception
            CCMStrackcatch(ex, Me)
            CmdApprove.Enabled = True
            WaitForm.Instance("IsPanelTransparent", Nothing) = False
        End Try
    End Sub
#Region "REE-KYC-REJECTION-REASON"


    Private Sub CmdTRejecct_Click(sender As Object, e As EventArgs) Handles CmdTRejecct.Click
        ' Shows the rejection-reason tab and switches to it. The button is disabled, so the tab is
        ' only opened once from here.
        tbpagerejectiondt.PageVisible = True
        CmdTRejecct.Enabled = False
        XtraTabControl1.SelectedTabPage = tbpagerejectiondt
    End Sub

#End Region

End Class
