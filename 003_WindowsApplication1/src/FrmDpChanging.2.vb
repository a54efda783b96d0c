' Shows a splash-screen form where the user picks a depository (LD, CDSL or NSDL), handing each
' choice to the CCMDP object stored in moCCMDP. moCCMDP must be set through the parameterised
' constructor before the form is shown, because Shown calls its OnInitialise. Clicks on a
' navigation group's caption or button make moCCMDP expand only that group. A button click or Ctrl
' shortcut builds a DpDetail and passes it to SelectDp, and the form closes when that returns
' True.
Option Compare Text
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraSplashScreen
Public Class FrmDpChanging
    Inherits DevExpress.XtraSplashScreen.SplashScreen
    Public moCCMDP As CCMDP = Nothing
#Region "Command for Splash screen"
    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum
    Public Overrides Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub
#End Region
    Public Sub New()
        InitializeComponent()
        ' KeyPreview lets the form's KeyDown see keys before the focused control does, which the
        ' Escape and Ctrl shortcuts depend on.
        Me.KeyPreview = True
    End Sub
    Public Sub New(ByVal pDpList As CCMDP)

        ' Chaining to the parameterless constructor runs InitializeComponent and sets KeyPreview
        ' before the CCMDP object is stored.
        Me.New()
        moCCMDP = pDpList

    End Sub


    Private Sub DpNavCtrl_MouseUp(sender As Object, e As MouseEventArgs) Handles DpNavCtrl.MouseUp

        Dim oNavBar As NavBarControl = TryCast(sender, NavBarControl)
        Dim oHitInfo As NavBarHitInfo = oNavBar.CalcHitInfo(e.Location)
        ' Only hits on a group's caption or expand button reach ExpandOnlyOneGroup; clicks on
        ' items or empty space do nothing here.
        If oHitInfo.InGroupCaption Or oHitInfo.InGroupButton Then
            moCCMDP.ExpandOnlyOneGroup(oHitInfo.Group)
        End If

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub FrmDpChanging_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub


    Private Sub FrmDpChanging_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        moCCMDP.OnInitialise()
    End Sub

    ''' <summary>
    ''' All three depository buttons share this handler, and ChangeDp tells them apart by comparing
    ''' sender.
    ''' </summary>
    Private Sub cmdLD_Click(sender As Object, e As EventArgs) Handles CmdCDSL.Click, CmdLD.Click, CmdNSDL.Click
        ChangeDp(sender)

    End Sub

    Private Sub FrmDpChanging_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        OnFrmDpChnaging_KeyDown(e)
    End Sub

#Region "Form Logic"
    Private Sub OnInitialise()
        moCCMDP.NavCtrl = DpNavCtrl
    End Sub

    Private Sub ChangeDp(sender As Object)
        Dim oDpDtl As CCMDPBase.DpDetail = Nothing
        If sender.Equals(CmdLD) Then
            oDpDtl = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD)
        ElseIf sender.Equals(CmdCDSL) Then
            oDpDtl = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL)
        ElseIf sender.Equals(CmdNSDL) Then
            oDpDtl = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL)
        End If

        ' When SelectDp returns False the form stays open; True closes it. If sender matches none
        ' of the three buttons, oDpDtl is still Nothing when passed.
        If Not moCCMDP.SelectDp(oDpDtl, sender) Then
        Else

            Me.Close()
        End If
    End Sub
    Private Sub OnFrmDpChnaging_KeyDown(e As KeyEventArgs)
        ' Ctrl+L, Ctrl+D and Ctrl+Q pass the matching button as sender, so a shortcut goes through
        ' exactly the same path as a click.
        If e.KeyCode.Equals(Keys.Escape) Then
            Me.Close()
        ElseIf ((e.Control) And (e.KeyCode = Keys.L)) Then
            '# forms to ld
            ChangeDp(CmdLD)
        ElseIf ((e.Control) And (e.KeyCode = Keys.D)) Then
            '# forms to cdsl
            ChangeDp(CmdCDSL)
        ElseIf ((e.Control) And (e.KeyCode = Keys.Q)) Then
            '# forms to nsdl
            ChangeDp(CmdNSDL)
        End If
    End Sub
#End Region

End Class
