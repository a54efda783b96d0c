' Lets the user replace one client code with another and pushes that change to the data store. The
' old code can be typed or picked through an F2 search dialog. The Change button checks both
' boxes, looks up the old client's record and, unless a flag turns it off, requires it to be
' active. It then sends the old code, the record's entry number and the new code as an edit
' request. The form cannot be closed except through Exit, which also re-enables the main window's
' menu items and records an audit action.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports TORVEDOR
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Devices
Imports System.Data

Public Class frmEditClientcode

    Dim objclsmasterother As New TORVEDOR.clsMasterother
    Dim CommonFuncSBU As New LDcommonFunctions
    ''' <summary>
    ''' Gate read by the FormClosing handler; only cmdExit_Click sets it to True.
    ''' </summary>
    Dim closeForm As Boolean = False
    Dim dtcompany As New DataTable
    Dim clCode As String
    Public Sub New()
        MyBase.New()
        ' The wait form shown here stays up until the end of the Load handler hides it.
        WaitForm.Instance("Please Wait...", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Cancels every close attempt, the title-bar close included, until Exit has set closeForm.
    ''' </summary>
    Private Sub CClientcode_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closeForm = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmClientcode_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim PcharHelp As String
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            PcharHelp = Application.StartupPath & "\ApexCtrblCtrl2.hlp"
            System.Windows.Forms.Help.ShowHelp(Me, PcharHelp, HelpNavigator.TopicId, "4938689")
        End If
    End Sub

    Private Sub CClientcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        ctxtOldclcode.Text = ""
        ctxtNewclcode.Text = ""

        ctxtOldclcode.Focus()

        WaitForm.Instance("Please Wait...", Me) = False
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Must be set before Close below, otherwise the Closing handler cancels the close.
        closeForm = True
        frmMain.mnucompparameter.Enabled = True
        frmMain.mnCompany.Enabled = True
        frmMain.mnumandatory.Enabled = True
        frmMain.mnuResetDisplay.Enabled = True
        frmMain.mnuEditClCode.Enabled = True


        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMain.mnuEditClCode)
        CommonFuncSBU = Nothing
        Me.Dispose(True)
        GC.Collect()
        Me.Close()
    End Sub

    Private Sub txtOldclcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtOldclcode.KeyDown
        Dim objfrmcommonsearch As frmCommonSearch

        If e.KeyCode = Keys.F2 Then
            objfrmcommonsearch = New frmCommonSearch
            ' gProc holds "ClCode" only while the search dialog is open and is cleared right after
            ' it returns.
            gProc = "ClCode"
            Dim iResult As DialogResult = objfrmcommonsearch.ShowDialog(Me)
            gProc = ""

            If objfrmcommonsearch.pcSearchRetString <> "" Then
                ' Only the first delimited field is used, so a returned "C001<delim>Smith" fills
                ' the box with "C001".
                Dim searchData() As String = Split(objfrmcommonsearch.pcSearchRetString, gSearchDelim, , CompareMethod.Text)

                ctxtOldclcode.Text = searchData(0).ToString.Trim
            End If
            objfrmcommonsearch.Dispose()
        ElseIf e.KeyCode = Keys.F1 Then
            Dim PcharHelp As String
            PcharHelp = Application.StartupPath & "\ApexCtrblCtrl2.hlp"
            System.Windows.Forms.Help.ShowHelp(Me, PcharHelp, HelpNavigator.TopicId, "2831717")
        End If

    End Sub

    Private Sub txtNewclcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtNewclcode.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim PcharHelp As String
            PcharHelp = Application.StartupPath & "\ApexCtrblCtrl2.hlp"
            System.Windows.Forms.Help.ShowHelp(Me, PcharHelp, HelpNavigator.TopicId, "2831673")
        End If
    End Sub

    ''' <summary>
    ''' A Tag containing ":" fails validation; InStr is 1-based and returns 0 when the colon is
    ''' absent, so a tag "A:B" gives 2. Setting e.Cancel keeps focus in the box.
    ''' </summary>
    Private Sub txtte(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOldclcode.Validating, ctxtNewclcode.Validating
        Dim positon As Integer
        positon = InStr(1, sender.tag, ":")
        If (positon > 0) Then
            XtraMessageBox.Show(ApplicationName, gAppName & Me.Text, MessageBoxButtons.OK)
            If sender.name = "ctxtOldclcode" Then
                ctxtOldclcode.Focus()
            Else
                ctxtNewclcode.Focus()
            End If

            e.Cancel = True
        Else

        End If
    End Sub


    Private Sub cmdchange_Click(sender As Object, e As EventArgs) Handles cmdChange.Click

        Dim dtcl As DataTable
        Dim result As String = ""
        Dim description As String = ""
        Dim updat As Long = 0
        Dim params As New ArrayList

        Try


            ' The new code is checked first, so when both boxes are empty focus goes to the
            ' new-code box.
            If ctxtNewclcode.Text.Trim = "" Then
                XtraMessageBox.Show(ApplicationName, gAppName & Me.Text, MessageBoxButtons.OK)
                ctxtNewclcode.Focus()
                Exit Sub
            End If

            If ctxtOldclcode.Text.Trim = "" Then
                Dim iResult As DialogResult = XtraMessageBox.Show(ApplicationName, gAppName & Me.Text, MessageBoxButtons.OK)
                ctxtOldclcode.Focus()
                Exit Sub
            End If

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.EditClientCode, frmMain.mnuEditClCode)
            ' Mode 3 with the old code builds query text, and fetchDataTable runs it to return the
            ' client rows.
            result = objclsmasterother.getClientBrokUpdation(gcoDbProvider, 3, ctxtOldclcode.Text, "", "", "", 0, "", giCompShrtName)

            dtcl = fetchDataTable(result, gcoConnString, gCoConDMS, gDmsSourceScripts(0), description, giCompShrtName)
            If Not dtcl Is Nothing Then
                If dtcl.Rows.Count > 0 Then
                    ' When DMS flag 16 is not "True" the client must be active; under Option
                    ' Compare Text a status of "y" also counts as "Y".
                    If gDmsInUseFlag(16) <> "True" Then
                        If dtcl.Rows(0).Item("ACTIVE_STATUS").ToString.Trim <> "Y" Then
                            XtraMessageBox.Show(ApplicationName, gAppName & Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    End If
                Else
                    Dim iResult As DialogResult = XtraMessageBox.Show(ApplicationName, gAppName & Me.Text, MessageBoxButtons.OK)

                    Exit Sub
                End If
            Else
                XtraMessageBox.Show(ApplicationName, gAppName & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Only the first matching row is used; an empty or non-numeric entry number makes CLng
            ' throw, and the Catch block reports it.
            updat = CLng(dtcl.Rows(0).Item("CL_ENTRY_NO").ToString.Trim)



            ' Each parameter after "TABLE" is a "NAME:value" string, e.g. "CLCODE:C001".
            params.Add("TABLE")
            params.Add("CLCODE:" & ctxtOldclcode.Text.Trim)
            params.Add("CL_ENTRY_NO:" & updat)
            params.Add("NEW_CLCODE:" & ctxtNewclcode.Text.Trim)

            description = getAllUpdateValues("EDIT_CLCODE", params, gcoConnString, gCoConDMS, gDmsSourceScripts(0), 1)

            ' The first two characters of the reply are skipped; a remainder of exactly "1" means
            ' success. Any other remainder is shown as the message and all boxes are cleared. A
            ' reply shorter than two characters throws into the Catch block.
            If description.Substring(2) <> "1" Then

                Dim iResult As DialogResult = XtraMessageBox.Show(description.Substring(2), gAppName & Me.Text, MessageBoxButtons.OK)
                clCode = ""
                ctxtNewclcode.Text = ""
                ctxtOldclcode.Text = ""
                Exit Sub
            Else
                XtraMessageBox.Show(description.Substring(2), gAppName & Me.Text, MessageBoxButtons.OK)
            End If
            params.Clear()



        Catch ex As Exception
            ShowErrormessage(ex, Me)
        End Try


    End Sub


    ''' <summary>
    ''' Only a maximized state sends the main window's logo and motto controls behind other
    ''' controls; minimized and normal states do nothing.
    ''' </summary>
    Private Sub SISClientcode_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            frmMain.PicApexLogo.SendToBack()
            frmMain.PnlCntrApexlogo.SendToBack()
            frmMain.lblapexMoto.SendToBack()
            frmMain.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If
    End Sub
End Class
