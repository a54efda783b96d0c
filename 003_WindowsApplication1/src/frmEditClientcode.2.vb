' Renames a client code: the user enters an old and a new code, and F2 on the old box opens a
' client search. Both boxes refuse any space on validation. Change looks up the old code in
' TBLCLMAST, checks it, then passes the old code, its common client number and the new code to
' SP_EDITCLIENTCODE. The procedure's two-character status prefix decides whether the boxes are
' cleared. Option Compare Text makes the = and <> string tests here case-insensitive, so a status
' of "a" passes the "A" check.
Option Compare Text
Public Class frmEditClientcode
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until cmdExit_Click sets it, and FormClosing cancels every close while it is
    ''' False, so the title-bar close button has no effect.
    ''' </summary>
    Dim mbFormClose As Boolean
    Dim moClientTransmit As New DataTable
    Dim mcUact As String

    Public Sub New()
        ' The wait form is raised before InitializeComponent, and frmEditClientcode_Load lowers it
        ' again at its end.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmEditClientcode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmEditClientcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2891")
        End If
    End Sub


    Private Sub frmEditClientcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WaitForm.Instance("Loading...", Me) = True
        Me.Top = 0
        Me.Left = 0
        ctxtOldclcode.Text = ""
        ctxtNewclcode.Text = ""
        ctxtOldclcode.Focus()
        WaitForm.Instance("Loading...") = False
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        mbFormClose = True
        frmMenu.mnucompparameter.Enabled = True
        frmMenu.mnCompany.Enabled = True
        frmMenu.mnumandatory.Enabled = True
        frmMenu.mnuResetDisplay.Enabled = True
        frmMenu.mnuEditClCode.Enabled = True
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnuEditClCode)
        moLdcommFunc = Nothing
        ' mbFormClose must already be True here, or FormClosing would cancel this close.
        Me.Close()
    End Sub


    Private Sub ctxtOldclcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtOldclcode.KeyDown
        Dim l_FrmSearch As frmCommonSearch
        Dim lcSearch() As String
        If e.KeyCode = Keys.F2 Then
            l_FrmSearch = New frmCommonSearch
            ' pHelpon holds "Client" only while the modal search is open and is reset to empty as
            ' soon as ShowDialog returns.
            pHelpon = "Client"
            l_FrmSearch.ShowDialog(Me)
            pHelpon = ""
            If l_FrmSearch.pcSearchRetString <> "" Then
                ' The search returns fields joined by "¥", and only the first one is kept as the
                ' code, so "C001¥Name" gives "C001".
                lcSearch = Split(l_FrmSearch.pcSearchRetString, "¥")
                ctxtOldclcode.Text = lcSearch(0).ToString.Trim
            End If
            l_FrmSearch.Dispose()
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1078")
        End If
    End Sub


    Private Sub ctxtNewclcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtNewclcode.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1079")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both boxes, and sender.name picks which box gets focus back. The text is
    ''' not trimmed, so leading or trailing spaces also fail; InStr is 1-based and gives 3 for "AB
    ''' C" or 0 when there is no space. Setting Cancel keeps focus in the box.
    ''' </summary>
    Private Sub ctxtOldclcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOldclcode.Validating, _
    ctxtNewclcode.Validating
        Dim liRet As Integer
        liRet = InStr(1, sender.Text, " ")
        If liRet > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Form Code has space", "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
            If sender.name = "ctxtOldclcode" Then
                ctxtOldclcode.Focus()
            Else
                ctxtNewclcode.Focus()
            End If
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        Dim lcResult As String = "", lcQuery As String = ""
        Dim lnCommonClientNumber As Long = 0
        Dim l_dt As DataTable
        Dim larrInputParam As New ArrayList
        Try
            ' The new code is checked before the old one, so when both are blank only the new-code
            ' message appears.
            If ctxtNewclcode.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("New Client Code cannot be left blank", "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
                ctxtNewclcode.Focus()
                Exit Sub
            End If
            If ctxtOldclcode.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Old Client Code cannot be left blank", "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
                ctxtOldclcode.Focus()
                Exit Sub
            End If


            ' The action is recorded before the lookup, so it is logged even when the old code is
            ' then rejected.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.EditClientCode, frmMenu.mnuEditClCode)

            lcQuery = ""
            lcQuery = lcQuery & "SELECT NCOMMONCLIENTNUMBER,CCLIENTSTATUS FROM TBLCLMAST "
            ' Single quotes are doubled to keep the literal intact, so O'NEIL is sent as O''NEIL.
            lcQuery = lcQuery & "WHERE CCLIENTCODE='" & Replace(ctxtOldclcode.Text.Trim, "'", "''") & "' "

            l_dt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcResult)

            If l_dt Is Nothing = False Then
                If l_dt.Rows.Count > 0 Then
                    ' The active-status rule is skipped when gCompanyinfo(16) is "0020"; otherwise
                    ' any status other than "A" stops the change.
                    If gCompanyinfo(16) <> "0020" Then
                        If l_dt.Rows(0).Item("CCLIENTSTATUS").ToString.Trim <> "A" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Only Active Client code can be edited", "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter correct Old Client Code", "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Enter correct Old Client Code", "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Only the first matching row is used. The trimmed text is converted implicitly to
            ' Long, and a non-numeric value throws into CatchOperations.
            lnCommonClientNumber = l_dt.Rows(0).Item("NCOMMONCLIENTNUMBER").ToString.Trim


            ' Each entry is name¥direction¥type¥value; oresult is the output parameter and carries
            ' an empty value.
            larrInputParam.Add("oresult¥O¥C¥")
            larrInputParam.Add("icoldclientcode¥I¥C¥" & ctxtOldclcode.Text.Trim)
            larrInputParam.Add("incommonclientnumber¥I¥N¥" & lnCommonClientNumber)
            larrInputParam.Add("icnewclientcode¥I¥C¥" & ctxtNewclcode.Text.Trim)

            lcResult = LD_ExecProcedure("ZENSATRO.SP_EDITCLIENTCODE", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1)


            ' The first two characters of the result are the status that is compared. A result
            ' shorter than two characters throws and goes to CatchOperations. Any result other
            ' than "99" clears both codes. "99" keeps them on screen.
            If lcResult.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
                mcUact = ""
                ctxtNewclcode.Text = ""
                ctxtOldclcode.Text = ""
                Exit Sub
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO: " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try
    End Sub

    Private Sub frmEditClientcode_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Maximizing sends frmMenu's logo and motto controls behind this form; the Minimized and
        ' Normal branch does nothing.
        If WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
            frmMenu.PnlApexMoto.SendToBack()
        ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then

        End If
    End Sub
End Class
