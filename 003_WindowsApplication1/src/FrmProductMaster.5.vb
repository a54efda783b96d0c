' Product master screen: on each RefreshDetails event, Loaddetails gets the listing SQL from
' mClsproductMaster and loads it through CommonP into a DataTable. It renames the columns from a
' comma-separated caption string and passes the table to CommonCls, which builds the grid keyed on
' productCode. Key handlers add P and N record navigation and F1 help, and a resize handler pushes
' the menu form's logo controls back when this form is maximised. Option Compare Text makes the
' string tests below case-insensitive, including the mode checks and the Tag cases.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class FrmProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Mode text: while it equals DialogEntry or LoadData, FrmProductMaster_KeyDown ignores the
    ''' form-level shortcuts.
    ''' </summary>
    Private xinp_Varroutstring As String
    Private mClsproductMaster As TORVEDOR.clsMasterother

    Private Sub Loaddetails() Handles Me.RefreshDetails

        Dim VVIP As String
        Dim vMainSql As String = mClsproductMaster.getProductMaster(CommonP.Logon, 1, "", Nothing)
        Dim VDL2 As DataTable = Nothing

        Try
            WaitForm.Instance("Loading...", Me) = True
            VDL2 = CommonP.getDataTable(vMainSql, Nothing)
            VVIP = "Hide_Visible_InVisible"
            ' Captions are matched to columns by position. This string has no comma, so Split
            ' returns one entry, only column 0 is renamed, and the warning shows whenever the
            ' query returns more than one column.
            Dim VarSPL() As String = Split(VVIP, ",")
            If VarSPL.Count <> VDL2.Columns.Count Then
                Dim check As DialogResult
                check = XtraMessageBox.Show("Please Check The Slab Structure")
            End If
            ' Math.Min keeps the index inside both the caption array and the column collection
            ' when their counts differ.
            For vinti As Integer = 0 To Math.Min(VarSPL.Count, VDL2.Columns.Count) - 1
                VDL2.Columns.Item(vinti).Caption = VarSPL(vinti)
            Next
            ' The wait form closes before the grid is built; the Finally block closes it again so
            ' it also closes when loading throws.
            WaitForm.Instance("Loading...", Nothing) = False
            CommonCls.GetOrganisedGridViewV2(VDL2, Me, True, "productCode", Nothing, False, True, False)

        Finally
            WaitForm.Instance("Loading...", Nothing) = False
            If VDL2 IsNot Nothing Then
                VDL2.Dispose()
            End If
        End Try

    End Sub

    Private Sub FrmProductMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Only the maximised state changes the z-order; the minimised and normal states do
        ' nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub
    Private Sub FrmProductMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If xinp_Varroutstring <> "DialogEntry" And xinp_Varroutstring <> "LoadData" Then
            ' Letter keys are read without checking modifiers and press the Prev and Next buttons
            ' of the DNFillDisplay navigator.
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\Application Help Content.chm", HelpNavigator.TopicId, "6102534")
            End If
        End If
    End Sub

    Private Sub ctxtDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtProductName.KeyDown, ctxtProductcode.KeyDown, ctxtApprovedBy.KeyDown, dtxtEndDate.KeyDown, dtxtStartDate.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Each editor's Tag, "1" to "5", selects its own help topic, and any other Tag
                ' does nothing; exceptions are logged through CommonP.ErrorLogger instead of being
                ' raised.
                Select Case sender.Tag
                    Case "1"
                        Help.ShowHelp(Me, Application.StartupPath & "\Application Help Content.chm", HelpNavigator.TopicId, "6102543")
                    Case "2"
                        Help.ShowHelp(Me, Application.StartupPath & "\Application Help Content.chm", HelpNavigator.TopicId, "6102552")
                    Case "3"
                        Help.ShowHelp(Me, Application.StartupPath & "\Application Help Content.chm", HelpNavigator.TopicId, "6102561")
                    Case "4"
                        Help.ShowHelp(Me, Application.StartupPath & "\Application Help Content.chm", HelpNavigator.TopicId, "6102570")
                    Case "5"
                        Help.ShowHelp(Me, Application.StartupPath & "\Application Help Content.chm", HelpNavigator.TopicId, "6102579")
                End Select
            End If
        Catch ex As Exception
            CommonP.ErrorLogger(ex, Me)
        End Try
    End Sub

#Region "IMenuDetails Members"
    ''' <summary>
    ''' Links this form to the mnuproductmast button on frmMenu for the IMenuDetails contract.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuproductmast
        End Get
    End Property
#End Region
    Private Sub Grpdiscount_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GrpProductDetails.Paint

    End Sub

    Private Delegate Sub CallbackHandler1()
    Private Delegate Sub CallbackHandler2()
    Private Delegate Sub CallbackHandler3()
    Private Delegate Sub CallbackHandler4()
    Private Delegate Sub CallbackHandler5()
    Private Delegate Sub CallbackHandler6()
    Private Delegate Sub CallbackHandler7()
    Private Delegate Sub CallbackHandler8()
    Private Delegate Sub CallbackHandler9()
    Private Delegate Sub CallbackHandler10()
End Class
