' Shows a live admin view of eKYC login activity: a two-second WinForms timer calls FillGrid,
' which checks the CCM connection and then runs three queries for detail rows, the failed/fake
' count and the successful count. Every query goes through objEkycData with the shared objCliole
' connection, which KeepFlgExpcp opens before and closes after each call. The firm lookup leFirm
' is filled once when its handle is created, and its selected value, or its "Fake" null text,
' filters all three queries. Grid cells are coloured by column caption in oncustomdrawcell. Option
' Compare Text makes every = and <> string test here case-insensitive, so "fake" matches "Fake".
Option Compare Text
#Region "Imports"
Imports clientlevel
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.LineLayout
Imports System.Threading

Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
#End Region
Public Class frmEkycAdminpanel
    ''' <summary>
    ''' Shared connection holder: FillGrid checks it on every tick, the eKYC queries receive it, and
    ''' KeepFlgExpcp opens and closes its gcConn.
    ''' </summary>
    Dim objCliole As New clientlevel.Cliole
    Dim maxPaginatechangeBorderColor As String = ""

#Region "Timer"
    ''' <summary>
    ''' Drives the refresh; each Tick reloads the whole grid and the counters, and the Start and
    ''' Stop buttons only toggle it.
    ''' </summary>
    Dim t As New Windows.Forms.Timer
#End Region

    Dim objEkycData As New newekyc.newekycdata

#Region "Form Load"
    Private Sub frmEkycAdminpanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Opens the CCM connection once at load and keeps the returned status string; the first
        ' grid load waits for the first tick, two seconds later.
        maxPaginatechangeBorderColor = objCliole.CCMInitconnection(APPConn.CCMServer(0), APPConn.Username, APPConn.Password)
        t.Interval = 2000
        AddHandler t.Tick, AddressOf t_Tick
        t.Start()
    End Sub
    Private Sub t_Tick(sender As Object, e As EventArgs)
        FillGrid()
    End Sub
#End Region

