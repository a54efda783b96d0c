' Form logic for verifying client records: closing is blocked unless a global exit flag is set,
' Escape and Ctrl shortcuts clear the form or click its buttons, and F1 opens topics in the
' compiled help file. Loading places the form at the top left, pushes the menu's logo controls
' behind it, fills the account-type lookup and sets the grid checkbox to store 1 or 0. The layout
' then depends on a global verify-option string, and the refresh, save and Excel buttons start
' disabled.
Option Compare Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Linq
Imports System.ServiceModel
Imports System.Web
Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmClientVerify_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close request is cancelled unless IsExiting is True, so code that really closes this
        ' form must set that flag first.
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmClientVerify_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Clearform()
            ElseIf e.Control Then
                ' Key codes 82, 83, 69 and 88 are R, S, E and X, so Ctrl+R, Ctrl+S, Ctrl+E and
                ' Ctrl+X run the matching buttons' click handlers.
                If e.KeyValue = 82 Then
                    cmdRefresh.PerformClick()
                ElseIf e.KeyValue = 83 Then
                    cmdSave.PerformClick()
                ElseIf e.KeyValue = 69 Then
                    cmdExcel.PerformClick()
                ElseIf e.KeyValue = 88 Then
                    cmdExit.PerformClick()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2906")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub leAcctType_KeyDown(sender As Object, e As KeyEventArgs) Handles nchkVerifyAllRecords.KeyDown, leAcctType.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' The late-bound control name chooses the help topic, so a renamed control gets no
                ' help.
                Select Case sender.name
                    Case "leAcctType"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1384")
                    Case "nchkVerifyAllRecords"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1385")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmClientVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With
        Me.BringToFront()
        ' Space opens the lookup's dropdown.
        leAcctType.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        FillComboBox()
        With RepVerify
            ' Checked stores decimal 1, while grayed and null both count as unchecked, giving 0.
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked

            .NullText = 0D
        End With
        cmdRefresh.Enabled = False
        cmdSave.Enabled = False
        cmdExcel.Enabled = False
        Pnldate.Enabled = True
        ddpfromdt.Enabled = True
        ddptodt.Enabled = True

        If gcVerifyoption = "Modified Client Verify" Then
            Text = gcVerifyoption

            ' This mode shows the record-type and date controls, so the grid moves down 5 and
            ' shrinks by 5.
            grConVerifyClient.Location = New System.Drawing.Point(4, grConVerifyClient.Location.Y + 5)
            grConVerifyClient.Height = grConVerifyClient.Height - 5

            rdgrprecordtype.Visible = True
            Pnldate.Visible = True
            ddpfromdt.DateTime = gcSystemdate
            ddptodt.DateTime = gcSystemdate
        Else
            Text = "Verify Client Details"
            ' With those controls hidden, the grid moves up 20 and grows 20 to fill their space.
            grConVerifyClient.Location = New System.Drawing.Point(4, grConVerifyClient.Location.Y - 20)
            grConVerifyClient.Height = grConVerifyClient.Height + 20
            rdgrprecordtype.Visible = False
            Pnldate.Visible = False
        End If
        ' Company info entry 16 equal to "0028" only relabels the client code column.
        If gCompanyinfo(16) = "0028" Then
            grVwVerifyClient.Columns("CCLIENTCODE").Caption = "Form Code"
        End If
    End Sub
    Private Sub FillComboBox()
        Dim strQuery, strRet As String

        strQuery = " "
        ' Rows are ordered by the numeric account type and loaded into leAcctType using the
        ' current user's credentials and the first data string.
        strQuery = strQuery & " Select tblAccounttype.cAccountDesc as CACCOUNTDESC, tblAccounttype.nAccounttype as nAccounttype "
        strQuery = strQuery & " from tblAccounttype tblAccounttype Order by tblAccounttype.nAccounttype "
        strRet = LD_FillLookUpCombo(leAcctType, strQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub
End Class
