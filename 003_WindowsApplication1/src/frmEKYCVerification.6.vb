' Drives the reviewer's side of an eKYC application: rejecting sections with reasons, stepping
' through the uploaded document images, and sending the application for e-signing. Service calls
' go through the shared lonewekycdata object, each one placed between checkconnection(True) and
' checkconnection(False). E-signing opens the final PDF dialog, marks the form status, and then
' polls every two seconds through the timer until an application status comes back. Once it does,
' the signed PDF loads into the viewer and the Approve and E-sign buttons are enabled again.
' Option Compare Text makes every string "=" here case-insensitive, and the e-sign status check
' depends on that.
Option Compare Text
Imports System.ServiceModel
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Net.Http.Headers
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraSpreadsheet.Model
Imports newekyc
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.Logging
Imports CCMService.Entity.ErrorEntity
Partial Public Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Polling timer for the e-sign status, started by cmdEsign_Click and stopped by
    ''' getesignstatus, cmdExit_Click or an e-sign error.
    ''' </summary>
    Dim ldclockingtimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Service object that every eKYC read and update in this class goes through.
    ''' </summary>
    Dim lonewekycdata As newekyc.newekycdata
    Dim lbexitflag As Boolean
    ''' <summary>
    ''' Document images, with description, Remarks and photo byte columns, cycled by
    ''' cmdNextImage_Click.
    ''' </summary>
    Dim ltimage As DataTable
    ''' <summary>
    ''' Index of the next image row to show.
    ''' </summary>
    Dim lint As Integer

    ''' <summary>
    ''' False until the first Next click, which skips past row 0 so the first click shows row 1.
    ''' </summary>
    Dim lbchkuploadimage As Boolean
    ''' <summary>
    ''' CRLF-separated reasons from the last Reject click, stored through UpdateRejectionDetails.
    ''' </summary>
    Dim lcrejectreason As String

    Private Sub CmdTRejecct_Click(sender As Object, e As EventArgs) Handles CmdTRejecct.Click
        Dim lcrejectreason3 As String = ""
        ' The button caption picks the mode: "Reject" submits the reasons, and any other caption
        ' only resets the caption and unlocks the four reject panels.
        If CmdTRejecct.Text = "Reject" Then
            lcrejectreason = ""
            If lousrAcEkyckYCcheck.chkRejectKyc.Checked = True Then
                ' Two strings are built from the ticked sections. For KYC reason "A" and Profile
                ' reason "B", lcrejectreason becomes "KYC-A" CRLF "Profile-B" CRLF for the
                ' database, and lcrejectreason3 becomes "KYC-AProfile-B" for CRM.
                lcrejectreason = lcrejectreason + "KYC-" + lousrAcEkyckYCcheck.moLocCombo.TxtEditReason.Text.Trim() + vbCrLf
                lcrejectreason3 = "KYC-" + lousrAcEkyckYCcheck.moLocCombo.TxtEditReason.Text.Trim()
            End If
            If lousrAcEkycProfile.chkRejectprofile.Checked = True Then
                lcrejectreason = lcrejectreason + "Profile-" + lousrAcEkycProfile.moLocCombo.TxtEditReason.Text.Trim() + vbCrLf
                lcrejectreason3 = lcrejectreason3 + "Profile-" + lousrAcEkycProfile.moLocCombo.TxtEditReason.Text.Trim()
            End If
            If lousrAcEkycOthers.chkRejectBankinome.Checked = True Then
                lcrejectreason = lcrejectreason + "Bank & Income Details-" + lousrAcEkycOthers.moLocCombo.TxtEditReason.Text.Trim() + vbCrLf
                lcrejectreason3 = lcrejectreason3 + "Bank & Income Details-" + lousrAcEkycOthers.moLocCombo.TxtEditReason.Text.Trim()
            End If
            If lousrAcEkycTradingSegment.chkRejectTrading.Checked = True Then
                lcrejectreason = lcrejectreason + "Trading Segment-" + lousrAcEkycTradingSegment.moLocCombo.TxtEditReason.Text.Trim() + vbCrLf
                lcrejectreason3 = lcrejectreason3 + "Trading Segment-" + lousrAcEkycTradingSegment.moLocCombo.TxtEditReason.Text.Trim()
            End If

            checkconnection(True)
            Dim response As String = lonewekycdata.UpdateRejectionDetails(oCCMcon, 2, mcformcode, lcrejectreason, True)
            checkconnection(False)
            ' In VB, comparing a String to Nothing with "=" is also true for an empty string, so
            ' an empty response takes this branch too.
            If response = Nothing Then
                Call XtraMessageBox.Show("No  CRM ID found for this Ekyc. Please try agin later.", xrmColors.XTraMessageBoxCaption)
            Else
                ' Only a response starting with "KA", matched case-insensitively, offers to
                ' forward the reasons to CRM.
                If response.Substring(0, 2) = "KA" Then
                    Dim lcSENDADDITIONALINFO As DialogResult = XtraMessageBox.Show("Do you want to send the reject reason to CRM?", xrmColors.XTraMessageBoxCaption, MessageBoxButtons.YesNo)
                    If lcSENDADDITIONALINFO = Windows.Forms.DialogResult.Yes Then
                        Dim lcspname As String = mcCRMeKYCApiUrl("7002")
                        ' The value from mcCRMeKYCApiUrl is put in front of the single-line reason
                        ' text before it is sent.
                        Call sendrejectcase("", lcspname + lcrejectreason3)
                    End If
                End If
            End If

            ' After a reject, e-sign and approval stay locked until getesignstatus enables them
            ' again.
            cmdEsign.Enabled = False
            CmdApprove.Enabled = False
        Else
            CmdTRejecct.Text = "Reject"
            lousrAcEkyckYCcheck.layoutcontrolgroupkyc.Enabled = True
            lousrAcEkyckYCcheck.ctxtRejectKycRemark.ReadOnly = False
            lousrAcEkyckYCcheck.chkRejectKyc.ReadOnly = False
            lousrAcEkycTradingSegment.GrpCtrlTrading.Enabled = True
            lousrAcEkycTradingSegment.ctxtRejectTradingRemark.ReadOnly = False
            lousrAcEkycTradingSegment.chkRejectTrading.ReadOnly = False
            lousrAcEkycOthers.GrpCtrlOtherReject.Enabled = True
            lousrAcEkycOthers.ctxtRejetBankRemark.ReadOnly = False
            lousrAcEkycOthers.chkRejectBankinome.ReadOnly = False
            lousrAcEkycProfile.GrpCtrlProfileReject.Enabled = True
            lousrAcEkycProfile.ctxtRejectRemarkProfile.ReadOnly = False
            lousrAcEkycProfile.chkRejectprofile.ReadOnly = False
        End If
    End Sub

    Private Sub lerejectreason_HandleCreated(sender As Object, e As EventArgs) Handles lerejectreason.HandleCreated

        Dim Wherecond As String = ""
        Dim serror As String = ""
        Try
            ' The lookup loads its rows and columns only once, when the handle is first created
            ' with no data source.
            If lerejectreason.Properties.DataSource Is Nothing Then
                Wherecond = " Where Origid ='REJ'   Order by displayorder"
