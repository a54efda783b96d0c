Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraNavBar
Public Class FrmDpChanging
    Inherits SplashScreen
    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum

    Public moCCMDP As CCMDP

    Public Sub New()
        MyBase.New()
        moCCMDP = Nothing
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.KeyPreview = True

    End Sub
    ''' <summary>
    ''' Use this constructor for a working dialog, because Shown, the header click and the buttons
    ''' all call into moCCMDP.
    ''' </summary>
    Public Sub New(ByVal pDpList As CCMDP)
        ' Runs InitializeComponent before the list is stored, so the controls exist before moCCMDP
        ' is used.
        Me.New()
        moCCMDP = pDpList

    End Sub
    Public Overrides Sub ProcessCommand(ByVal cmd As System.Enum, ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Expand Only Group
    ''' </summary>
    ''' <remarks>
    ''' Expand the bar category that is selected and collapses in Nav Control
    ''' </remarks>
    '''-----------------------------------------------------------------------------
    Private Sub DpNavCtrl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DpNavCtrl.MouseUp
        Dim oInfo As NavBarHitInfo
        ' The handler is wired only to DpNavCtrl, so sender is always that NavBarControl.
        oInfo = TryCast(sender, NavBarControl).CalcHitInfo(e.Location)
        'It handles the mouse click for group and group header
        If oInfo.InGroupCaption Or oInfo.InGroupButton Then
            moCCMDP.ExpandOnlyOneGroup(oInfo.Group)
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub FrmDpChanging_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub FrmDpChanging_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        moCCMDP.OnInitialise()
    End Sub
    Private Sub DpClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdLD.Click, CmdCDSL.Click, CmdNSDL.Click
        SelectDpId(sender)

    End Sub
    Private Sub FrmDpChanging_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FrmDepChangeKey(e)
    End Sub
    Private Sub BindNavCtrl()
        moCCMDP.NavCtrl = DpNavCtrl
    End Sub
    '-----------------------------------------------------------------------------
    ''' <summary>
    ''' SelectDpId
    ''' </summary>
    ''' <remarks>
    ''' To Select DP format on click of particular DP Button
    ''' 
    ''' </remarks>
    '''-----------------------------------------------------------------------------
    Private Sub SelectDpId(ByVal sender As Object)
        ' Callers pass only CmdLD, CmdCDSL or CmdNSDL, so one branch always replaces this Nothing.
        Dim Dp As CCMDPBase.DpDetail = Nothing

        If (sender.Equals(CmdLD)) Then
            Dp = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD)
        ElseIf (sender.Equals(CmdCDSL)) Then
            Dp = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL)
        ElseIf (sender.Equals(CmdNSDL)) Then
            Dp = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL)
        End If
        ' When SelectDp returns False the dialog stays open so the user can pick again; it closes
        ' only on success.
        If (moCCMDP.SelectDp(Dp, sender) = False) Then
            Exit Sub
        End If
        Me.Close()
    End Sub
    '-----------------------------------------------------------------------------
    ''' <summary>
    ''' FrmDepChangeKey    
    ''' </summary>
    ''' <remarks>
    ''' To Handle Key Events On Form FrmDpChanging
    ''' </remarks>
    '''-----------------------------------------------------------------------------
    Private Sub FrmDepChangeKey(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Escape is tested first, so Ctrl+Escape closes the dialog.
        If e.KeyCode.Equals(Keys.Escape) Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            SelectDpId(CmdLD)    'If CTRL+L is pressed then LD gets  selected
        ElseIf e.Control And e.KeyCode = Keys.D Then
            SelectDpId(CmdCDSL)    'If CTRL+D is pressed then CDSL gets  selected
        ElseIf e.Control And e.KeyCode = Keys.Q Then
            SelectDpId(CmdNSDL)    'If CTRL+Q is pressed then NSDL gets  selected
        End If
    End Sub

End Class
