' Hooks per-control info onto a form: the public SetControlInfo stores the form, gathers all its
' controls, adds help info when the form is a FrmCore, then creates a T and matches T's private
' fields to controls by name, saving each pair in Info. Entering a matched control on a FrmCore in
' one of two catalogues shows the form's tips button and hands it the info text. Dispose unhooks
' the Enter handlers and disposes the helper, so it belongs after SetControlInfo.
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Public Class ClsControlInfo
    Inherits ClsControlInfoBase
    Implements IDisposable

    Private moControlHelpers As ClsControlHelperInfo = Nothing
    Private mbDisposed As Boolean

    Public Sub New()

    End Sub

    ''' <summary>
    ''' ControlForm must be set before the private overload runs, since control gathering, the
    ''' FrmCore test and ctrlEnter all read it.
    ''' </summary>
    Public Sub SetControlInfo(Of CtrlInf_o, CtrlHelpInfo)(pForm As Object)

        ControlForm = pForm

        SetControlInfo(Of CtrlInf_o, CtrlHelpInfo)()

    End Sub

    Private Sub SetControlInfo(Of T, U)()

        Call AddFormControls()

        If TypeOf ControlForm Is FrmCore Then
            moControlHelpers = New ClsControlHelperInfo(FormControls)
            moControlHelpers.SetControlHelpInfo(Of U)(ControlForm)
        End If

        ' T needs a public parameterless constructor; the instance stays in moClassInstance until
        ' Dispose.
        moClassInstance = Activator.CreateInstance(GetType(T))

        Dim field As Reflection.FieldInfo() = moClassInstance.GetType.GetFields(Reflection.BindingFlags.Instance _
   Or Reflection.BindingFlags.NonPublic)

        ' Names compare in upper case, so control msAcctName meets field msacctname and Info gets
        ' (msAcctName, "ACCTNAME_"); controls without a matching field are left out and get no
        ' Enter handler.
        Dim controlAndInfo = (From ctrl In FormControls
                              Join f In field On ctrl.Name.ToUpper Equals f.Name.ToUpper()
                              Select ctrl, ctrlInfo = f.GetValue(moClassInstance))

        For Each cntrlInfo In controlAndInfo

            Info.Add(New FieldAndInfo(cntrlInfo.ctrl.Name, cntrlInfo.ctrlInfo))

            AddHandler cntrlInfo.ctrl.Enter, AddressOf ctrlEnter

        Next

    End Sub

    Private Sub AddFormControls()

        AddAllControls(ControlForm)

    End Sub

    ''' <summary>
    ''' Builds a super tip from a guide heading, the trimmed title with the image read from the
    ''' relative path APPIMG/KHDN.jpg, a separator and the function text in blue, assigns it to ctrl
    ''' late-bound and shows it with a new controller.
    ''' </summary>
    Private Sub ShowControlTip(ctrl As Object, strTitle As String, strInfo As String)

        Dim toolTipController1 As New ToolTipController
        toolTipController1.AllowHtmlText = True
        toolTipController1.AutoPopDelay = 8000
        toolTipController1.Rounded = True
        toolTipController1.ShowBeak = True
        toolTipController1.ToolTipType = ToolTipType.SuperTip

        Dim toolTip01 As New ToolTipItem()
        toolTip01.Font = New Font(FontFamily.GenericSansSerif, 7.8)
        toolTip01.Text = strTitle.Trim() & vbNewLine
        toolTip01.Image = Image.FromFile("APPIMG/KHDN.jpg")

        Dim toolTip02 As New ToolTipItem()
        toolTip02.Font = New Font(FontFamily.GenericSansSerif, 9.0F, FontStyle.Bold)
        toolTip02.Text = "SHTT: {Hướng dẫn sử dụng}"

        Dim toolTip03 As New ToolTipItem()
        toolTip03.Font = New Font(FontFamily.GenericSansSerif, 7.0F, FontStyle.Bold)
        toolTip03.Text = "Chức năng: " & strInfo & vbNewLine
        toolTip03.Appearance.ForeColor = Color.Blue

        Dim args As New ToolTipControllerShowEventArgs()
        Dim superTip1 As SuperToolTip = New SuperToolTip()
        superTip1.AllowHtmlText = True
        superTip1.Items.Add(toolTip02)
        superTip1.Items.Add(toolTip01)
        superTip1.Items.AddSeparator()
        superTip1.Items.Add(toolTip03)

        args.SuperTip = superTip1
        args.ToolTipType = ToolTipType.SuperTip

        ctrl.SuperTip = superTip1

        toolTipController1.ShowHint(args, ctrl)

    End Sub

    Private Sub ctrlEnter(sender As Object, e As EventArgs)

        Dim objForm As FrmCore = TryCast(ControlForm, FrmCore)

        If objForm Is Nothing Then Return

        ' Only the catalogues DMCHUNGTULON and DMBANGTULON show tips; Equals is case-sensitive
        ' here, unlike the name lookup below.
        If Not (objForm.mCucat.Equals("DMCHUNGTULON") OrElse objForm.mCucat.Equals("DMBANGTULON")) Then Return

        Dim objCurInfo = (From b As FieldAndInfo In Info Where b.ControlName.ToUpper.Equals(TryCast(sender, Control).Name.ToUpper) Select b).FirstOrDefault

        If objCurInfo Is Nothing Then Return

        ' BarbtnShowTips and mCurTips are reached late-bound, so the form must expose them; the
        ' stored text is the matched field's value.
        CType(CObj(ControlForm).BarbtnShowTips, BarStaticItem).Visibility = BarItemVisibility.Always
        CObj(ControlForm).mCurTips = objCurInfo.ControlInfo

    End Sub


#Region "IDisposable Support"

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The flag makes later calls do nothing; it is set even when disposing is False.
        If Not Me.mbDisposed Then
            If disposing Then
                ' Every gathered control is unhooked, including ones never hooked, which
                ' RemoveHandler tolerates.
                For Each cnt As Control In FormControls
                    RemoveHandler cnt.Enter, AddressOf ctrlEnter
                Next
                If moControlHelpers IsNot Nothing Then moControlHelpers.Dispose()
                moControlHelpers = Nothing
                moClassInstance = Nothing
            End If
        End If
        Me.mbDisposed = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
