' Tracks and displays the user's login history and controls how the main menu form may close.
' Status bar properties store login values and rewrite their bar item captions whenever set, and
' ShowLogInDetails fills them from a stored procedure result before summarising them in an alert.
' Exiting goes through a confirmation that sets gExitMainForm, which FormClosing requires before
' it detaches bar manager handlers and ends the process.
Option Compare Text

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Plain pass-through to mcThreadMsg with no checks, as is pcThreadErrmsg below.
    ''' </summary>
    Private Property pcThreadMsg As Object
        Get
            Return mcThreadMsg
        End Get
        Set(value As Object)
            mcThreadMsg = value
        End Set
    End Property

    Private Property pcThreadErrmsg As Object
        Get
            Return mcThreadErrmsg
        End Get
        Set(value As Object)
            mcThreadErrmsg = value
        End Set
    End Property

#Region "StatusBar"
    ''' <summary>
    ''' Each of these setters also rewrites its status bar caption, so assigning a value is what
    ''' refreshes the display.
    ''' </summary>
    Private Property LastSuccessfulLogIn As String
        Get
            Return _LastSuccessfulLogIn
        End Get
        Set(value As String)
            _LastSuccessfulLogIn = value
            ButSuccLogin.Caption = String.Format("Last Successful Login           : {0}", value)
        End Set
    End Property

    Private Property LastSuccessfulLogout As String
        Get
            Return _LastSuccessfulLogout
        End Get
        Set(value As String)
            _LastSuccessfulLogout = value
            ButSuccLogOff.Caption = String.Format("Last Successful Logout         : {0}", value)
        End Set
    End Property
    Private Property LastUnSuccessfulLogIn As String
        Get
            Return _LastUnSuccessfulLogIn
        End Get
        Set(value As String)
            _LastUnSuccessfulLogIn = value
            ButUnSuccLogIn.Caption = String.Format("Last Unsuccessful Login       : {0}", value)
        End Set
    End Property
    Private Property UnSuccessfulLogInAttempts As String
        Get
            ' An empty stored count reads back as "0", but a setter given "N.A" keeps that text.
            Return IIf(_UnSuccessfulLogInAttempts.Equals(String.Empty), "0", _UnSuccessfulLogInAttempts)
        End Get
        Set(value As String)
            _UnSuccessfulLogInAttempts = value
            ButUnSuccLogInAttempt.Caption = String.Format("Unsuccessful Login Attempt : {0}", value)
        End Set
    End Property
    Private Sub ShowLogInDetails()
        ' Only company codes "0002" and "0022" in gCompanyinfo(16) get the lookup and alert; every
        ' other code returns at once.
        If gCompanyinfo(16) <> "0002" AndAlso gCompanyinfo(16) <> "0022" Then Exit Sub
        Dim loListParams As ArrayList
        Dim loLogDetails
        loListParams = New ArrayList
        With loListParams
            .Add("Oresult¥O¥C¥")
            .Add("icUsername¥i¥C¥" & gcUserId)

        End With
        loLogDetails = ModDataCall.LD_ExecProcedure("ZENSATRO.Sp_CCMLoginDetails", loListParams, gcUserId, gcUserPass, gcDataString(0), 1)
        ' Fields are split on "~", with field 0 holding the status prefix; for "99~out~in~fail~3"
        ' the login is "in", the logout "out", the failed login "fail" and the attempts "3".
        If loLogDetails.Length > 2 AndAlso (loLogDetails.Substring(0, 2) = "99" Or loLogDetails.Substring(0, 2) = "02") Then
            Dim lcLogDetails = loLogDetails.Split("~")
            LastSuccessfulLogIn = IIf(lcLogDetails(2).Trim.Equals(String.Empty), "N.A", lcLogDetails(2).Trim)
            LastSuccessfulLogout = IIf(lcLogDetails(1).Trim.Equals(String.Empty), "N.A", lcLogDetails(1).Trim)
            LastUnSuccessfulLogIn = IIf(lcLogDetails(3).Trim.Equals(String.Empty), "N.A", lcLogDetails(3).Trim)
            UnSuccessfulLogInAttempts = IIf(lcLogDetails(4).Trim.Equals(String.Empty), "N.A", lcLogDetails(4).Trim)
        End If
        ' If the result did not match, the alert shows whatever the properties held before.
        Dim Msg As String = String.Format("Last Successful Login : <b>{0}</b><br>Last Successful Logout : <b>{1}</b><br>Last Unsuccessful Login : <b>{2}</b><br>Unsuccessful Login Attempt : <b>{3}", LastSuccessfulLogIn, LastSuccessfulLogout, LastUnSuccessfulLogIn, UnSuccessfulLogInAttempts)

        Dim alert As New DevExpress.XtraBars.Alerter.AlertInfo("  Login Details  ", Msg, System.Drawing.SystemIcons.Exclamation.ToBitmap)
        ' Show the alert.
        AlertControl1.Show(Me, alert)
    End Sub
#End Region


#Region "Exit"
    Private Sub menuexitt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles menuexitt.ItemClick
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' Quitting is refused while any MDI child is open, and the message names the active child.
        If Me.MdiChildren.Length = 0 Then

            ' The flag must be set before Close, because FormClosing cancels any close without it.
            gExitMainForm = True
            Close()

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Cannot Quit the Application, Form " + ActiveMdiChild.Text + " is open. ", "ZENSATRO")
        End If
    End Sub
    Private Sub frmMenu_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes from anywhere other than the exit menu, such as the title bar button, are
        ' cancelled here.
        If Not gExitMainForm Then e.Cancel = True : Exit Sub
        ' Bar manager handlers are detached before End stops the whole process.
        AddRemoveBarMgrHandler(False)
        End
    End Sub


#End Region

    Private Sub frmMenu_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' ntmcount goes back to zero whenever the form gets focus.
        ntmcount = 0
    End Sub


End Class
