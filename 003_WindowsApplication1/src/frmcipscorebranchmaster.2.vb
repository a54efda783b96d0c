' Shows branch scoring master records in a read-only view. On load it builds the toolbar, fetches
' the record list into the shared table dt and binds it to DNFillDisplay. If that list has rows,
' it loads the first row's detail into the lookups and score checkboxes, then calls DNBind. Option
' Compare Text makes every string = and <> comparison below case-insensitive, including toolbar
' captions, the status prefix and checkbox flags.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports DevExpress.Data.IO
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraReports.UI
Partial Public Class frmcipscorebranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private objToolbar As LDToolBar
    ''' <summary>
    ''' Holds the record list; getCipscorebranchmaster fills it and Load reads its first row, so the
    ''' fetch must run first.
    ''' </summary>
    Private dt As DataTable
    Private objComment As LDcommonFunctions
    ''' <summary>
    ''' Gate for FormClosing; while False, every close attempt is cancelled.
    ''' </summary>
    Private ClosePage As Boolean
    Private cTrx As String
    Private objClient As TORVEDOR.clsCompanySpecificMaster

    Private Event AddRecord As AddRecordEventHandler
    Private Event EditRecord As EditRecordEventHandler
    Private Event CloseForm As CloseFormEventHandler
    Private Event DeleteRecord As DeleteRecordEventHandler
    Private Event SaveRecord As SaveRecordEventHandler
    Private Event CancelRecord As CancelRecordEventHandler
    Private Event PostRecord As PostRecordEventHandler
    Private Event PrintRecord As PrintRecordEventHandler

#Region "Events"

    ''' <summary>
    ''' Cancels any close request unless ClosePage has been set to True, so closing goes through the
    ''' CloseForm path rather than the window frame.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ClosePage = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmcipscorebranchmaster_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Escape arrives as character 27, so the key char is compared with Chr(Keys.Escape).
        If e.KeyChar = Chr(Keys.Escape) Then
            cTrx = getTrx(68896)
            RaiseEvent CloseForm()
        End If
    End Sub

    Private Sub frmcipscorebranchmaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The close button is disabled here, so the keyboard and the toolbar are the ways out.
        objComment.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim Buttons As New ArrayList
            With Buttons
                .Add(getTrx(1331368))
                .Add(getTrx(1331381))
                .Add(getTrx(1331417))
                .Add(getTrx(1331436))
                .Add(getTrx(1897656))
                .Add(getTrx(1331483))
                .Add(getTrx(1331502))
            End With
            objToolbar.LD_ToolBar(Me, brMainMenu, Bar2, Buttons)

            getCipscorebranchmaster()
            ' With an empty list no detail is fetched and DNBind is skipped, so the editors keep
            ' their designer defaults.
            If dt.Rows.Count > 0 Then
                ' Columns 0 and 1 of the first row are passed as the branch type and destination
                ' branch type keys.
                getCipscorebranchmasterDetail(dt.Rows(0).Item(0).ToString, dt.Rows(0).Item(1).ToString)
                DNBind()
            End If

            ' After editing is switched off, every toolbar item is enabled except the one whose
            ' caption matches getTrx(71280).
            objComment.LD_EnableChange(Me, False)
            For Each IBn As Object In brMainMenu.Items
                If IBn.Caption = getTrx(71280) Then
                    IBn.Enabled = False
                Else
                    IBn.Enabled = True
                End If
            Next

            WaitForm.Instance(getTrx(1213146), Nothing) = False
        Catch ex As Exception
            handleError(ex, Me)
        End Try
    End Sub


#End Region

