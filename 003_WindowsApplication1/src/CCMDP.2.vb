' Keeps a DevExpress NavBarControl in step with the depositories this session may use, and
' switches between them on request. The constructor copies the given list into DepositoryShown,
' stores the nav control and calls OnInitialise. OnInitialise shows only the groups for listed
' depositories and expands the one for CurrentDepository. SelectDp runs CheckDp first, and only
' then updates CurrentDepository and raises DpChanged. CheckDp can explain a refusal with a
' tooltip on the calling control. GetCurrentDpForm maps the current depository back to its form.
Option Compare Text

Imports DevExpress.XtraNavBar


Public Class CCMDP
    Inherits CCMDPBase

    Implements IDisposable

    'an event which can be subscribed to by forms willing to know the dp that is shown in nav bar changed likes of cdsl to nsdl
    Public Event DpChanged(ByVal pNewDp As Depository)

    ''' <summary>
    ''' Single tooltip control reused for every refusal message in CheckDp and released in
    ''' Dispose(Boolean).
    ''' </summary>
    Dim moCCMToolTip As New CCMToolTipCtrl
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The order matters: DepositoryShown and NavCtrl must be set before OnInitialise, because both
    ''' group visibility and group expansion read them.
    ''' </summary>
    Public Sub New(ByVal pDpList As List(Of Depository), ByRef pNavCtrl As DevExpress.XtraNavBar.NavBarControl)
        Me.New()
        MyBase.DepositoryShown.AddRange(pDpList.Select(Function(dp) New DpDetail(dp)))
        NavCtrl = pNavCtrl
        OnInitialise()
    End Sub

    Private Sub ShowDepositoryGroup()
        ' Groups are matched by Name only, so any group with another name keeps whatever
        ' visibility it already had.
        For Each lvNvGrp As NavBarGroup In NavCtrl.Groups
            If lvNvGrp.Name = "LdNavGrp" Then
                lvNvGrp.Visible = CheckDPShownContain(New DpDetail(Depository.LD))
            ElseIf lvNvGrp.Name = "CDSLNavGrp" Then
                lvNvGrp.Visible = CheckDPShownContain(New DpDetail(Depository.CDSL))
            ElseIf lvNvGrp.Name = "NSDLNavGrp" Then
                lvNvGrp.Visible = CheckDPShownContain(New DpDetail(Depository.NSDL))
            End If
        Next
    End Sub

    Private Sub ExpandCurrentDp()
        ' If CurrentDepository is none of the three values, no group is expanded and the existing
        ' expansion state is left alone.
        If CurrentDepository = Depository.LD Then
            ExpandOnlyOneGroup(NavCtrl.Groups("LdNavGrp"))
        ElseIf CurrentDepository = Depository.CDSL Then
            ExpandOnlyOneGroup(NavCtrl.Groups("CDSLNavGrp"))
        ElseIf CurrentDepository = Depository.NSDL Then
            ExpandOnlyOneGroup(NavCtrl.Groups("NSDLNavGrp"))
        End If
    End Sub

    'mainly to avoid the fact that forms which dont have nav will not be able to subscribe to DpNavCtrl
    Public Sub RaiseDpGotChanged(ByVal pNewDp As Depository)
        RaiseEvent DpChanged(pNewDp)
    End Sub

    ''' <summary>
    ''' Every group is collapsed before the chosen one is expanded, so at most one group is open
    ''' afterwards.
    ''' </summary>
    Public Sub ExpandOnlyOneGroup(ByRef group As NavBarGroup)
        For Each lvNvGrp As NavBarGroup In NavCtrl.Groups
            lvNvGrp.Expanded = False
        Next
        group.Expanded = True
    End Sub

    Public Sub OnInitialise()
        ' Visibility is set before expansion so the expanded group is one the user can actually
        ' see.
        ShowDepositoryGroup()
        ExpandCurrentDp()
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order and the first failure wins. For example, with CDSL current and
    ''' CDSL listed, a request for CDSL fails with "Same As Previous". When sender is Nothing, the
    ''' method refuses silently.
    ''' </summary>
    Public Function CheckDp(ByVal pChangedDp As DpDetail, Optional ByVal sender As Object = Nothing) As Boolean
        If Not CheckDPShownContain(pChangedDp) Then
            If sender IsNot Nothing Then
                moCCMToolTip.ShowToolTip(sender, "Option not present.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            End If
            Return False
        ElseIf pChangedDp.DpType.Equals(CurrentDepository) Then
            If sender IsNot Nothing Then
                moCCMToolTip.ShowToolTip(sender, "Selected Depository Same As Previous Depository.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            End If
            Return False
        End If
        ' A depository that is listed and not current is still refused when its third-party flag
        ' is set. A type without a Case falls through to True.
        Select Case pChangedDp.DpType
            Case Depository.LD
                If IsLDThirdParty Then
                    If sender IsNot Nothing Then
                        moCCMToolTip.ShowToolTip(sender, "Third Party Ld Software Found.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    End If
                    Return False
                End If
            Case Depository.NSDL
                If IsNSDLThirdParty Then
                    If sender IsNot Nothing Then
                        moCCMToolTip.ShowToolTip(sender, "Third Party NSDL Software Found.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    End If
                    Return False
                End If
            Case Depository.CDSL
                If IsCDSLThirdParty Then
                    If sender IsNot Nothing Then
                        moCCMToolTip.ShowToolTip(sender, "Third Party CDSL Software Found.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    End If
                    Return False
                End If
        End Select
        Return True
    End Function

    'this is the main function which will be used to switch dp
    Public Function SelectDp(ByVal pChangedDp As DpDetail, Optional ByVal sender As Object = Nothing) As Boolean
        ' CurrentDepository and DpChanged are touched only after CheckDp passes, so a refused
        ' request changes no state and raises no event.
        If Not CheckDp(pChangedDp, sender) Then
            Return False
        End If
        CurrentDepository = pChangedDp.DpType
        RaiseEvent DpChanged(CurrentDepository)
        Return True
    End Function

    Public Function CheckDPShownContain(ByVal pChangedDp As DpDetail) As Boolean
        ' Matching uses DpType only, so any other DpDetail fields are ignored. An empty
        ' DepositoryShown gives False.
        Dim oDP = DepositoryShown.Where(Function(dp) dp.DpType = pChangedDp.DpType).Select(Function(dp) dp).ToList.FirstOrDefault()
        If oDP Is Nothing Then
            Return False
        End If
        Return True
    End Function

    Public Function GetCurrentDpForm() As Object
        Dim oDP = DepositoryShown.Where(Function(dp) dp.DpType = CurrentDepository).Select(Function(dp) dp).ToList.FirstOrDefault()
        If oDP Is Nothing Then
            ' When the current depository is not in DepositoryShown, FrmCore is returned as the
            ' fallback form.
            Return FrmCore
        End If
        Return oDP.DpForm
    End Function


    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The flag makes a second Dispose call a no-op. With disposing False, the tooltip control
        ' is left alone.
        If Not Me.disposedValue Then
            If disposing Then
                moCCMToolTip.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
