' Prepares a data-entry form with lookup editors for state, region, city and branch codes, then
' locks its fields until a toolbar action. Closing is blocked unless isClose is set. The Escape
' key puts a confirmation message in msSQL and raises chk_Success for the class's handler.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These private events are raised only from code in this class, as chk_Success is from the
    ''' Escape handler, so handlers elsewhere in the class can react.
    ''' </summary>
    Private Event Load_Success As Load_SuccessEventHandler
    Private Event chk_Success As chk_SuccessEventHandler
    Private Event Find_Success As Find_SuccessEventHandler
    Private Event Save_Success As Save_SuccessEventHandler
    Private Event Del_Success As Del_SuccessEventHandler
    Private Event Save_Failed As Save_FailedEventHandler
    Private Event AutoPostSuccess As AutoPostSuccessEventHandler
    Private Event Post_Success As Post_SuccessEventHandler
    Private Event UnPost_Success As UnPost_SuccessEventHandler


    Private Sub frmidbidstmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is cancelled unless isClose is True, and the close button is also disabled on
        ' load, so the form only closes after that flag is set.
        If isClose = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmidbidstmast_KeyPress(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                            Handles Me.KeyPress

        ' Chr(27) is the Escape key.
        If e.KeyChar = Chr(27) Then

            ' msSQL holds confirmation text here rather than a query, and it is set before raising
            ' chk_Success so the handler can read it.
            msSQL = LDOLabels.MSG_ShurtCut & labelShurtcutExit 'Confirmation

            RaiseEvent chk_Success()

        End If

    End Sub



    Private Sub OnEventLoad(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles MyBase.Load


        LD_DisableCloseButton(Me.Handle)

        ' Pressing Space closes the dropdown of each lookup editor.
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)


        leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        Me.Top = 0
        Me.Left = 0

        Dim sPkValue As String

        sPkValue = ""


        Try

            'Call Toolbar
            Dim alToolbar As New ArrayList
            With alToolbar

                .Add(LDOLabels.BTN_New)
                .Add(LDOLabels.BTN_Save)
                .Add(LDOLabels.BTN_Delete)
                .Add(LDOLabels.BTN_Print)
                .Add(LDOLabels.BTN_Find)
                .Add(LDOLabels.BTN_Post)
                .Add(LDOLabels.BTN_UnPost)
                .Add(LDOLabels.BTN_Exit)

            End With

            ' LD_ToolBar receives the buttons in the order they were added to alToolbar.
            LD_ToolBar(Me, brMainMenu, Bar1, alToolbar)

            Call FillCombo_StateMast()
            Call FillCombo_RegionMast()

            ' With no rows in dt_Listtable the city lookup is not filled; otherwise the first
            ' row's first column is passed as its key.
            If dt_Listtable.Rows.Count > 0 Then
                FillCombo_CityMast(dt_Listtable.Rows(0).Item(0).ToString)
            End If

            LD_EnableChange(Me, False)
            For Each item As Object In brMainMenu.Items
                ' Buttons are matched by caption, and Option Compare Text makes this comparison
                ' case-insensitive. Every item except Find is enabled.
                If item.Caption = LDOLabels.BTN_Find Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next

            WaitForm.Instance.IsKill = False

        Catch ex As Exception
            ' Any setup failure goes to ShowError with this form, and the remaining steps,
            ' including the WaitForm reset, are skipped.
            ShowError(ex, Me)
        End Try


    End Sub


End Class
