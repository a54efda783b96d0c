' Displays one record in the UsrNSDLDetails1 panel on a DevExpress form that opens at the screen's
' top-left with its close button disabled and editing switched off. Load builds the Save, Cancel,
' Delete and p toolbar, hides any Browse item, then shows the record keyed by the first cell of
' Tparty_dt's first row. Escape asks for confirmation and, on Yes, calls tmnuFirst_ItemClick.
' Tparty_dt, MyLDToolBar and LDcomFunctions must already hold objects when Load runs.
Option Compare Text

Partial Public Class frmShowMultiDPNSDL
    Inherits DevExpress.XtraEditors.XtraForm

    Private MyLDToolBar As LDToolBar
    Private LDcomFunctions As LDcommonFunctions
    Dim Tparty_dt As DataTable

    Private Sub frmShowMultiDPNSDL_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim objKey As Object
        Dim strCode As String = ""
        Dim dtControls As New DataTable
        Dim strID As String = ""

        Try
            objKey = Keys.ControlKey
            Select Case e.KeyCode
                Case Keys.Escape
                    Dim rslt As String = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure..to go back ? ", "Back", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If rslt = vbYes Then
                        Call tmnuFirst_ItemClick()
                    ElseIf rslt = vbNo Then
                        Exit Sub
                    End If

            End Select
        Catch ex As Exception
            Call LD_ErrorTrapping(ex, Nothing)
        End Try
    End Sub

    Private Sub frmShowMultiDPNSDL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call LDcomFunctions.LD_DisableCloseButton(Me.Handle)
        Dim strstr As String = ""
        Me.Top = 0
        Me.Left = 0

        Try
            ' KeyPreview lets the form's KeyDown see Escape even while a child control has focus.
            Me.KeyPreview = True
            Me.brMainMenu.Images = Me.imgBankMaster
            Dim tbButtons As New ArrayList
            Dim strActualButtons As String = ""
            With tbButtons
                .Add("&Save")
                .Add("&Cancel")
                .Add("&Delete")
                .Add("p")
            End With

            Call MyLDToolBar.LD_ToolBar(Me, brMainMenu, Bar3, tbButtons)


            Call LDcomFunctions.LD_EnableChange(Me, False)
            For Each i In brMainMenu.Items
                ' With Option Compare Text this match ignores case, so "BROWSE" is hidden too.
                If i.Caption = "Browse" Then i.Visible = False Else i.Visible = True
                i.Tag = i.Caption
            Next
            Call SetAndSaveButtonVisibility()

            ' An empty table skips both the record display and the tab selection.
            If Tparty_dt.Rows.Count > 0 Then
                Call LD_ShowRecord(Tparty_dt.Rows(0).Item(0).ToString)
                UsrNSDLDetails1.tabpagensdl.SelectedTabPage = UsrNSDLDetails1.tabnsdlprimarydetails
            End If
            WaitForm.Instance.ShowWaitScreen("Please Wait...", False)
            Call LD_ErrorTrapping_VB6()
        Catch ex As Exception
            Call LD_ErrorTrapping(ex, Me)
        End Try
    End Sub

End Class