#Region "Functions"
    Private Sub getCipscorebranchmaster()
        Try
            Dim cKey As String = ""
            ' Mode 1 with empty keys asks the service for the whole list of the current company.
            Dim strXML As String = objClient.getCipscorebranchmaster(LD_USER, 1, "", "", compcode)
            dt = LD_FromXML(strXML, ldprikey, ldVARRAY, ldVTYPE(0), cKey, compcode)
            DNFillDisplay.DataSource = dt.DefaultView
        Catch ex As Exception
            handleError(ex, Me)
        End Try
    End Sub

    Private Sub getCipscorebranchmasterDetail(ByVal branchtype As String, ByVal destbranchtype As String)
        Try
            Dim strXML As String = ""
            Dim cMsg As String = ""
            ' In VB a string compared with Nothing also matches "", so an empty key exits too.
            If branchtype = Nothing Then Exit Sub
            ' Mode 2 with both keys asks for the single matching record.
            strXML = objClient.getCipscorebranchmaster(LD_USER, 2, branchtype, destbranchtype, compcode)
            Dim dt1 As DataTable = LD_FromXML(strXML, ldprikey, ldVARRAY, ldVTYPE(0), cMsg, compcode)
            ' The first two characters of cMsg are a status code. Any other code shows the rest of
            ' the text, and loading still goes on. A message shorter than two characters makes
            ' Substring throw, which lands in the Catch.
            If cMsg.Trim.Substring(0, 2) <> getTrx(2104) Then
                Dim result As DialogResult = XtraMessageBox.Show(cMsg.Substring(2).Trim, getTrx(1127371) & Me.Text, MessageBoxButtons.OK)
            End If
            ' Only the first returned row is used; with none, the controls keep their previous
            ' values.
            If dt1.Rows.Count > 0 Then
                leage.EditValue = Trim(dt1.Rows(0)(getTrx(3705379)).ToString)
                lebranchtype.EditValue = Trim(dt1.Rows(0)(getTrx(1538634)).ToString)
                ' Each score checkbox is checked only when its column equals getTrx(2193). Any
                ' other value, empty included, unchecks it, so stale states from an earlier record
                ' are overwritten.
                If dt1.Rows(0)(getTrx(3705404)).ToString = getTrx(2193) Then
                    chkscoreblank.CheckState = CheckState.Checked
                Else
                    chkscoreblank.CheckState = CheckState.Unchecked
                End If
                If dt1.Rows(0)(getTrx(3705427)).ToString = getTrx(2193) Then
                    chkscore0.CheckState = CheckState.Checked
                Else
                    chkscore0.CheckState = CheckState.Unchecked
                End If
                If dt1.Rows(0)(getTrx(3705442)).ToString = getTrx(2193) Then
                    chkscore1.CheckState = CheckState.Checked
                Else
                    chkscore1.CheckState = CheckState.Unchecked
                End If
                If dt1.Rows(0)(getTrx(3705457)).ToString = getTrx(2193) Then
                    chkscore2.CheckState = CheckState.Checked
                Else
                    chkscore2.CheckState = CheckState.Unchecked
                End If

                If dt1.Rows(0)(getTrx(3705472)).ToString = getTrx(2193) Then
                    chkscore3.CheckState = CheckState.Checked
                Else
                    chkscore3.CheckState = CheckState.Unchecked
                End If
                If dt1.Rows(0)(getTrx(3705487)).ToString = getTrx(2193) Then
                    chkscore4.CheckState = CheckState.Checked
                Else
                    chkscore4.CheckState = CheckState.Unchecked
                End If
                If dt1.Rows(0)(getTrx(3705502)).ToString = getTrx(2193) Then
                    chkscore5.CheckState = CheckState.Checked
                Else
                    chkscore5.CheckState = CheckState.Unchecked
                End If
                If dt1.Rows(0)(getTrx(3705517)).ToString = getTrx(2193) Then
                    chkscore6.CheckState = CheckState.Checked
                Else
                    chkscore6.CheckState = CheckState.Unchecked
                End If

                ' Set from its own column rather than the destbranchtype argument.
                leDestBranchType.EditValue = Trim(dt1.Rows(0)(getTrx(3705645)).ToString)

            End If
        Catch ex As Exception
            handleError(ex, Me)
        End Try
    End Sub

#End Region

End Class
