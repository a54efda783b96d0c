' Gives each control on a form a line of help text that appears in the form's status bar when the
' control gets focus. SetControlInfo stores the form. RegisterAllEvents then fills FormControls
' through the base class's AddAllControls and builds a ClsControlHelperInfo for FrmCore forms.
' Next it creates an instance of the type argument CtrlInf_o and pairs its non-public fields with
' the controls of the same name. Each pair becomes a FieldAndInfo in Info and hooks the control's
' Enter event, whose handler finds the text again by name. Dispose unhooks those handlers by
' walking the same FormControls list.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.Utils

Public Class ClsControlInfo : Inherits ClsControlInfoBase : Implements IDisposable

    ''' <summary>
    ''' Created only when the form is a FrmCore, so it stays Nothing for other forms and Dispose
    ''' checks it before releasing.
    ''' </summary>
    Private moCtrlHelpInfo As ClsControlHelperInfo = Nothing
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' pForm must be an XtraForm; DirectCast throws InvalidCastException for any other type before
    ''' anything is registered.
    ''' </summary>
    Public Sub SetControlInfo(Of CtrlInf_o, CtrlHelpInfo)(ByVal pForm As Object)
        ControlForm = DirectCast(pForm, DevExpress.XtraEditors.XtraForm)
        RegisterAllEvents(Of CtrlInf_o, CtrlHelpInfo)()
    End Sub

#Region "Private Functions"
    Private Sub RegisterAllEvents(Of CtrlInf_o, CtrlHelpInfo)()
        ' Runs first because both the helper and the name join below read FormControls.
        GetAllControls()

        If TypeOf ControlForm Is FrmCore Then
            moCtrlHelpInfo = New ClsControlHelperInfo(FormControls)
            moCtrlHelpInfo.SetControlHelpInfo(Of CtrlHelpInfo)(ControlForm)
        End If
        ' CtrlInf_o needs a parameterless constructor; its field initializers run here, so
        ' GetValue below returns the help strings.
        moClassInstance = Activator.CreateInstance(GetType(CtrlInf_o))
        ' Fields declared with Dim in a class are Private, which is why NonPublic Or Instance is
        ' needed to find them.
        Dim mFields = moClassInstance.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The join is case-insensitive, so a control named "CTXTBANKCODE" pairs with field
        ' ctxtbankCode. Controls without a field get no handler, and fields without a control are
        ' ignored.
        Dim mControlInfoJoin = From ctrl In FormControls
                               Join Fld In mFields On ctrl.Name.ToUpper() Equals Fld.Name.ToUpper()
                               Select ctrl, ctrlInfo = Fld.GetValue(moClassInstance)

        For Each ctrl In mControlInfoJoin
            Info.Add(New FieldAndInfo(ctrl.ctrl.Name, ctrl.ctrlInfo))
            AddHandler ctrl.ctrl.Enter, AddressOf Control_Enter_Event
        Next
    End Sub

    Private Sub GetAllControls()
        AddAllControls(ControlForm)
    End Sub


    Private Sub TestSuperToolTip(ByVal ctrl As Object, ByVal pcMsg As String, ByVal pcFrmText As String)

        Dim mToolTipCtrl As New DevExpress.Utils.ToolTipController

        mToolTipCtrl.AllowHtmlText = True

        mToolTipCtrl.AutoPopDelay = 8000
        mToolTipCtrl.Rounded = True
        mToolTipCtrl.ShowBeak = True
        mToolTipCtrl.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip

        Dim toolTipItem2 As New ToolTipItem
        toolTipItem2.Font = New Drawing.Font("Bookman Old Style", 7.8)
        toolTipItem2.Text = pcMsg.Trim & " "
        toolTipItem2.Image = System.Drawing.Image.FromFile("G:\Alex\Practise\TestTest\note-32x32.png")


        Dim toolTipItem4 As New ToolTipItem
        toolTipItem4.Font = New Drawing.Font("Tahoma", 9, System.Drawing.FontStyle.Bold)
        toolTipItem4.Text = "Field Info"

        Dim toolTipItem3 As New ToolTipItem
        toolTipItem3.Font = New Drawing.Font("Bookman Old Style", 7.0, FontStyle.Bold)
        toolTipItem3.Text = "  ( Option )  " & pcFrmText & " "
        toolTipItem3.Appearance.ForeColor = Color.Blue


        Dim arg As New DevExpress.Utils.ToolTipControllerShowEventArgs
        Dim superTip4 As New SuperToolTip
        superTip4.AllowHtmlText = True
        superTip4.Items.Add(toolTipItem4)
        superTip4.Items.Add(toolTipItem2)
        superTip4.Items.AddSeparator()
        superTip4.Items.Add(toolTipItem3)


        arg.SuperTip = superTip4
        arg.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip

        ctrl.SuperTip = superTip4

        mToolTipCtrl.ShowHint(arg, ctrl)
    End Sub
#End Region

#Region "Events:"
    Private Sub Control_Enter_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The query is deferred and is enumerated only by FirstOrDefault below; it matches the
        ' sender's name to stored entries, ignoring case.
        Dim mCtrl = (From item In Info
                     Where item.ControlName.ToUpper().Equals(DirectCast(sender, Control).Name.ToUpper())
                     Select item)

        ' Text is shown only for FrmCore forms whose mCucat is "U" or "I"; in any other state
        ' Enter does nothing.
        If TypeOf ControlForm Is FrmCore AndAlso (TryCast(ControlForm, FrmCore).mCucat.Equals("U") OrElse TryCast(ControlForm, FrmCore).mCucat.Equals("I")) Then
            Dim mItem = mCtrl.FirstOrDefault()

            ' A control with no stored entry leaves the current caption untouched.
            If mItem Is Nothing Then
                Exit Sub
            End If
            DirectCast(ControlForm, FrmCore).itemStatusLbl.Visibility = BarItemVisibility.Always
            DirectCast(ControlForm, FrmCore).StatusLblCaption = mItem.ControlInfo
        End If

    End Sub
#End Region


#Region "IDisposable Support"

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' RemoveHandler on a control that was never hooked has no effect, so looping over
                ' every collected control is harmless.
                For Each ctrl As Control In FormControls
                    RemoveHandler ctrl.Enter, AddressOf Control_Enter_Event
                Next

                If moCtrlHelpInfo IsNot Nothing Then
                    moCtrlHelpInfo.Dispose()
                End If
                moCtrlHelpInfo = Nothing
                moClassInstance = Nothing
            End If
        End If
        ' Set outside the disposing branch, so a second call skips all cleanup.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region
End Class