#Region "FileGrid"
    Private Sub FillGrid()
        Dim strConnResult As String = objCliole.CCMInitconnection(APPConn.CCMServer(0), APPConn.Username, APPConn.Password)
        ' A status beginning with "00" means connected; the string needs at least two characters
        ' or Substring throws.
        If strConnResult.Substring(0, 2) <> "00" Then
            ' Stopping first keeps further ticks from raising more message boxes while this modal
            ' box waits; the timer restarts once it is dismissed.
            t.Stop()
            Dim msgResult As MsgBoxResult = MsgBox("Unable to connect to the CCM server.", vbOKOnly)
            t.Start()
        Else
            Dim dtmain As New DataTable
            ' Opens gcConn if it is closed; the Finally below closes it again even when the query
            ' throws.
            Dim op As Object = KeepFlgExpcp(True, NotSendString) ''to keep the application's flag
            Try
            ' Loads the detail rows. When the firm box shows the "Fake" null text, "Fake" is sent
            ' as the firm, and EditValue is not read then.
            dtmain = objEkycData.getEkycloginDetails(objCliole,
                                         2,
                                         1,
                                         "",
                                         "Login Details",
                                         "",
                                         "",
                                         "",
                                         "",
                                         "",
                                         If(leFirm.Text = "Fake", "Fake", leFirm.EditValue.ToString.Trim),
                                         "N")
            Finally

            Dim jk As Object = KeepFlgExpcp(False, NotSendString) ''to keep the application's flag
            End Try

            ' Rebinding on each tick replaces the previous rows; the login total is the row count
            ' of the detail table.
            GrConMain.DataSource = dtmain
            ctxttotalloginclient.Text = dtmain.Rows.Count
            ' Removing before adding keeps exactly one CustomDrawCell subscription, although this
            ' runs on every tick.
            RemoveHandler GrVwMain.CustomDrawCell, AddressOf CustomDrawCell
            AddHandler GrVwMain.CustomDrawCell, AddressOf CustomDrawCell

            ' Captions are reapplied after each rebind and assume the query returns these field
            ' names; oncustomdrawcell picks its colour rules by these captions, so renaming one
            ' changes the colouring.
            GrVwMain.Columns("eKYCID").Caption = "eKYC ID"
            GrVwMain.Columns("CLINTID").Caption = "Client ID"
            GrVwMain.Columns("ActionTime").Caption = "Action Time"
            GrVwMain.Columns("CLNT_NSDL_ID").Caption = "Client ID / BenID"
            GrVwMain.Columns("CLNT_NAME").Caption = "Client Name"
            GrVwMain.Columns("CLINT_STAT").Caption = "Client Status"
            GrVwMain.Columns("Last_Remark").Caption = "Remark"
            GrVwMain.Columns("EKYC_STATUS").Caption = "eKYC Status"

            GrVwMain.Columns("LoginFlag").Caption = "Login Flag"
            GrVwMain.Columns("LoginTime").Caption = "Login Time"
            GrVwMain.Columns("LodingFlag").Caption = "Loading Flag"
            GrVwMain.Columns("LoadingTime").Caption = "Loading Time"


            GrVwMain.Columns("Success_Failure").Caption = "Status"
            GrVwMain.Columns("CSActive").Caption = "CS Active"
            GrVwMain.Columns("KARAY_STS").Caption = "KYC Verification"
            GrVwMain.Columns("ActionBy").Caption = "Action By"
            GrVwMain.Columns("eKYCProvider").Caption = "eKYC Provider"


            ' The column stays bound but hidden.
            GrVwMain.Columns("KARAY_STS").Visible = False

            Dim dt As DataTable
            dt = New DataTable
            Dim popy As Object = KeepFlgExpcp(True, NotSendString) ''to keep the application's flag
            Try
            ' The count queries send "Fake" as the firm, as the grid does, when the firm box shows
            ' the "Fake" null text.
            dt = objEkycData.getEkycloginDetails(objCliole,
                                     2,
                                     2,
                                     "",
                                     "Total Failed/Fake",
                                     "",
                                     "",
                                     "",
                                     "",
                                     "",
                                     If(leFirm.Text = "Fake", "Fake", leFirm.EditValue.ToString),
                                     "N")
            Finally
            Dim opl As Object = KeepFlgExpcp(False, NotSendString) ''to keep the application's flag
            End Try

            ' The count query must return at least one row; the first cell of the first row holds
            ' the total failed/fake count.
            ctxtTotalPendingClient.Text = dt.Rows(0).Item(0).ToString.Trim


            Dim dt1 As DataTable
            dt1 = New DataTable
            KeepFlgExpcp(True, NotSendString) ''to keep the application's flag
            Try
            ' Same call as the failed/fake count but with the "Total Sucessfull" mode; unlike the
            ' grid query, neither count call trims EditValue.
            dt1 = objEkycData.getEkycloginDetails(objCliole,
                                      2,
                                      2,
                                      "",
                                      "Total Sucessfull",
                                      "",
                                      "",
                                      "",
                                      "",
                                      "",
                                      If(leFirm.Text = "Fake", "Fake", leFirm.EditValue.ToString),
                                      "N")
            Finally
            KeepFlgExpcp(False, NotSendString) ''to keep the application's flag
            End Try
            ' Like the failed/fake count, this reads row 0, column 0, so an empty result table
            ' throws here.
            ctxtTotalSucessClient.Text = dt1.Rows(0).Item(0).ToString.Trim
        End If
    End Sub

#End Region
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        t.Start()
    End Sub

    Private Sub CmdStop_Click(sender As Object, e As EventArgs) Handles CmdStop.Click
        t.Stop()
    End Sub

    Public Sub CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Try
            ' Negative handles belong to non-data rows such as group rows, which have no cell
            ' values to test.
            If e.RowHandle > -1 Then
                oncustomdrawcell(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), e)
            End If
        Catch ex As Exception
            APPConn.ErrHand(ex, Nothing)
        End Try
    End Sub

