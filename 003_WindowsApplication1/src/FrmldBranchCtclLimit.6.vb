' Partial form code that exposes the main window's menu item for this form, opens topics in the
' help file next to the executable when F1 is pressed in the entry controls, and sets up the grid
' on load. Option Compare Text makes the Select Case matches below case-insensitive.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid

Partial Public Class FrmldBranchCtclLimit
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Delegate Sub ControlUpdateCallback1()
    Private Delegate Sub ControlUpdateCallback2()
    Private Delegate Sub ControlUpdateCallback3()
    Private Delegate Sub ControlUpdateCallback4()
    Private Delegate Sub ControlUpdateCallback5()
    Private Delegate Sub ControlUpdateCallback6()
    Private Delegate Sub ControlUpdateCallback7()
    Private Delegate Sub ControlUpdateCallback8()

    ' Implement IMenuDetails interface
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Going through My.Forms creates FrmMain's default instance if it does not exist yet.
            Return My.Forms.FrmMain.mnubranchctclmaster
        End Get
    End Property

    ''' <summary>
    ''' One handler serves all six entry controls, and any key other than F1 is ignored.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lebranchcode.KeyDown, leproductctode.KeyDown, ctxtcreditnetavailmargin.KeyDown, ctxtcreditupto.KeyDown, ctxtdebinetavailmargin.KeyDown, ctxtdebitupto.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The sender is typed as Object, so cgblformhelp is resolved by late binding at run
            ' time. A value matching none of the six cases shows no help.
            Select Case sender.cgblformhelp
                Case "YES" : Help.ShowHelp(Me, Application.StartupPath + "\CCMHelp.chm", HelpNavigator.TopicId, "103")
                Case "YEA" : Help.ShowHelp(Me, Application.StartupPath + "\CCMHelp.chm", HelpNavigator.TopicId, "104")
                Case "YED" : Help.ShowHelp(Me, Application.StartupPath + "\CCMHelp.chm", HelpNavigator.TopicId, "105")
                Case "HOLD" : Help.ShowHelp(Me, Application.StartupPath + "\CCMHelp.chm", HelpNavigator.TopicId, "106")
                Case "CANCEL" : Help.ShowHelp(Me, Application.StartupPath + "\CCMHelp.chm", HelpNavigator.TopicId, "107")
                Case "MASTER" : Help.ShowHelp(Me, Application.StartupPath + "\CCMHelp.chm", HelpNavigator.TopicId, "181")

            End Select

        End If
    End Sub

    Private Sub FrmldBranchCtclLimit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is configured once, when the form first loads.
        CommonFill.SettingGridDetails(grvwbranchctcllimit, Me, True, Nothing, Nothing, False, False, False)
    End Sub
End Class
