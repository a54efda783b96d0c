' Runs a master-record form that cannot be closed from its window frame: FormClosing is cancelled
' unless AllowClose is True, and Escape raises ClearRequested. On load it wires the lookup
' editors, builds the toolbar, loads the lists, clears the form and passes DT1's first key to
' PopulateForm. Editing is then switched off and only the close item of brMainMenu stays visible.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports TORVEDOR.LDGlobals
Imports CCMService.Entity
Imports Common = CCMService.Common

Partial Public Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ToolBar As LDToolBar
    Dim DT1 As DataTable
    Dim LDcommonFunctions As LDcommonFunctions
    Dim UserMode As String
    ''' <summary>
    ''' Defaults to False, so every close attempt is refused until it is set True.
    ''' </summary>
    Dim AllowClose As Boolean

    Private Event FormEvent1 As FormEvent1EventHandler
    Private Event FormEvent2 As FormEvent2EventHandler
    Private Event FormEvent3 As FormEvent3EventHandler
    Private Event ClearRequested As ClearRequestedEventHandler
    Private Event FormEvent4 As FormEvent4EventHandler
    Private Event FormEvent5 As FormEvent5EventHandler
    Private Event FormEvent6 As FormEvent6EventHandler
    Private Event FormEvent7 As FormEvent7EventHandler
    Private Event FormEvent8 As FormEvent8EventHandler

    Private Sub frmidbisourcebkbrmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing fires for Close calls and Alt+F4 alike, so this blocks both.
        If AllowClose = False Then e.Cancel = True
    End Sub

    Private Sub frmNorbenoSourceBkBrMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' UserMode is set before the event is raised, so ClearRequested handlers already see
            ' the Escape mode.
            UserMode = MSG_10006 'MSG_ESC
            RaiseEvent ClearRequested()
        End If
    End Sub

    Private Sub frmNorbenoSourceBkBrMast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        ' Space closes each lookup popup, so a value can be accepted from the keyboard.
        Me.leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leBankCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim alToolTip As New ArrayList()
            With alToolTip
                .Add(Common.ToolTipValues.BTN_ADD)
                .Add(Common.ToolTipValues.BTN_SAVE)
                .Add(Common.ToolTipValues.BTN_DELETE)
                .Add(Common.ToolTipValues.BTN_CANCEL)
                .Add(Common.ToolTipValues.BTN_PRINT)
                .Add(Common.ToolTipValues.BTN_TOTALREC)
                .Add(Common.ToolTipValues.BTN_PREVIOUS)
                .Add(Common.ToolTipValues.BTN_NEXT)
            End With
            ToolBar.LD_ToolBar(Me, brMainMenu, Bar1, alToolTip)
            LoadListOptions()
            ClearForm_ALL()
            ' The row guard keeps an empty table from throwing on Rows(0); the form then stays
            ' cleared.
            If DT1.Rows.Count > 0 Then
                PopulateForm(DT1.Rows(0)(0).ToString)
            End If
            WaitForm.Instance.RunMethodViaReflection("SetWaitFormCaption", "Data Loading 100% completed. Please wait...")
            LDcommonFunctions.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                ' Under Option Compare Text, string tags here match without regard to case.
                If item.Tag = Common.ToolTipValues.BTN_CLOSE Then
                    item.Visible = True
                Else
                    item.Visible = False
                End If
            Next
        Catch ex As Exception
            ' A failure skips the remaining steps, so the toolbar items may be left unhidden and
            ' editing left enabled.
            HandleException(ex, Me)
        End Try
    End Sub

End Class
