' Tracks which depository (LD, CDSL or NSDL) is active for a DevExpress navigation bar and decides
' whether a switch to another one is allowed. The list constructor wraps each enabled depository
' in a DpDetail. OnInitialise then hides the nav groups of depositories that are not shown and
' expands only the current depository's group. SelectDp runs CheckDp's checks, stores the new
' CurrentDepository and raises DpChanged. CheckDp can also be called alone to test a switch, and
' it shows a tooltip on the sender explaining any refusal. Option Compare Text makes the
' group-name comparisons with = case-insensitive.
Option Compare Text

Public Class CCMDP
    Inherits WindowsApplication1.CCMDPBase
    Implements IDisposable
    ''' <summary>
    ''' Leaves NavCtrl unset and does not call OnInitialise, so a caller using this constructor must
    ''' assign NavCtrl before calling OnInitialise, which walks NavCtrl.Groups.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ctooltip = New CCMToolTipCtrl
    End Sub
    Public Sub New(ByVal pDpList As List(Of CCMDPBase.Depository), ByRef pNavCtrl As DevExpress.XtraNavBar.NavBarControl)
        Me.New()
        ' Each depository gets a DpDetail with no form or text, so GetCurrentDpForm returns
        ' Nothing for these entries until a form is assigned.
        Me.DepositoryShown.AddRange(pDpList.Select(Function(d) New DpDetail(d)))
        ' NavCtrl has to be assigned before OnInitialise runs, because both of its steps read the
        ' groups of this control.
        MyBase.NavCtrl = pNavCtrl
        Me.OnInitialise()
    End Sub

    Public Event DpChanged(ByVal pNewDp As WindowsApplication1.CCMDPBase.Depository)

    Private Sub ControlModification()
        ' Groups whose names match none of the three are left untouched, and a depository missing
        ' from DepositoryShown has its group hidden.
        For Each groups As DevExpress.XtraNavBar.NavBarGroup In NavCtrl.Groups
            If groups.Name = "NavBarLD" Then
                groups.Visible = Me.CheckDPShownContain(New DpDetail(CCMDPBase.Depository.LD))
            ElseIf groups.Name = "NavBarCDSL" Then
                groups.Visible = Me.CheckDPShownContain(New DpDetail(CCMDPBase.Depository.CDSL))
            ElseIf groups.Name = "NavBarNSDL" Then
                groups.Visible = Me.CheckDPShownContain(New DpDetail(CCMDPBase.Depository.NSDL))
            End If
        Next
    End Sub
    Private Sub FixtheFocus()
        Dim LDGr As DevExpress.XtraNavBar.NavBarGroup
        If Me.CurrentDepository = Depository.LD Then
            LDGr = Me.NavCtrl.Groups("NavBarLD")
            ExpandOnlyOneGroup(LDGr)
        ElseIf Me.CurrentDepository = Depository.CDSL Then
            LDGr = Me.NavCtrl.Groups("NavBarCDSL")
            ExpandOnlyOneGroup(LDGr)
        ElseIf Me.CurrentDepository = Depository.NSDL Then
            LDGr = Me.NavCtrl.Groups("NavBarNSDL")
            ExpandOnlyOneGroup(LDGr)
        End If
    End Sub
    ''' <summary>
    ''' Raises DpChanged without running CheckDp and without changing CurrentDepository, unlike
    ''' SelectDp.
    ''' </summary>
    Public Sub RaiseDpGotChanged(ByVal pNewDp As Depository)

        RaiseEvent DpChanged(pNewDp)
    End Sub
    ''' <summary>
    ''' Collapses every group first, so exactly the given group ends up expanded.
    ''' </summary>
    Public Sub ExpandOnlyOneGroup(ByRef group As DevExpress.XtraNavBar.NavBarGroup)
        For Each g As DevExpress.XtraNavBar.NavBarGroup In NavCtrl.Groups
            g.Expanded = False
        Next

        group.Expanded = True
    End Sub
    Dim ctooltip As CCMToolTipCtrl = Nothing
    Public Sub OnInitialise()
        Me.ControlModification()
        Me.FixtheFocus()
    End Sub

    ''' <summary>
    ''' Checks run in this order: depository not shown, then already current, then the target's
    ''' third-party flag. The first failure returns False and, when sender is given, shows its
    ''' message as a tooltip beside sender. Example: with LD current and CDSL shown and
    ''' CDSLTHIRDPARTY set to " y", selecting CDSL returns False, because the flag trims and
    ''' uppercases to "Y".
    ''' </summary>
    Public Function CheckDp(ByVal pChangedDp As DpDetail, Optional ByVal sender As Object = Nothing) As Boolean

        If Not CheckDPShownContain(pChangedDp) Then
            If sender IsNot Nothing Then Me.ctooltip.ShowToolTip(sender, "The Depository Service is not enabled.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If pChangedDp.DpType.Equals(CurrentDepository) = True Then
            If sender IsNot Nothing Then Me.ctooltip.ShowToolTip(sender, "This Depository is currently focused.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Select Case pChangedDp.DpType
                Case Depository.LD
                    If IsLDThirdParty Then
                        If sender IsNot Nothing Then Me.ctooltip.ShowToolTip(sender, "Two Depository service can not be used at the same time.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Return False
                    End If
                Case Depository.NSDL
                    If IsNSDLThirdParty Then
                        If sender IsNot Nothing Then Me.ctooltip.ShowToolTip(sender, "Two Depository service can not be used at the same time.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Return False
                    End If
                Case Depository.CDSL
                    If IsCDSLThirdParty Then
                        If sender IsNot Nothing Then Me.ctooltip.ShowToolTip(sender, "Two Depository service can not be used at the same time.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Return False
                    End If
            End Select

            Return True
        End If

    End Function
    Public Function SelectDp(ByVal pChangedDp As DpDetail, Optional ByVal sender As Object = Nothing) As Boolean
        If Not Me.CheckDp(pChangedDp, sender) Then Return False
        ' CurrentDepository is set before the event fires, so handlers that read it see the new
        ' value.
        Me.CurrentDepository = pChangedDp.DpType
        RaiseEvent DpChanged(Me.CurrentDepository)
        Return True

    End Function

    ''' <summary>
    ''' Matches on DpType only, ignoring form and text; duplicate entries still count as a single
    ''' match.
    ''' </summary>
    Public Function CheckDPShownContain(ByVal pChangedDp As DpDetail) As Boolean

        Dim lstDpDetail As DpDetail = Me.DepositoryShown.Where(Function(p) p.DpType = pChangedDp.DpType).Select(Function(p) p).ToList.FirstOrDefault

        If lstDpDetail Is Nothing Then Return False
        Return True

    End Function
    Public Function GetCurrentDpForm() As Object
        Dim lstdetail As DpDetail = Me.DepositoryShown.Where(Function(p) p.DpType = CurrentDepository).Select(Function(pp) pp).ToList.FirstOrDefault
        ' Returns an empty string rather than Nothing when the current depository is not listed,
        ' so callers receive either a String or the stored DpForm.
        If lstdetail Is Nothing Then Return ""
        Return lstdetail.DpForm
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean

    ''' <summary>
    ''' The flag is set even when disposing is False. The tooltip control is disposed only on the
    ''' first call with disposing True, and later calls do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.ctooltip.Dispose()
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
#End Region
End Class