#Region "Keep The Application Flag"
    ''' <summary>
    ''' Opens gcConn when bln is True and it is closed, closes it when bln is False and it is open,
    ''' and does nothing unless rtn equals NotSendString; no return value is set, so callers receive
    ''' Nothing.
    ''' </summary>
    Private Function KeepFlgExpcp(ByVal bln As Boolean, ByVal rtn As String)
        If rtn = NotSendString Then
            If bln = True Then
                If Not objCliole.gcConn Is Nothing Then
                    If objCliole.gcConn.State = ConnectionState.Closed Then
                        objCliole.gcConn.Open()
                    End If
                End If
            End If
            If bln = False Then
                If Not objCliole.gcConn Is Nothing Then
                    If objCliole.gcConn.State = ConnectionState.Open Then
                        objCliole.gcConn.Close()
                    End If
                End If
            End If
        End If
    End Function
#End Region

#Region "CustomDrawCell"
    Public Sub oncustomdrawcell(ByVal gridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Try

            ' The column position is used both to find the caption and to read the neighbouring
            ' column to its left.
            Dim vi As Integer = e.Column.VisibleIndex 'visible index of the drawn column
            Dim iFlg As String = ""
            Dim iCaption As String = ""
            Dim bc As String = ""


            ' The caption is read from the Columns collection at position vi, which is the one the
            ' preceding-column value bc is also taken from.
            iCaption = GrVwMain.Columns(vi).Caption

            ' The first column has no left neighbour, so bc stays empty and the red rule below
            ' cannot fire for it.
            If vi > 0 Then
                ' A DBNull cell gives an empty string through ToString, so null and blank values
                ' are treated alike.
                bc = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(vi - 1)).ToString.Trim
            End If

            ' Rules: a non-empty cell turns yellow; for the flag, time and status columns an empty
            ' cell turns red when the column to its left is non-empty, for example Login Flag
            ' empty after a non-empty eKYC Status is red; if both are empty the default look
            ' stays.
            Select Case iCaption
                ' Remark has only the yellow rule; an empty remark is never marked red.
                Case "Remark"
                    iFlg = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(vi)).ToString.Trim
                    If iFlg <> "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                        Exit Select
                    End If
                ' The red case flags a step left blank after an earlier column was filled.
                Case "eKYC Status"
                    iFlg = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(vi)).ToString.Trim
                    If iFlg <> "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                        Exit Select
                    Else
                        If bc <> "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                            Exit Select
                        End If
                    End If

                Case "Login Flag"
                    iFlg = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(vi)).ToString.Trim
                    If iFlg <> "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                        Exit Select
                    Else
                        If bc <> "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                            Exit Select
                        End If
                    End If

                Case "Login Time"
                    iFlg = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(vi)).ToString.Trim
                    If iFlg <> "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                        Exit Select
                    Else
                        If bc <> "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                            Exit Select
                        End If
                    End If
                Case "Loading Flag"
                    iFlg = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(vi)).ToString.Trim
                    If iFlg <> "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                        Exit Select
                    Else
                        If bc <> "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                            Exit Select
                        End If
                    End If
                Case "Loading Time"
                    iFlg = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(vi)).ToString.Trim
                    If iFlg <> "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                        Exit Select
                    Else
                        If bc <> "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                            Exit Select
                        End If
                    End If

            End Select
        Catch ex As Exception
            APPConn.ErrHand(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "User Exit"
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            ' Only a Yes answer closes the form; any other answer leaves it open and the timer
            ' running.
            If XtraMessageBox.Show("Do You Want To Close?", "eKYC ADMIN PANEL - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ''User Exit
                Select Case True
                    Case Else
                        ' The single Case Else always runs: it re-enables the main-menu entry,
                        ' then stops the timer so no tick refreshes a closing form.
                        frmMain.mnuAdminEkyc.Enabled = True
                        t.Stop()
                        Me.Close()
                End Select
            End If
        Catch ex As Exception
            APPConn.ErrHand(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub GrConMain_Click(sender As Object, e As EventArgs) Handles GrConMain.Click

    End Sub

    Private Sub ctxtTotalSucessClient_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtTotalSucessClient.EditValueChanged

    End Sub

    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Try
            Me.leFirm.Visible = True
            Dim strCallFirm = ""
            Dim strBuildString = ""
            With leFirm
                ' HandleCreated can fire again if the handle is recreated; this check loads the
                ' firm list only once.
                If .Properties.DataSource Is Nothing Then

                    ' The aliases are swapped on purpose for the lookup setup below: [Firm Name]
                    ' holds the firm ID and [Firm_ID] holds the firm name.
                    strCallFirm += "select distinct Firm_ID as [Firm Name],firm_name as [Firm_ID] from NSE_EXCH..FIRM_MASTER with(nolock)"
                    ' Lists only activated firms with a non-empty EncrpytionValue and a DelFlg
                    ' other than D, R or C.
                    strCallFirm += " where isnull(EncrpytionValue,'')<>'' and  ltrim(rtrim(DelFlg)) not in ('D','R','C') AND ACTIVATED='Y'"
                    strCallFirm += " order by 1"
                    If APPConn.CCMServicesId = "Y" Then
                        ' When CCM services are on, four random bytes produce a number that is
                        ' appended as a SQL comment, so the query text changes from call to call;
                        ' the query is logged, encrypted and logged again.
                        Dim rndBytes(3) As Byte
                        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                            rng.GetBytes(rndBytes)
                        End Using
                        ' The top 24 bits are divided by 2^24, giving a value in [0, 1): bytes
                        ' read as 0x80000000 shift to 8388608, and 8388608 / 16777216 gives 0.5;
                        ' the value is also kept in APPConn.strRandNo.
                        APPConn.strRandNo = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0))
                        strCallFirm = strCallFirm & " --" & APPConn.strRandNo
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & strCallFirm)
                        strCallFirm = CCMService.Common.CommonCryptoEngine.EncryptSql(strCallFirm, "<SQL_ENCRYPTION_KEY>")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query : " & strCallFirm)
                    End If

                    ' The query runs through RecordSet_Multiple_Source with the same server and
                    ' credentials, and the lookup binds to the result's DefaultView.
                    .Properties.DataSource = RecordSet_Multiple_Source(strCallFirm,
                                                                       APPConn.Username,
                                                                       APPConn.Password,
                                                                       APPConn.CCMServer(0),
                                                                       strBuildString,
                                                                       APPConn.CCMServicesId).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' With no selection the box shows "Fake", and FillGrid then sends "Fake" as
                    ' the firm instead of reading EditValue.
                    .Properties.NullText = "Fake"

                    ' The visible column shows the field aliased [Firm_ID] (the firm name) under
                    ' the caption "Firm Name".
                    Dim Firm_Code As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Firm_ID", 20, "Firm Name"))
                    Dim Firm_Name As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Firm Name", 10, "Firm_ID"))
                    ' Users see firm names, while EditValue, which FillGrid sends, is the firm ID
                    ' from the [Firm Name] field.
                    .Properties.DisplayMember = "Firm_ID"
                    .Properties.ValueMember = "Firm Name"
                    ' Hides the ID column by field name, leaving only names in the popup.
                    .Properties.Columns("Firm Name").Visible = False
                End If
            End With
            ' Selects the first firm so ticks query a real firm rather than the "Fake" null text;
            ' this also runs on later handle creations, resetting the choice.
            leFirm.ItemIndex = 0
        Catch ex As Exception
            APPConn.ErrHand(ex, Nothing)
        End Try
    End Sub
End Class
