' Stand-in for the DevExpress.XtraEditors editors: each holds an EditValue, shows it formatted by its Properties,
' takes typed text back (masks decide what is accepted), raises EditValueChanging/EditValueChanged and validates.
' The text, check box or picture is a System.Windows.Forms control inside the editor.
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' <summary>An editor: holds EditValue, applies its Properties, hands the inner control's keys and mouse on.</summary>
    Public Class BaseEdit
        Inherits Control

        Private Shared ReadOnly ErrorMarks As New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}
        Protected Friend ReadOnly Item As RepositoryItem
        Private _value As Object
        Private _errorText As String = ""
        Private _styleController As IStyleController
        Protected Inner As Control
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Modified As EventHandler
        Public Property IsModified As Boolean
        Public Property EnterMoveNextControl As Boolean
        Public Property MenuManager As Object
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipController As ToolTipController

        Public Sub New()
            Item = CreateProperties()
            Item.OwnerEdit = Me
            SetStyle(ControlStyles.Selectable, True)
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItem
            Return New RepositoryItem
        End Function

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 20)
            End Get
        End Property

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return Item
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Item.LookAndFeel
            End Get
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return Item.ReadOnly
            End Get
            Set(value As Boolean)
                Item.ReadOnly = value
            End Set
        End Property

        Public Property ToolTipIconType As ToolTipIconType
        Public Property ShowToolTips As Boolean = True
        Public Property ErrorIconAlignment As ErrorIconAlignment

        ''' <summary>Puts the inner control in the editor and hands its events on as the editor's own.</summary>
        Protected Sub Host(c As Control)
            Inner = c
            c.Dock = DockStyle.Fill
            Controls.Add(c)
            MyBase.TabStop = False
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.PreviewKeyDown, Sub(s, e) OnPreviewKeyDown(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler c.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler c.Click, Sub(s, e) OnClick(e)
            AddHandler c.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler c.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler c.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler c.MouseWheel, Sub(s, e) OnMouseWheel(e)
            AddHandler c.GotFocus, Sub(s, e) MyBase.OnGotFocus(e)
            AddHandler c.LostFocus, Sub(s, e) If BoxLeft Then MyBase.OnLostFocus(e)
        End Sub

        ''' <summary>True once the focus has gone on to another control of the editor's form: not while a message box or the
        ''' stand-in's wait form (which DevExpress shows without taking the focus) holds it, nor when the leave was refused.</summary>
        Protected ReadOnly Property BoxLeft As Boolean
            Get
                Return Not Contains(TryCast(GetContainerControl(), ContainerControl)?.ActiveControl)
            End Get
        End Property

        Public Overridable Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                ChangeEditValue(value, True)
            End Set
        End Property


        ''' <summary>Changes the value unless an EditValueChanging handler cancels; shows it when asked.</summary>
        Protected Function ChangeEditValue(value As Object, show As Boolean) As Boolean
            If Object.Equals(_value, value) Then
                If show Then UpdateDisplay()
                Return True
            End If
            Dim e As New ChangingEventArgs(_value, value)
            RaiseEvent EditValueChanging(Me, e)
            Item.RaiseEditValueChanging(Me, e)
            If e.Cancel Then
                UpdateDisplay()
                Return False
            End If
            _value = e.NewValue
            If show OrElse Not Object.Equals(e.NewValue, value) Then UpdateDisplay()
            IsModified = True
            OnEditValueChanged()
            Return True
        End Function

        ''' <summary>Sets the value without raising its change events, as a change of the Properties does.</summary>
        Protected Sub SetValueQuietly(value As Object)
            _value = value
            UpdateDisplay()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Item.RaiseMouseWheel(Me, e)
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            Item.RaiseEditValueChanged(Me, EventArgs.Empty)
            RaiseEvent Modified(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Shows the current value in the inner control.</summary>
        Protected Overridable Sub UpdateDisplay()
        End Sub

        ''' <summary>The Properties changed: show them.</summary>
        Protected Friend Overridable Sub OnPropertiesChanged()
            Dim look = If(_styleController?.Appearance, Nothing)
            look?.ApplyTo(Me)
            If Inner IsNot Nothing Then look?.ApplyTo(Inner)
            Item.Appearance.ApplyTo(Me)
            If Inner IsNot Nothing Then Item.Appearance.ApplyTo(Inner)
            UpdateDisplay()
        End Sub

        Public Property StyleController As IStyleController
            Get
                Return _styleController
            End Get
            Set(value As IStyleController)
                _styleController = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return [GetType]().Name
            End Get
        End Property

        ''' <summary>True while the editor or its inner control has the focus.</summary>
        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        ''' <summary>Tab stops are the inner control's; the editor itself only hands the focus on.</summary>
        Public Shadows Property TabStop As Boolean
            Get
                Return If(Inner Is Nothing, MyBase.TabStop, Inner.TabStop)
            End Get
            Set(value As Boolean)
                If Inner Is Nothing Then MyBase.TabStop = value Else Inner.TabStop = value
            End Set
        End Property

        Public Property ErrorText As String
            Get
                Return _errorText
            End Get
            Set(value As String)
                _errorText = If(value, "")
                ErrorMarks.SetError(Me, _errorText)
            End Set
        End Property


        ''' <summary>Runs the Validating handlers; false when one cancels.</summary>
        Public Overridable Function DoValidate() As Boolean
            Dim e As New CancelEventArgs
            OnValidating(e)
            If Not e.Cancel Then OnValidated(EventArgs.Empty)
            Return Not e.Cancel
        End Function

        Public Overridable Sub Reset()
            EditValue = Nothing
        End Sub

        Public Overridable Sub SelectAll()
        End Sub

        ''' <summary>As on Windows, a disabled editor left runs no leave-check, nor does one while another runs (Mono raises one as
        ''' the other's message box takes the focus); a check that puts the focus on a box (this one, as "can not be left
        ''' blank" does, or the next, as "go on to the courier" does) ends the move there: the move that raised it is dropped,
        ''' and the focus goes to that box without checking this one again. A box whose check refuses the move keeps the focus,
        ''' as on Windows (Mono's message box took it and gave it back to no box, so typing went nowhere until a click). A hidden
        ''' box is not checked either (HiddenByItself), nor one that the focus passes through while another box's Leave runs
        ''' (Create User's password, clicked while the empty user name's Leave put the focus back).</summary>
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            If (Not Enabled AndAlso ContainsFocus) OrElse HiddenByItself OrElse _disabledUnchecked OrElse _leaveCheck IsNot Nothing OrElse (_leaving IsNot Nothing AndAlso _leaving IsNot Me) OrElse ByMdiActivation() Then Return
            If _checkedLeave Then
                _checkedLeave = False
                Return
            End If
            ' Mono moves the focus twice for one click in a text box: a move refused once is refused again, unasked.
            If _refused AndAlso _refusedText = Text Then
                e.Cancel = True
                Return
            End If
            Dim leaving = ContainsFocus
            CommitText()
            Dim container = TryCast(GetContainerControl(), ContainerControl)
            Dim before = container?.ActiveControl
            _leaveCheck = Me
            _focusAsked = Nothing
            Try
                MyBase.OnValidating(e)
                Item.RaiseValidating(Me, e)
            Finally
                _leaveCheck = Nothing
            End Try
            If Not leaving OrElse Not IsHandleCreated Then Return
            Dim asked = _focusAsked
            Dim now = container?.ActiveControl
            If asked Is Nothing AndAlso now IsNot before AndAlso now IsNot Nothing AndAlso now IsNot Me AndAlso Not Contains(now) AndAlso now.Focused Then asked = now
            If asked IsNot Nothing Then e.Cancel = True
            If Not e.Cancel Then Return
            If asked Is Nothing OrElse asked Is Me Then
                _refused = True
                _refusedText = Text
                Dim f = FindForm()
                BeginInvoke(New Action(Sub()
                                           _refused = False
                                           ReleaseCapture(f)
                                           If Not ContainsFocus AndAlso Inner IsNot Nothing AndAlso Inner.CanFocus Then Inner.Focus()
                                       End Sub))
            Else
                BeginInvoke(New Action(Sub()
                                           If Not ContainsFocus OrElse Not asked.CanFocus Then Return
                                           _checkedLeave = True
                                           asked.Focus()
                                           _checkedLeave = False
                                       End Sub))
            End If
        End Sub
        ''' <summary>As on Windows, where the box entered holds the focus while the box left is validated, a message that the
        ''' left box's Validated shows gives the focus to the box entered: Mono moves the focus only after the checks, and the
        ''' message gave it back to the box left, whose move on ran its Validated again, and its message, after each OK (the
        ''' client master's KRA tab, the third holder's mobile number left with Tab).</summary>
        Protected Overrides Sub OnValidated(e As EventArgs)
            If ByMdiActivation() Then Return
            Dim before = _leftValidated
            Dim entered = TryCast(GetContainerControl(), ContainerControl)?.ActiveControl
            If ContainsFocus AndAlso entered IsNot Nothing AndAlso Not Contains(entered) AndAlso entered IsNot Me Then _leftValidated = Me
            Try
                MyBase.OnValidated(e)
            Finally
                _leftValidated = before
            End Try
        End Sub

        ''' <summary>As on Windows, where activating an MDI child validates nothing: Mono's MdiClient.ActivateChild makes the child
        ''' the MDI window's active control, which validated the child's focused box (twice as a screen opened, before the user
        ''' typed: Brokerage Reduction's "Client Code Cannot Blank").</summary>
        Private Function ByMdiActivation() As Boolean
            Dim f = FindForm()
            If f Is Nothing OrElse Not f.IsMdiChild Then Return False
            Return New System.Diagnostics.StackTrace(False).GetFrames().Any(Function(fr) fr.GetMethod()?.Name = "ActivateChild" AndAlso fr.GetMethod().DeclaringType?.Name = "MdiClient")
        End Function

        ''' <summary>True while a box's Leave or Validating check runs (it puts the focus where it wants), or the Validated of a
        ''' box left (the move goes on to the box entered).</summary>
        Friend Shared ReadOnly Property InLeaveCheck As Boolean
            Get
                Return _leaveCheck IsNot Nothing OrElse _leaving IsNot Nothing OrElse _leftValidated IsNot Nothing
            End Get
        End Property
        Private _checkedLeave As Boolean
        Private _disabledUnchecked As Boolean
        Private Shared _lastEntered As BaseEdit
        Private _refused As Boolean
        Private _refusedText As String
        Private Shared _leaveCheck As BaseEdit
        Private Shared _leftValidated As BaseEdit
        Private Shared _focusAsked As Control
        Private Shared _leaving As BaseEdit
        Private Shared _leaveFocus As BaseEdit
        Private Shared _keptIn As BaseEdit

        ''' <summary>Focuses the editor; asked for during a leave-check, it is where that check leaves the focus.</summary>
        Public Shadows Function Focus() As Boolean
            If _leaveCheck IsNot Nothing Then _focusAsked = Me
            If _leaving IsNot Nothing Then _leaveFocus = Me
            Return MyBase.Focus()
        End Function

        ''' <summary>Takes typed text into the value (editors that do so only on leaving).</summary>
        Protected Overridable Sub CommitText()
        End Sub

        ''' <summary>As DevExpress does, the editor raises its GotFocus when its inner control takes the focus (a click or Tab
        ''' into it), once, also when the editor itself was focused and hands the focus on to it; and its LostFocus once as
        ''' that control loses the focus to another control (a click or Tab elsewhere), not as the editor hands it on.</summary>
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If Inner IsNot Nothing AndAlso Inner.CanFocus Then Inner.Focus() Else MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If Inner Is Nothing OrElse Not Inner.CanFocus Then MyBase.OnLostFocus(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            _disabledUnchecked = False
            _lastEntered = Me
            MyBase.OnEnter(e)
            Item.RaiseEnter(Me, e)
            If Inner IsNot Nothing Then Item.AppearanceFocused.ApplyTo(Inner)
        End Sub

        ''' <summary>Hidden while its parent shows. Such a box is not left by the user: Windows moves the focus off a box as it is
        ''' hidden or disabled, where Mono keeps it the form's active control and leaves it at the next move, so it neither takes
        ''' its text nor shows its value again then, which would undo what code has set in it since.</summary>
        Protected ReadOnly Property HiddenByItself As Boolean
            Get
                Return Not Visible AndAlso Parent IsNot Nothing AndAlso Parent.Visible
            End Get
        End Property

        ''' <summary>As on Windows, a box that the focus passes through while another's Leave runs (its handler shows a message
        ''' and puts the focus back on its own box) raises no Leave: Mono raised it, and two empty boxes' checks answered each
        ''' other without end. Nor does a box entered before another's Validating check has run (Mono enters the next box
        ''' first, Windows checks first and enters none when the check refuses): that check's message and its focus back on
        ''' its own box left it, and Create User's refused password brought "Re-Enter Password does not Match" after it. A
        ''' Leave handler that puts the focus on a box (its own, as "Last Name Cannot be Blank" does) ends the move there: Mono
        ''' moves the focus twice for one click in a box, and the second move, which left that box again and showed the
        ''' message again, keeps the focus in it unchecked.</summary>
        Protected Overrides Sub OnLeave(e As EventArgs)
            If _leaving Is Nothing AndAlso (_leaveCheck Is Nothing OrElse _leaveCheck Is Me) AndAlso Not _disabledUnchecked AndAlso Not LeftForMdiParent() Then
                _leaving = Me
                Dim kept = _keptIn Is Me
                _leaveFocus = Nothing
                Try
                    If kept Then
                        MyBase.Focus()
                    Else
                        MyBase.OnLeave(e)
                        Item.RaiseLeave(Me, e)
                    End If
                Finally
                    _leaving = Nothing
                End Try
                If Not kept AndAlso _leaveFocus IsNot Nothing AndAlso _leaveFocus.ContainsFocus AndAlso IsHandleCreated Then
                    _keptIn = _leaveFocus
                    Dim f = FindForm()
                    BeginInvoke(New Action(Sub()
                                               _keptIn = Nothing
                                               ReleaseCapture(f)
                                           End Sub))
                End If
            End If
            If Not HiddenByItself Then OnPropertiesChanged()
            If Inner IsNot Nothing AndAlso Item.AppearanceFocused.Options.UseBackColor AndAlso Not Item.Appearance.Options.UseBackColor Then Inner.BackColor = SystemColors.Window
        End Sub

        ''' <summary>As on Windows, where a message box takes the mouse from the box clicked: Mono gave it the mouse once the
        ''' message had closed, and the next click anywhere went to that box.</summary>
        Private Shared Sub ReleaseCapture(c As Control)
            If c Is Nothing Then Return
            If c.Capture Then c.Capture = False
            For Each child As Control In c.Controls
                ReleaseCapture(child)
            Next
        End Sub

        ''' <summary>As on Windows, where a click on the MDI window's background or menu leaves the focus in its child, a box
        ''' raises no Leave when Mono moves the focus there: a box's Leave check, whose message gave the focus back to that
        ''' window as it closed, came again after each OK.</summary>
        Private Function LeftForMdiParent() As Boolean
            Dim f = FindForm()
            If f Is Nothing OrElse Not f.IsMdiChild OrElse f.MdiParent Is Nothing Then Return False
            Return f.MdiParent.ContainsFocus AndAlso Not f.MdiParent.MdiChildren.Any(Function(c) c.ContainsFocus)
        End Function

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Item.RaiseClick(Me, e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Item.RaiseKeyPress(Me, e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Item.RaiseKeyDown(Me, e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Enter AndAlso EnterMoveNextControl AndAlso Parent IsNot Nothing Then
                Parent.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            End If
        End Sub

        ''' <summary>The box entered last, once disabled (itself, not with its form under a message box), runs no leave-check
        ''' (Leave, Validating) until it is entered again: on Windows the focus that a message box took from it comes back to
        ''' it and, as it is disabled, goes on to the next control; Mono kept it as the box left last, and ran its check on the
        ''' next box focused once it was enabled and cleared again (after a save, Add's code box took no typing: the reason
        ''' master's description "can not be Left Empty", the scheme master's charges "Cannot be Less than Zero").</summary>
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Not Enabled AndAlso Inner IsNot Nothing Then Item.AppearanceDisabled.ApplyTo(Inner)
            If Not Enabled AndAlso _lastEntered Is Me AndAlso Parent IsNot Nothing AndAlso Parent.Enabled Then _disabledUnchecked = True
        End Sub

        Private _customDisplayText As CustomDisplayTextEventHandler
        ''' <summary>Raised when the editor's text for a value is made: Properties.CustomDisplayText with this editor as sender.</summary>
        Public Custom Event CustomDisplayText As CustomDisplayTextEventHandler
            AddHandler(value As CustomDisplayTextEventHandler)
                If _customDisplayText Is Nothing Then AddHandler Item.CustomDisplayText, AddressOf OnCustomDisplayText
                _customDisplayText = CType([Delegate].Combine(_customDisplayText, value), CustomDisplayTextEventHandler)
            End AddHandler
            RemoveHandler(value As CustomDisplayTextEventHandler)
                _customDisplayText = CType([Delegate].Remove(_customDisplayText, value), CustomDisplayTextEventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As CustomDisplayTextEventArgs)
                If _customDisplayText IsNot Nothing Then _customDisplayText(sender, e)
            End RaiseEvent
        End Event
        Private Sub OnCustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
            RaiseEvent CustomDisplayText(Me, e)
        End Sub
        ''' <summary>Holds back the editor's layout while its text is recomputed.</summary>
        Public Sub BeginUpdate()
            SuspendLayout()
        End Sub
        Public Sub EndUpdate()
            ResumeLayout()
        End Sub

        Protected Overrides Sub OnMouseHover(e As EventArgs)
            MyBase.OnMouseHover(e)
            Item.RaiseMouseHover(Me, e)
        End Sub
    End Class

    ''' <summary>A one-line text editor on a TextBox.</summary>
    Public Class TextEdit
        Inherits BaseEdit
        Private _showing As Boolean
        Private _entering As Boolean

        Public Sub New()
            Dim box As New TextBoxMaskBox With {.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
            MaskBox = box
            Host(box)
            AddHandler box.TextChanged, AddressOf BoxTextChanged
            AddHandler box.KeyPress, AddressOf BoxKeyPress
            AddHandler box.KeyDown, AddressOf BoxKeyDown
            AddHandler box.Validating, Sub(s, e) If Not Properties.Mask.Accepts(box.Text, True) Then e.Cancel = Not InvalidValueAccepted(box.Text)
            ' Mono raises Enter before the box has the focus: it shows the value as a focused box does (no value: no text, as
            ' the NullText is never text), so that typing does not go in after the NullText.
            AddHandler box.Enter, Sub()
                                      _entering = True
                                      UpdateDisplay()
                                      _entering = False
                                  End Sub
            ' Typed text becomes the value as the box is left, before it shows the value again (Leave comes before Validating);
            ' as the focus then goes (Mono moves it after the checks), it shows the value as an editor without the focus does
            ' (no value: its NullText). A box whose leave was refused, or whose focus a message box took, is not left.
            AddHandler box.Leave, Sub()
                                      If HiddenByItself Then Return
                                      CommitText()
                                      UpdateDisplay()
                                  End Sub
            AddHandler box.LostFocus, Sub() If BoxLeft Then UpdateDisplay()
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(Item, RepositoryItemTextEdit)
            End Get
        End Property

        Public ReadOnly Property MaskBox As TextBoxMaskBox
        Public Event InvalidValue As InvalidValueExceptionEventHandler

        ''' <summary>Text the mask refuses: InvalidValue handlers decide; by default the error shows and the focus stays.</summary>
        Private Function InvalidValueAccepted(text As String) As Boolean
            Dim e As New InvalidValueExceptionEventArgs("Invalid value", text)
            RaiseEvent InvalidValue(Me, e)
            If e.ExceptionMode = ExceptionMode.DisplayError Then ErrorText = e.ErrorText
            Return e.ExceptionMode = ExceptionMode.Ignore OrElse e.ExceptionMode = ExceptionMode.NoAction
        End Function

        Public Overrides Property Text As String
            Get
                Return MaskBox.Text
            End Get
            Set(value As String)
                MaskBox.Text = value
            End Set
        End Property

        ''' <summary>When typing changes the value at once (popup editors take text on leaving).</summary>
        Protected Overridable ReadOnly Property TakesTextWhileTyping As Boolean
            Get
                Return True
            End Get
        End Property

        Private Sub BoxTextChanged(sender As Object, e As EventArgs)
            If Not _showing AndAlso TakesTextWhileTyping Then ChangeEditValue(ParseText(MaskBox.Text), False)
            OnTextChanged(e)
        End Sub

        Private Sub BoxKeyPress(sender As Object, e As KeyPressEventArgs)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim t = MaskBox.Text.Remove(MaskBox.SelectionStart, MaskBox.SelectionLength).Insert(MaskBox.SelectionStart, e.KeyChar)
            If Not Properties.Mask.Accepts(t, False) Then e.Handled = True
        End Sub

        Private Sub BoxKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter AndAlso Properties.ValidateOnEnterKey AndAlso Not e.Handled Then DoValidate()
        End Sub

        ''' <summary>The value that typed text stands for.</summary>
        Protected Overridable Function ParseText(text As String) As Object
            Select Case Properties.Mask.MaskType
                Case MaskType.Numeric
                    Dim d As Decimal
                    If Decimal.TryParse(text, Globalization.NumberStyles.Currency, Nothing, d) Then Return d
                    Return Nothing
                Case MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                    Dim d As Date
                    If Date.TryParseExact(text, Properties.Mask.EditMask, Nothing, Globalization.DateTimeStyles.None, d) OrElse Date.TryParse(text, d) Then Return d
                    Return Nothing
            End Select
            If TypeOf EditValue Is Decimal OrElse TypeOf EditValue Is Double OrElse TypeOf EditValue Is Integer Then
                Dim d As Decimal
                If Decimal.TryParse(text, d) Then Return Convert.ChangeType(d, EditValue.GetType())
            End If
            Return text
        End Function

        Protected Overrides Sub CommitText()
            If Not TakesTextWhileTyping Then ChangeEditValue(ParseText(MaskBox.Text), True)
        End Sub

        ''' <summary>Shows the value: edit format while focused (no value: no text), display format otherwise.</summary>
        Protected Overrides Sub UpdateDisplay()
            If MaskBox Is Nothing Then Return
            Dim shown As String
            Dim focused = MaskBox.Focused OrElse _entering
            If focused AndAlso Not String.IsNullOrEmpty(Properties.EditFormat.FormatString) Then
                shown = Properties.EditFormat.GetDisplayText(EditValue)
            ElseIf focused AndAlso (EditValue Is Nothing OrElse TypeOf EditValue Is DBNull) Then
                shown = ""
            Else
                shown = DisplayText(EditValue)
                ' Nor the NullText that a look-up shows for a value that no row holds (a code box cleared with "").
                If focused AndAlso shown = Properties.NullText Then shown = ""
            End If
            If shown <> MaskBox.Text Then
                _showing = True
                Dim at = MaskBox.SelectionStart
                MaskBox.Text = shown
                MaskBox.SelectionStart = Math.Min(at, shown.Length)
                _showing = False
            End If
        End Sub

        Protected Overridable Function DisplayText(value As Object) As String
            Return Properties.GetDisplayText(value)
        End Function

        Protected Friend Overrides Sub OnPropertiesChanged()
            If MaskBox Is Nothing Then Return
            Dim p = Properties
            MaskBox.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            MaskBox.CharacterCasing = p.CharacterCasing
            MaskBox.PasswordChar = p.PasswordChar
            MaskBox.UseSystemPasswordChar = p.UseSystemPasswordChar
            MaskBox.ReadOnly = p.ReadOnly
            MaskBox.BorderStyle = If(p.BorderStyle = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            MaskBox.TextAlign = If(p.Appearance.TextOptions.HAlignment = HorzAlignment.Far, HorizontalAlignment.Right, If(p.Appearance.TextOptions.HAlignment = HorzAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
            MyBase.OnPropertiesChanged()
        End Sub

        Public Overrides Sub SelectAll()
            MaskBox.SelectAll()
        End Sub

        Public Sub DeselectAll()
            MaskBox.DeselectAll()
        End Sub

        Public Overloads Sub [Select](start As Integer, length As Integer)
            MaskBox.Select(start, length)
        End Sub

        Public Property SelectionStart As Integer
            Get
                Return MaskBox.SelectionStart
            End Get
            Set(value As Integer)
                MaskBox.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return MaskBox.SelectionLength
            End Get
            Set(value As Integer)
                MaskBox.SelectionLength = value
            End Set
        End Property

        Public Property SelectedText As String
            Get
                Return MaskBox.SelectedText
            End Get
            Set(value As String)
                MaskBox.SelectedText = value
            End Set
        End Property

        Public Sub Copy()
            MaskBox.Copy()
        End Sub

        Public Sub Paste()
            MaskBox.Paste()
        End Sub

        Public Sub Cut()
            MaskBox.Cut()
        End Sub

        Public Sub ScrollToCaret()
            MaskBox.ScrollToCaret()
        End Sub
    End Class

    ''' <summary>The text box inside a text editor.</summary>
    Public Class TextBoxMaskBox
        Inherits TextBox
        Public ReadOnly Property OwnerEdit As TextEdit
            Get
                Return TryCast(Parent, TextEdit)
            End Get
        End Property

        ''' <summary>As on Windows, where a double click is two clicks on one box, a click on a box without the focus is a click:
        ''' Mono's X11 layer took a quick click on another box, at the same point of it as the click before (boxes of one size
        ''' one under the other), for a double click, which focuses nothing, so the typing went into the box before.</summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg = &H203 AndAlso Not Focused Then m.Msg = &H201
            MyBase.WndProc(m)
        End Sub
    End Class

    ''' <summary>A multi-line text editor.</summary>
    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            MaskBox.Multiline = True
            MaskBox.AcceptsReturn = True
            MaskBox.ScrollBars = ScrollBars.Vertical
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function
        ''' <summary>Its events can be handled as the editor's own (Handles editor.Properties.Event).</summary>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(Item, RepositoryItemMemoEdit)
            End Get
        End Property
        Public Property Lines As String()
            Get
                Return MaskBox.Lines
            End Get
            Set(value As String())
                MaskBox.Lines = value
            End Set
        End Property
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 96)
            End Get
        End Property
        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If MaskBox Is Nothing Then Return
            MaskBox.ScrollBars = Properties.ScrollBars
            MaskBox.WordWrap = Properties.WordWrap
            MaskBox.AcceptsTab = Properties.AcceptsTab
        End Sub
        Public Property UseOptimizedRendering As Boolean
    End Class

    ''' <summary>A text editor with buttons beside it; a click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly _strip As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            Controls.Add(_strip)
            _strip.SendToBack()
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(Item, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>Raises the click events of <paramref name="button"/> as a mouse click on it would.</summary>
        Public Sub PerformClick(button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
            OnButtonClick(e)
        End Sub

        Protected Overridable Sub OnButtonClick(e As ButtonPressedEventArgs)
        End Sub

        ''' <summary>A click on a button: the editor takes the focus first (its box, or itself where its text box is hidden, so that
        ''' leaving it runs its leave-check: the SIP details' trigger day fills the period's start), unless the box left refuses
        ''' it, then the button acts.</summary>
        Private Sub ClickButton(button As EditorButton)
            If Not ContainsFocus Then
                If MaskBox.CanFocus Then MaskBox.Focus() Else Focus()
            End If
            If ContainsFocus OrElse Not CanFocus Then PerformClick(button)
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If _strip Is Nothing OrElse MaskBox Is Nothing Then Return
            MaskBox.ReadOnly = Properties.ReadOnly OrElse Properties.TextEditStyle = TextEditStyles.DisableTextEditor
            MaskBox.Visible = Properties.TextEditStyle <> TextEditStyles.HideTextEditor
            _strip.Controls.Clear()
            For Each b In Properties.Buttons
                If Not b.Visible Then Continue For
                Dim eb = b
                Dim btn As New EditorButtonControl With {.Text = b.DisplayText(), .Image = b.Image, .Enabled = b.Enabled AndAlso Not Properties.ReadOnly,
                    .Width = If(b.Width > 0, b.Width, 20), .Height = Height, .Margin = Padding.Empty, .FlatStyle = FlatStyle.Flat, .TabStop = False}
                AddHandler btn.Click, Sub() ClickButton(eb)
                _strip.Controls.Add(btn)
            Next
        End Sub
    End Class

    ''' <summary>A button of an editor: as in the library, a click on it takes no focus, so the box it stands beside is not
    ''' left (which ran that box's leave-check, and a blank required list could not be opened by its own button).</summary>
    Friend Class EditorButtonControl
        Inherits Button
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    ''' <summary>A button editor whose drop-down button opens a popup under it.</summary>
    Public Class PopupBaseEdit
        Inherits ButtonEdit
        Private _drop As PopupDrop
        Public Event QueryPopUp As CancelEventHandler
        Public Event Popup As EventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPopupBase
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return DirectCast(Item, RepositoryItemPopupBase)
            End Get
        End Property

        Protected Overrides ReadOnly Property TakesTextWhileTyping As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub New()
            AddHandler MaskBox.MouseDown, Sub() If Properties.TextEditStyle = TextEditStyles.DisableTextEditor AndAlso Not IsPopupOpen Then ShowPopup()
        End Sub

        ''' <summary>F4 and Alt+Down open or close the popup (before the form's menu takes Alt); while it is open, its keys go to it.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Return TakeKey(keyData) OrElse MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Private Function TakeKey(keyData As Keys) As Boolean
            If keyData = Keys.F4 OrElse keyData = (Keys.Alt Or Keys.Down) Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
                Return True
            End If
            Return IsPopupOpen AndAlso PopupKey(keyData)
        End Function

        ''' <summary>The popup window. It keeps the keyboard while it is open (Mono's drop-downs do), so it hands the keys and
        ''' typed characters on to its editor, whose box keeps the focus.</summary>
        Private Class PopupDrop
            Inherits ToolStripDropDown
            Private ReadOnly _edit As PopupBaseEdit
            Public Sub New(edit As PopupBaseEdit)
                _edit = edit
            End Sub
            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                If keyData = Keys.Back AndAlso Not _edit.MaskBox.ReadOnly Then
                    Dim box = _edit.MaskBox
                    If box.SelectionLength = 0 AndAlso box.SelectionStart > 0 Then box.Select(box.SelectionStart - 1, 1)
                    box.SelectedText = ""
                    Return True
                End If
                Dim ch = TypedChar(keyData)
                If ch <> Nothing AndAlso Not _edit.MaskBox.ReadOnly AndAlso Not ContainsFocus Then
                    _edit.MaskBox.SelectedText = ch
                    Return True
                End If
                Return _edit.TakeKey(keyData) OrElse MyBase.ProcessCmdKey(msg, keyData)
            End Function

            ''' <summary>The character a key types (letters, digits, space and . - /): while the drop-down holds the keyboard no
            ''' character comes, so a key is typed into the editor's box here (unless the list itself has the focus).</summary>
            Private Shared Function TypedChar(keyData As Keys) As Char
                Dim key = keyData And Keys.KeyCode
                Dim shift = (keyData And Keys.Modifiers) = Keys.Shift
                If (keyData And Keys.Modifiers) <> Keys.None AndAlso Not shift Then Return Nothing
                Select Case key
                    Case Keys.A To Keys.Z : Return If(shift, ChrW(AscW("A"c) + key - Keys.A), ChrW(AscW("a"c) + key - Keys.A))
                    Case Keys.D0 To Keys.D9 : If Not shift Then Return ChrW(AscW("0"c) + key - Keys.D0)
                    Case Keys.NumPad0 To Keys.NumPad9 : Return ChrW(AscW("0"c) + key - Keys.NumPad0)
                    Case Keys.Space : Return " "c
                    Case Keys.OemPeriod, Keys.Decimal : Return "."c
                    Case Keys.OemMinus, Keys.Subtract : Return If(shift, "_"c, "-"c)
                    Case Keys.Oem2, Keys.Divide : Return "/"c
                End Select
                Return Nothing
            End Function
            ''' <summary>Once closed, the popup (each opening makes its own) is disposed on the screen's thread: left to the
            ''' finalizer, its hosted list's Dispose called Mono's X11 layer from the finalizer's thread and ended the program
            ''' (NullReferenceException in DestroyOffscreenDrawable) some time after a user had picked from look-up lists.</summary>
            Protected Overrides Sub OnClosed(e As ToolStripDropDownClosedEventArgs)
                MyBase.OnClosed(e)
                If IsHandleCreated Then BeginInvoke(New Action(AddressOf Dispose)) Else Dispose()
            End Sub
            ''' <summary>Closes as the Escape key does, which also gives the keyboard back (Close alone keeps it under Mono).</summary>
            Public Sub Dismiss()
                If Not ProcessDialogKey(Keys.Escape) OrElse Visible Then Close()
            End Sub
        End Class

        ''' <summary>A key pressed while the popup is open; true when the popup took it (Escape closes it).</summary>
        Protected Overridable Function PopupKey(key As Keys) As Boolean
            If key <> Keys.Escape Then Return False
            ClosePopup()
            Return True
        End Function

        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            Select Case e.Button.Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.[Default]
                    If IsPopupOpen Then ClosePopup() Else ShowPopup()
            End Select
        End Sub

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _drop IsNot Nothing AndAlso _drop.Visible
            End Get
        End Property

        ''' <summary>The control the popup shows; Nothing for no popup.</summary>
        Protected Overridable Function CreatePopupControl() As Control
            Return Nothing
        End Function

        Public Overridable Sub ShowPopup()
            If Properties.ReadOnly OrElse Not Enabled Then Return
            Dim e As New CancelEventArgs
            RaiseEvent QueryPopUp(Me, e)
            If e.Cancel OrElse Not Properties.RaiseQueryPopUp(Me) Then Return
            Dim content = CreatePopupControl()
            If content Is Nothing Then Return
            _drop = New PopupDrop(Me) With {.AutoSize = True, .Padding = Padding.Empty}
            Dim host As New ToolStripControlHost(content) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = content.Size}
            _drop.Items.Add(host)
            AddHandler _drop.Closed, AddressOf DropClosed
            RaisePopupEvents()
            If IsHandleCreated Then _drop.Show(Me, New Point(0, Height))
        End Sub

        Protected Sub RaisePopupEvents()
            RaiseEvent Popup(Me, EventArgs.Empty)
            Properties.RaisePopup(Me)
        End Sub

        ''' <summary>The popup closed by the user (a click outside it, its button, Escape or Enter) raises Closed, as a value taken
        ''' from it does (the firm lists' Closed fills the branch and zone look-ups).</summary>
        Private Sub DropClosed(sender As Object, e As ToolStripDropDownClosedEventArgs)
            If sender IsNot _drop Then Return
            _drop = Nothing
            RaiseClosed(If(e.CloseReason = ToolStripDropDownCloseReason.Keyboard, PopupCloseMode.Cancel, PopupCloseMode.Normal))
        End Sub

        Protected Sub RaiseClosed(mode As PopupCloseMode)
            RaiseEvent Closed(Me, New ClosedEventArgs(mode))
        End Sub

        ''' <summary>Closes the popup; <paramref name="value"/> becomes the value when accepted.</summary>
        Protected Sub ClosePopup(value As Object, accept As Boolean)
            Dim e As New CloseUpEventArgs(value, accept)
            RaiseEvent CloseUp(Me, e)
            Properties.RaiseCloseUp(Me, e)
            Dim drop = _drop
            _drop = Nothing
            If drop IsNot Nothing Then drop.Dismiss()
            If e.AcceptValue Then ChangeEditValue(e.Value, True)
            RaiseClosed(If(accept, PopupCloseMode.Normal, PopupCloseMode.Cancel))
        End Sub

        Public Sub ClosePopup()
            If _drop IsNot Nothing Then _drop.Dismiss()
            _drop = Nothing
        End Sub

        Public Sub CancelPopup()
            ClosePopup()
        End Sub
    End Class

    ''' <summary>A date editor; its popup is a month calendar.</summary>
    Public Class DateEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(Item, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As Date
            Get
                Dim v = EditValue
                If TypeOf v Is Date Then Return CDate(v)
                Dim d As Date
                If v IsNot Nothing AndAlso Date.TryParse(Convert.ToString(v), d) Then Return d
                Return Date.MinValue
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ParseText(text As String) As Object
            If String.IsNullOrWhiteSpace(text) Then Return Nothing
            Dim d As Date
            Dim fmt = If(Properties.EditFormat.FormatString, "")
            If (fmt.Length > 1 AndAlso Date.TryParseExact(text, fmt, Nothing, Globalization.DateTimeStyles.None, d)) OrElse Date.TryParse(text, d) Then Return d
            Return EditValue
        End Function

        Protected Overrides Function CreatePopupControl() As Control
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
            If DateTime <> Date.MinValue Then cal.SetDate(DateTime)
            AddHandler cal.DateSelected, Sub(s, e) ClosePopup(e.Start.Date, True)
            Return cal
        End Function

        ''' <summary>A date's text set by code is its value at once (a typed one becomes it on leaving).</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                CommitText()
            End Set
        End Property
    End Class

    ''' <summary>A text editor with a drop-down list of Properties.Items.</summary>
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit
        Private _lastIndex As Integer = -1
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(Item, RepositoryItemComboBox)
            End Get
        End Property

        Protected Overrides ReadOnly Property TakesTextWhileTyping As Boolean
            Get
                Return Properties.TextEditStyle = TextEditStyles.Standard
            End Get
        End Property

        Protected Overrides Function ParseText(text As String) As Object
            For Each it In Properties.Items
                If String.Equals(Convert.ToString(it), text) Then Return it
            Next
            Return text
        End Function

        Public Property SelectedIndex As Integer
            Get
                Return IndexOf(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value), Nothing)
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Dim i = SelectedIndex
                Return If(i >= 0, Properties.Items(i), Nothing)
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property

        Private Function IndexOf(value As Object) As Integer
            For i = 0 To Properties.Items.Count - 1
                If ListSource.SameValue(Properties.Items(i), value) Then Return i
                Dim ic = TryCast(Properties.Items(i), ImageComboBoxItem)
                If ic IsNot Nothing AndAlso ListSource.SameValue(ic.Value, value) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex Then
                _lastIndex = i
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
                Properties.RaiseSelectedIndexChanged(Me)
            End If
        End Sub

        Protected Overrides Function CreatePopupControl() As Control
            ' In the editor's font, which its height is measured in: drawn in the drop-down's larger one, a list of one item was
            ' shorter than its item, and Mono's ListBox ended the program on a click in it (Mail Merge Master's sub category).
            Dim list As New ListBox With {.Width = Math.Max(Width, 80), .IntegralHeight = False, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle, .Font = Font}
            For Each it In Properties.Items
                list.Items.Add(it)
            Next
            list.Height = Math.Min(Math.Max(1, Properties.Items.Count), Properties.DropDownRows) * list.ItemHeight + 4
            list.SelectedIndex = SelectedIndex
            AddHandler list.Click, Sub() If list.SelectedIndex >= 0 Then ClosePopup(list.SelectedItem, True)
            AddHandler list.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter AndAlso list.SelectedIndex >= 0 Then ClosePopup(list.SelectedItem, True)
            Return list
        End Function

        ''' <summary>Text set by code is the value at once, as typed text is when the box is left.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                If Not TakesTextWhileTyping Then CommitText()
            End Set
        End Property
    End Class

    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemImageComboBox
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return DirectCast(Item, RepositoryItemImageComboBox)
            End Get
        End Property
        Protected Overrides Function ParseText(text As String) As Object
            For Each o In Properties.Items
                Dim it = TryCast(o, ImageComboBoxItem)
                If it IsNot Nothing AndAlso it.Description = text Then Return it.Value
            Next
            Return EditValue
        End Function
    End Class

    ''' <summary>A look-up: shows the display member of the row whose value member is EditValue; the popup lists the rows.</summary>
    Public Class LookUpEditBase
        Inherits PopupBaseEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEditBase
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEditBase
            Get
                Return DirectCast(Item, RepositoryItemLookUpEditBase)
            End Get
        End Property

        Private _list As DataGridView

        Public Sub New()
            AddHandler MaskBox.TextChanged, Sub() If IsPopupOpen Then MoveTo(RowStartingWith(MaskBox.Text))
        End Sub

        ''' <summary>The row that shows <paramref name="text"/>, else the first whose text begins with it; -1 for none.</summary>
        Private Function RowStartingWith(text As String) As Integer
            Dim rows = Properties.GetRows()
            If rows Is Nothing OrElse String.IsNullOrEmpty(text) Then Return -1
            Dim shown = rows.Cast(Of Object).Select(Function(r) Convert.ToString(Properties.GetPropertyValue(r, Properties.ShownMember))).ToList()
            Dim i = shown.FindIndex(Function(t) String.Equals(t, text, StringComparison.CurrentCultureIgnoreCase))
            Return If(i >= 0, i, shown.FindIndex(Function(t) t.StartsWith(text, StringComparison.CurrentCultureIgnoreCase)))
        End Function

        Private Sub MoveTo(index As Integer)
            If _list Is Nothing OrElse index < 0 OrElse index >= _list.Rows.Count Then Return
            _list.CurrentCell = _list.Rows(index).Cells(0)
        End Sub

        ''' <summary>While the list is open, Up and Down move through it and Enter takes the row.</summary>
        Protected Overrides Function PopupKey(key As Keys) As Boolean
            If _list Is Nothing OrElse _list.Rows.Count = 0 Then Return MyBase.PopupKey(key)
            Dim at = If(_list.CurrentRow Is Nothing, -1, _list.CurrentRow.Index)
            Select Case key
                Case Keys.Down : MoveTo(Math.Min(at + 1, _list.Rows.Count - 1))
                Case Keys.Up : MoveTo(Math.Max(at - 1, 0))
                Case Keys.Enter
                    If at < 0 Then Return MyBase.PopupKey(Keys.Escape)
                    ClosePopup(Properties.GetPropertyValue(Properties.GetRows()(at), Properties.KeyMember), True)
                Case Else : Return MyBase.PopupKey(key)
            End Select
            Return True
        End Function

        ''' <summary>Typed text takes the row that shows it, else the first row whose text begins with it.</summary>
        Protected Overrides Function ParseText(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            If text = Properties.GetDisplayText(EditValue) Then Return EditValue
            Dim i = RowStartingWith(text)
            If i >= 0 Then Return Properties.GetPropertyValue(Properties.GetRows()(i), Properties.KeyMember)
            Dim e = Properties.RaiseProcessNewValue(Me, text)
            If e.Handled Then Return Properties.GetKeyValueByDisplayText(Convert.ToString(e.DisplayValue))
            Return EditValue
        End Function

        ''' <summary>A text set by code picks the row that shows it, as choosing it from the list does.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Dim key = If(String.IsNullOrEmpty(value), Nothing, Properties.GetKeyValueByDisplayText(value))
                If key IsNot Nothing Then EditValue = key
            End Set
        End Property

        ''' <summary>The data row of the current value.</summary>
        Public Function GetSelectedDataRow() As Object
            Return Properties.GetRowByKeyValue(EditValue)
        End Function

        Public Function GetColumnValue(fieldName As String) As Object
            Return ListSource.GetValue(GetSelectedDataRow(), fieldName)
        End Function

        Public Property ItemIndex As Integer
            Get
                Dim rows = Properties.GetRows()
                Dim r = GetSelectedDataRow()
                Return If(rows Is Nothing OrElse r Is Nothing, -1, rows.IndexOf(r))
            End Get
            Set(value As Integer)
                Dim rows = Properties.GetRows()
                If rows Is Nothing OrElse value < 0 OrElse value >= rows.Count Then
                    EditValue = Nothing
                Else
                    EditValue = Properties.GetPropertyValue(rows(value), Properties.KeyMember)
                End If
            End Set
        End Property

        Public Sub RefreshEditValue()
            ChangeEditValue(EditValue, True)
        End Sub

        ''' <summary>The list opens on the row of the value, as in the library: Mono's grid takes its first row as it is shown,
        ''' so a look-up that hides its text (the client master's KRA occupation, found again) showed no sign of its value.</summary>
        Public Overrides Sub ShowPopup()
            MyBase.ShowPopup()
            If IsPopupOpen Then MoveTo(ItemIndex)
        End Sub

        ''' <summary>The visible columns of the popup list (all fields when none are named).</summary>
        Protected Overridable Function PopupColumns() As List(Of Tuple(Of String, String))
            Return Properties.PopupColumns()
        End Function

        ''' <summary>The list of rows, filled cell by cell (a grid bound off a form shows no rows); the current row is the value's.</summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim rows = Properties.GetRows()
            If rows Is Nothing Then Return Nothing
            Dim cols = PopupColumns()
            Dim grid As New DataGridView With {.ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .TabStop = False,
                .ColumnHeadersVisible = Properties.ShowHeader, .Width = Math.Max(Math.Max(Width, Properties.PopupWidth), 110 * cols.Count), .Height = 22 * (Math.Min(Math.Max(rows.Count, 1), Properties.DropDownRows) + 1) + 4}
            For Each c In cols
                grid.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = c.Item2, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            Next
            For Each r In rows
                grid.Rows.Add(cols.Select(Function(c) Properties.GetPropertyValue(r, c.Item1)).ToArray())
            Next
            _list = grid
            MoveTo(ItemIndex)
            AddHandler grid.CellClick, Sub(s, e) If e.RowIndex >= 0 Then ClosePopup(Properties.GetPropertyValue(rows(e.RowIndex), Properties.KeyMember), True)
            Return grid
        End Function
    End Class

    Public Class LookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function

        ''' <summary>Its events can be handled as the editor's own (Handles editor.Properties.Event).</summary>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(Item, RepositoryItemLookUpEdit)
            End Get
        End Property

        Protected Overrides Function PopupColumns() As List(Of Tuple(Of String, String))
            ' As DevExpress's look-up does, an empty column list is filled with the data source's fields when the popup first opens.
            If Properties.Columns.Count = 0 Then Properties.PopulateColumns()
            Return MyBase.PopupColumns()
        End Function

        Public Overloads Function GetColumnValue(column As LookUpColumnInfo) As Object
            Return GetColumnValue(column.FieldName)
        End Function
    End Class

    ''' <summary>A drop-down list of check boxes; EditValue is the checked values joined by SeparatorChar.</summary>
    Public Class CheckedComboBoxEdit
        Inherits PopupContainerEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(Item, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property TakesTextWhileTyping As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function Joined() As String
            Return String.Join(Properties.SeparatorChar & " ", Properties.Items.Where(Function(i) i.Checked).Select(Function(i) Convert.ToString(i.Value)))
        End Function

        ''' <summary>Checks the items whose values, or the texts they show, the text names.</summary>
        Private Sub CheckFrom(value As Object)
            Dim names = Convert.ToString(value).Split(Properties.SeparatorChar).Select(Function(s) s.Trim()).ToList()
            For Each it In Properties.Items
                it.Checked = names.Contains(Convert.ToString(it.Value).Trim()) OrElse names.Contains(it.ToString().Trim())
            Next
        End Sub

        Public Overrides Property EditValue As Object
            Get
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                CheckFrom(value)
                MyBase.EditValue = If(value Is Nothing OrElse TypeOf value Is DBNull, value, Joined())
            End Set
        End Property

        Protected Overrides Function ParseText(text As String) As Object
            CheckFrom(text)
            Return Joined()
        End Function

        ''' <summary>Text set by code checks the items it names at once (typed text does when the box is left); a text that
        ''' names none of them stays as it is.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Dim names = Convert.ToString(value).Split(Properties.SeparatorChar).Select(Function(s) s.Trim()).ToList()
                If Properties.Items.Any(Function(i) names.Contains(Convert.ToString(i.Value).Trim()) OrElse names.Contains(i.ToString().Trim())) Then CommitText()
            End Set
        End Property

        Protected Overrides Function DisplayText(value As Object) As String
            Return String.Join(Properties.SeparatorChar & " ", Properties.Items.Where(Function(i) i.Checked).Select(Function(i) i.ToString()))
        End Function

        ''' <summary>Checks the items the value names and makes it the value.</summary>
        Public Sub SetEditValue(value As Object)
            EditValue = value
        End Sub

        Public Sub CheckAll()
            SetAll(True)
        End Sub

        Public Sub UnCheckAll()
            SetAll(False)
        End Sub

        Private Sub SetAll(state As Boolean)
            For Each it In Properties.Items
                it.Checked = state
            Next
            ChangeEditValue(Joined(), True)
        End Sub

        Public Sub RefreshEditValue()
            ChangeEditValue(Joined(), True)
        End Sub

        ''' <summary>Items filled from a data source are ticked as the value names them, and the value is the items ticked: an
        ''' empty value becomes "" (no change to its handlers), which screens read as text (cboUser.EditValue.ToString()).</summary>
        Friend Sub ItemsFilled()
            CheckFrom(EditValue)
            If EditValue Is Nothing OrElse TypeOf EditValue Is DBNull Then SetValueQuietly(Joined()) Else ChangeEditValue(Joined(), True)
        End Sub

        Public Sub New()
            AddHandler MaskBox.MouseDown, Sub() If Not IsPopupOpen Then ShowPopup()
        End Sub

        ''' <summary>The items with their check boxes; a click on an item ticks or clears it (where the list's own click
        ''' only selects it, the click is finished here), and so does Space.</summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim list As New CheckedListBox With {.CheckOnClick = True, .Width = Math.Max(Width, 120), .IntegralHeight = False}
            For Each it In Properties.Items
                list.Items.Add(it, it.Checked)
            Next
            list.Height = Math.Min(Math.Max(1, Properties.Items.Count), Properties.DropDownRows) * Math.Max(list.ItemHeight, list.Font.Height + 4) + 8
            AddHandler list.ItemCheck, Sub(s, e)
                                           Properties.Items(e.Index).Checked = (e.NewValue = CheckState.Checked)
                                           BeginInvoke(New Action(Sub() ChangeEditValue(Joined(), True)))
                                       End Sub
            Dim clicked = -1, before = False
            AddHandler list.MouseDown, Sub(s, e)
                                           clicked = list.IndexFromPoint(e.Location)
                                           If clicked >= 0 Then before = list.GetItemChecked(clicked)
                                       End Sub
            AddHandler list.MouseUp, Sub(s, e)
                                         Dim i = clicked
                                         If i >= 0 AndAlso i = list.IndexFromPoint(e.Location) Then BeginInvoke(New Action(Sub() If list.GetItemChecked(i) = before Then list.SetItemChecked(i, Not before)))
                                     End Sub
            Return list
        End Function

        ''' <summary>Unchecks every item and empties the value.</summary>
        Public Sub Clear()
            SetAll(False)
        End Sub
    End Class

    ''' <summary>The base of the check editors, as screens name it in casts.</summary>
    Public Class BaseCheckEdit
        Inherits BaseEdit
    End Class

    ''' <summary>A check box editor; EditValue is Properties.ValueChecked or ValueUnchecked.</summary>
    Public Class CheckEdit
        Inherits BaseCheckEdit
        Private ReadOnly _box As New CheckBox With {.AutoSize = False}
        Private _syncing As Boolean
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler

        Public Sub New()
            Host(_box)
            AddHandler _box.CheckStateChanged, AddressOf BoxChanged
            MyBase.EditValue = Properties.ValueUnchecked
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(Item, RepositoryItemCheckEdit)
            End Get
        End Property

        Private Sub BoxChanged(sender As Object, e As EventArgs)
            If _syncing Then Return
            If Not ChangeEditValue(If(_box.CheckState = CheckState.Checked, Properties.ValueChecked, If(_box.CheckState = CheckState.Indeterminate, Properties.ValueGrayed, Properties.ValueUnchecked)), False) Then UpdateDisplay()
        End Sub

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            Properties.RaiseCheckedChanged(Me)
        End Sub

        Protected Overrides Sub UpdateDisplay()
            _syncing = True
            _box.CheckState = CheckState
            _syncing = False
        End Sub

        Public Property Checked As Boolean
            Get
                Return ListSource.SameValue(EditValue, Properties.ValueChecked) OrElse (TypeOf EditValue Is Boolean AndAlso CBool(EditValue) AndAlso TypeOf Properties.ValueChecked Is Boolean)
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                If Checked Then Return CheckState.Checked
                If Properties.AllowGrayed AndAlso ListSource.SameValue(EditValue, Properties.ValueGrayed) Then Return CheckState.Indeterminate
                Return CheckState.Unchecked
            End Get
            Set(value As CheckState)
                EditValue = If(value = CheckState.Checked, Properties.ValueChecked, If(value = CheckState.Indeterminate, Properties.ValueGrayed, Properties.ValueUnchecked))
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                ' A control's text is never Nothing (a window is made with it).
                Return If(Properties.Caption, String.Empty)
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property

        Protected Friend Overrides Sub OnPropertiesChanged()
            _box.Text = Properties.Caption
            _box.Enabled = Not Properties.ReadOnly
            MyBase.OnPropertiesChanged()
        End Sub
    End Class

    ''' <summary>A picture editor on a PictureBox; a missing or unreadable picture shows blank.</summary>
    Public Class PictureEdit
        Inherits BaseEdit
        Private ReadOnly _pic As New PictureBox

        Public Sub New()
            ' a picture may lie on its parent's background (BackColor Transparent)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Host(_pic)
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPictureEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return DirectCast(Item, RepositoryItemPictureEdit)
            End Get
        End Property

        Public Property Image As Image
            Get
                Return _pic.Image
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            Dim v = EditValue
            If TypeOf v Is Image Then
                _pic.Image = DirectCast(v, Image)
            ElseIf TypeOf v Is Byte() Then
                Try
                    _pic.Image = Image.FromStream(New IO.MemoryStream(DirectCast(v, Byte())))
                Catch ex As ArgumentException
                    _pic.Image = Nothing
                End Try
            Else
                _pic.Image = Nothing
            End If
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            Select Case Properties.SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : _pic.SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : _pic.SizeMode = PictureBoxSizeMode.Zoom
                Case Else : _pic.SizeMode = PictureBoxSizeMode.CenterImage
            End Select
            _pic.BorderStyle = If(Properties.BorderStyle = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            MyBase.OnPropertiesChanged()
        End Sub
    End Class

    ''' <summary>A progress bar; Position is the value.</summary>
    Public Class ProgressBarControl
        Inherits BaseEdit
        Protected ReadOnly Bar As New ProgressBar

        Public Sub New()
            Host(Bar)
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemProgressBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return DirectCast(Item, RepositoryItemProgressBar)
            End Get
        End Property

        Public Property Position As Integer
            Get
                Return Bar.Value
            End Get
            Set(value As Integer)
                EditValue = value
            End Set
        End Property

        Public Sub PerformStep()
            Position = Math.Min(Bar.Maximum, Position + Properties.Step)
        End Sub

        Public Sub Increment(value As Integer)
            Position = Math.Min(Bar.Maximum, Position + value)
        End Sub

        Protected Overrides Sub UpdateDisplay()
            Bar.Minimum = Properties.Minimum
            Bar.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
            Dim v As Integer
            If EditValue IsNot Nothing AndAlso Integer.TryParse(Convert.ToString(EditValue), v) Then Bar.Value = Math.Max(Bar.Minimum, Math.Min(Bar.Maximum, v))
        End Sub
    End Class

    ''' <summary>A progress bar that runs without end.</summary>
    Public Class MarqueeProgressBarControl
        Inherits BaseEdit
        Private ReadOnly _bar As New ProgressBar With {.Style = ProgressBarStyle.Marquee}

        Public Sub New()
            Host(_bar)
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemMarqueeProgressBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return DirectCast(Item, RepositoryItemMarqueeProgressBar)
            End Get
        End Property

        Protected Friend Overrides Sub OnPropertiesChanged()
            _bar.MarqueeAnimationSpeed = If(Properties.Stopped, 0, Properties.MarqueeAnimationSpeed)
            MyBase.OnPropertiesChanged()
        End Sub
    End Class

    ''' <summary>A number editor with up and down buttons.</summary>
    Public Class SpinEdit
        Inherits ButtonEdit

        Public Sub New()
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.SpinUp))
            Properties.Buttons.Add(New EditorButton(ButtonPredefines.SpinDown))
            MyBase.EditValue = 0D
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemSpinEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(Item, RepositoryItemSpinEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Dim d As Decimal
                Decimal.TryParse(Convert.ToString(EditValue), d)
                Return d
            End Get
            Set(value As Decimal)
                EditValue = Clamp(value)
            End Set
        End Property

        Private Function Clamp(v As Decimal) As Decimal
            If Properties.MaxValue > Properties.MinValue Then v = Math.Max(Properties.MinValue, Math.Min(Properties.MaxValue, v))
            If Not Properties.IsFloatValue Then v = Math.Truncate(v)
            Return v
        End Function

        Protected Overrides Function ParseText(text As String) As Object
            Dim d As Decimal
            If Decimal.TryParse(text, d) Then Return Clamp(d)
            Return EditValue
        End Function

        ''' <summary>The one plain button a designer gives a spin editor stands for its up and down buttons, shown already.</summary>
        Protected Friend Overrides Sub OnPropertiesChanged()
            For Each b In Properties.Buttons.Where(Function(x) x.Kind = ButtonPredefines.Ellipsis)
                b.Visible = False
            Next
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            If e.Button.Kind = ButtonPredefines.SpinUp Then Value += Properties.Increment
            If e.Button.Kind = ButtonPredefines.SpinDown Then Value -= Properties.Increment
        End Sub
    End Class

    ''' <summary>An editor of a colour: its button opens the colour window, and the colour chosen becomes its EditValue.</summary>
    Public Class ColorPickEdit
        Inherits ButtonEdit

        Public Sub New()
            MyBase.EditValue = System.Drawing.Color.Empty
        End Sub

        Public Property Color As System.Drawing.Color
            Get
                Return If(TypeOf EditValue Is System.Drawing.Color, DirectCast(EditValue, System.Drawing.Color), System.Drawing.Color.Empty)
            End Get
            Set(value As System.Drawing.Color)
                EditValue = value
            End Set
        End Property

        Private Sub PickColor(sender As Object, e As ButtonPressedEventArgs) Handles Me.ButtonClick
            Using dialog As New ColorDialog With {.Color = Color}
                If dialog.ShowDialog(Me) = DialogResult.OK Then EditValue = dialog.Color
            End Using
        End Sub
    End Class

    ''' <summary>A group of radio buttons from Properties.Items; EditValue is the chosen item's value.</summary>
    Public Class RadioGroup
        Inherits BaseEdit
        Private ReadOnly _panel As New TableLayoutPanel
        Private _syncing As Boolean
        Private _index As Integer = -1
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Host(_panel)
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(Item, RepositoryItemRadioGroup)
            End Get
        End Property

        ''' <summary>
        ''' The chosen item: the one chosen last while it holds the edit value (items may share one value, such as the
        ''' Nothing that designers give them), else the first item holding it.
        ''' </summary>
        Public Property SelectedIndex As Integer
            Get
                If _index >= 0 AndAlso _index < Properties.Items.Count AndAlso Object.Equals(Properties.Items(_index).Value, EditValue) Then Return _index
                Return Properties.Items.GetItemIndexByValue(EditValue)
            End Get
            Set(value As Integer)
                Dim before = SelectedIndex
                _index = value
                Dim chosen = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
                If Not Object.Equals(EditValue, chosen) Then
                    EditValue = chosen
                ElseIf before <> SelectedIndex Then
                    UpdateDisplay()
                    RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                    Properties.RaiseSelectedIndexChanged(Me)
                End If
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            Properties.RaiseSelectedIndexChanged(Me)
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            If _panel Is Nothing Then Return
            _panel.Controls.Clear()
            Dim n = Properties.Items.Count
            Dim cols = If(Properties.Columns > 0, Properties.Columns, Math.Max(1, n))
            _panel.ColumnCount = cols
            _panel.ColumnStyles.Clear()
            For i = 1 To cols
                _panel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / cols))
            Next
            For i = 0 To n - 1
                Dim index = i
                Dim rb As New RadioButton With {.Text = Properties.Items(i).Description, .Enabled = Properties.Items(i).Enabled AndAlso Not Properties.ReadOnly, .AutoSize = True}
                AddHandler rb.CheckedChanged, Sub() If rb.Checked AndAlso Not _syncing Then SelectedIndex = index
                _panel.Controls.Add(rb)
            Next
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            _syncing = True
            Dim i = SelectedIndex
            For k = 0 To _panel.Controls.Count - 1
                DirectCast(_panel.Controls(k), RadioButton).Checked = (k = i)
            Next
            _syncing = False
        End Sub
    End Class
End Namespace