' When READSQL_V2 is "Y", a comparison of 1 against a fresh Rnd() value is appended, logged, and
' the whole clause is passed through EncryptSql before the query runs.
SQL:            If xrm.READSQL_V2 = "Y" Then
                    xrm.gnDemChar = Rnd()
                    Wherecond &= " and 1= " & xrm.gnDemChar
                    Logger.WriteLog(LogCategory.Message, " Query here " & Wherecond)
                    Wherecond = CommonCryptoEngine.EncryptSql(Wherecond, "Mod=stFAMILY")
                    Logger.WriteLog(LogCategory.Message, " Query here " & Wherecond)
                End If


                With lerejectreason
                    .Properties.DataSource = oDataEngine.GetRecords_V2(Wherecond, xrm.ClientConstr, xrm.ClientDBType, xrm.CCMDBType(0), serror, Nothing).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The list never drops down by itself; typing autocompletes, and Space closes
                    ' the popup.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    ' The hidden "ord" column travels with each row, while "Role" is both shown
                    ' and stored as the value.
                    .Properties.Columns.Add(New LookUpColumnInfo("ord", 20, "ord"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Role", 60, "Role"))
                    .Properties.DisplayMember = "Role"
                    .Properties.ValueMember = "Role"
                    .Properties.Columns("ord").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            xrm.ShowException(ex, Nothing)

        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show(xrm.Trans("Do you really want to exit") & " ?", xrm.Trans("Exit") & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The timer is stopped before disposing, so no e-sign poll tick runs against a
                ' disposed form.
                ldclockingtimer.Stop()
                lbexitflag = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()
            End If
        Catch ex As Exception
            xrm.ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the settings row with Origid 'SS' and decrypts three of its columns into the shared
    ''' SQL server, user and password fields, each with its own key string.
    ''' </summary>
    Public Function ldconnectionstring()
        Try


            Dim serror As String = ""
            Dim lodt As New DataTable
            Dim lcwhere As String = ""

            lcwhere = " Where Origid ='SS' "

' The same optional Rnd() predicate and EncryptSql step as the reject-reason lookup; here the flag
' value is also passed on to GetRecords_V2.
SQL:        If xrm.READSQL_V2 = "Y" Then
                xrm.gnDemChar = Rnd()
                lcwhere &= " and 1= " & xrm.gnDemChar
                Logger.WriteLog(LogCategory.Message, " Query here " & lcwhere)
                lcwhere = CommonCryptoEngine.EncryptSql(lcwhere, "Mod=stFAMILY")
                Logger.WriteLog(LogCategory.Message, " Query here " & lcwhere)
            End If
            lodt = oDataEngine.GetRecords_V2(lcwhere, xrm.ClientConstr, xrm.ClientDBType, xrm.CCMDBType(0), serror, xrm.READSQL_V2)
            If (lodt IsNot Nothing) Then
                tcSqlsource = CryptingEngine.Decrypt(CStr(lodt.Rows(0)("numberpart")), "numberParts")
                tcSqluser = CryptingEngine.Decrypt(CStr(lodt.Rows(0)("Alpha1")), "Alpha1")
                tcSQlpassword = CryptingEngine.Decrypt(CStr(lodt.Rows(0)("NumberPart1")), "NumberPart1")

            End If
            lodt = Nothing


        Catch ex As Exception
            xrm.ShowException(ex, Nothing)
        End Try
    End Function

    Private Sub cmdNextImage_Click(sender As Object, e As EventArgs) Handles cmdNextImage.Click


        ' With 0 or 1 image there is nothing to step through, so the click does nothing.
        If ltimage.Rows.Count > 1 Then
            If lbchkuploadimage = False Then
                lint = lint + 1
            End If

            ' Trace with 3 rows, starting from lint 0: the first click shows row 1 and sets lint
            ' to 2, the next shows row 2 and wraps lint to 0, then row 0 is shown, and so on.
            If lint < ltimage.Rows.Count Then
                lbchkuploadimage = True

                Dim lmstream As New MemoryStream
                ctxtDocDescription.Text = ltimage.Rows(lint)("description").ToString.Trim() & "-" & ltimage.Rows(lint)("Remarks").ToString.Trim()
                Dim myData As Byte() = ltimage.Rows(lint)("photo")
                ' The stream is left open because GDI+ can read from it for as long as the Image
                ' lives.
                lmstream = New MemoryStream(myData)
                Dim lmoldimage As Image = PctImage.Image
                PctImage.Image = Image.FromStream(lmstream)
                ' The previous picture is disposed only after the new one is assigned, which frees
                ' its GDI handle without the control ever holding a disposed image.
                If lmoldimage IsNot Nothing Then lmoldimage.Dispose()

                If lint = ltimage.Rows.Count - 1 Then
                    lint = 0
                Else
                    lint = lint + 1
                End If
            End If
        End If
    End Sub

    Private Sub cmdEsign_Click(sender As Object, e As EventArgs) Handles cmdEsign.Click
        Try
            Dim lcres As String = ""
            Dim lalframe As New frmEkycFinalpdf
            lalframe.p_formcode = mcformcode
            lalframe.StartPosition = FormStartPosition.CenterParent
            ' The dialog result is not checked; the status update and polling run however the PDF
            ' dialog is closed.
            Dim loresult As DialogResult = lalframe.ShowDialog(Me)
            cmdEsign.Enabled = False

            checkconnection(True)
            lcres = lonewekycdata.Updateformstatus(oCCMcon, 2, mcformcode, "6", xrm.trnsfCode)
            checkconnection(False)

            ldclockingtimer.Interval = 2000

            ' Removing the handler before adding it keeps a single Tick subscription across
            ' repeated e-sign clicks.
            RemoveHandler ldclockingtimer.Tick, AddressOf LoadDetailsTimer
            AddHandler ldclockingtimer.Tick, AddressOf LoadDetailsTimer

            ldclockingtimer.Start()



        Catch ex As Exception
            xrm.ShowException(ex, Nothing)
            ldclockingtimer.Stop()
        End Try
    End Sub
    ''' <summary>
    ''' Runs each time the timer ticks, every 2000 ms.
    ''' </summary>
    Private Sub LoadDetailsTimer(sender As Object, e As EventArgs)
        getesignstatus()
    End Sub
    Public Sub getesignstatus()
        Dim ls20birth As String = ""
        Dim ldeKYCdt As New DataTable
        Dim lDS As New DataSet
        Dim loekycDT As New DataTable
        Dim esigndatabase As String = String.Empty
        Dim memStream As New MemoryStream

        checkconnection(True)
        ' The first returned row's Applstatus is shown. An empty status keeps the timer running,
        ' so polling continues until some status appears.
        ldeKYCdt = lonewekycdata.getEkycloginDetails(oCCMcon, 2, 1, "", "BASE", mcformcode.Trim, "", "", "", "", "", xrm.trnsfCode)
        checkconnection(False)
        If ldeKYCdt IsNot Nothing Then
            If ldeKYCdt.Rows.Count > 0 Then
                ctxtEsignstatus.Text = ldeKYCdt.Rows(0)("Applstatus").ToString.Trim
            End If
        End If
        If ctxtEsignstatus.Text.Trim <> "" Then
            ldclockingtimer.Stop()
            ' ToUpper yields "APPROVED", which still equals "Approved" only because Option Compare
            ' Text makes the comparison case-insensitive.
            If ctxtEsignstatus.Text.Trim.ToUpper = "Approved" Then
                checkconnection(True)
                lDS = lonewekycdata.getEkycData(oCCMcon, 2, 4, "", "", mcformcode, xrm.trnsfCode)
                checkconnection(False)
                If lDS IsNot Nothing Then
                    If lDS.Tables(0).Rows.Count > 0 Then
                        loekycDT = lDS.Tables(0)
                        ' From the type 4 eKYC data, rows whose applstatus is not 'approved' are
                        ' kept, and the first one's photo bytes are loaded as the PDF.
                        Dim lrows As DataRow() = loekycDT.Select("applstatus<>'approved'")
                        ' CopyToDataTable throws when given no rows, so an empty schema clone
                        ' stands in for that case.
                        Dim dt1 As DataTable = If(lrows.Length > 0, lrows.CopyToDataTable(), loekycDT.Clone())
                        If dt1.Rows.Count > 0 Then
                            If Not IsDBNull(dt1.Rows(0)("photo")) Then
                                Dim myData As Byte() = dt1.Rows(0)("photo")
                                memStream = New MemoryStream(myData)
                                PdfViewer1.LoadDocument(memStream)
                                ctxtpdfdesc.Text = dt1.Rows(0)("description").ToString.Trim()
                            End If
                        End If

                    End If
                End If
            End If
            ' The buttons come back for any non-empty status, not only for Approved.
            CmdApprove.Enabled = True
            cmdEsign.Enabled = True
        End If
    End Sub


End Class
