' A user control that lets the user choose head-office or branch login with a toggle inside a
' popup editor, and asks for a service URL when branch is chosen. The toggle state drives the
' editor caption, the popup width, whether the URL box sits in the popup and is shown, and the URL
' text colour. The URL box shows a placeholder that is cleared on entry and restored on leave when
' empty. The popup form is captured when the popup opens and is reused later to resize it.
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Popup

Public Class UCLoginType2

    ''' <summary>
    ''' The Enter and Leave handlers compare the trimmed text with this placeholder, so typing
    ''' exactly this string counts as no URL.
    ''' </summary>
    Private lcEnterUrlTxt As String = "Enter Service Url..."
    Private NormalForeColor As Drawing.Color = Drawing.Color.FromArgb(32, 31, 53)
    Private MessageForeColor As Drawing.Color = Drawing.Color.FromArgb(0, 192, 192)
    Private ReadOnly Property CurrentText As String
        Get
            Return IIf(togSwitchLoginType.IsOn, "Branch", "H.O.")
        End Get
    End Property

    Private ReadOnly Property TxtUrlForeColor As Drawing.Color
        Get
            If togSwitchLoginType.IsOn Then
                Return MessageForeColor
            End If
            Return NormalForeColor
        End Get
    End Property
    Public Property ServiceUri() As String
        Get
            Return txtServiceUrl.Text
        End Get
        Set(ByVal value As String)
            txtServiceUrl.Text = value
        End Set
    End Property
    ''' <summary>
    ''' The setter also stores the value in gLoginType. Any value that CInt does not map to Branch
    ''' turns the toggle off, which means H.O.
    ''' </summary>
    Public Property LoginType() As Object
        Get
            Return If(togSwitchLoginType.IsOn, generalmodule.LoginType.Branch, generalmodule.LoginType.HO)
        End Get
        Set(ByVal value As Object)
            gLoginType = CInt(value)
            togSwitchLoginType.IsOn = (CInt(value) = CInt(generalmodule.LoginType.Branch))
        End Set
    End Property

    Public Property ReadOnly_Type() As Boolean
        Get
            Return popConEditLoginType.Properties.ReadOnly
        End Get
        Set(value As Boolean)
            popConEditLoginType.Properties.ReadOnly = value
        End Set
    End Property
    Public Function ValidateLoginType() As System.Tuple(Of String, Boolean)
        ' Only branch login needs a URL. If the placeholder is still showing, the text is not
        ' empty, so it reaches the Uri check below and fails there.
        If (LoginType.Equals(generalmodule.LoginType.Branch)) Then
            If (String.IsNullOrEmpty(Me.txtServiceUrl.Text.Trim)) Then
                Return New Tuple(Of String, Boolean)("Enter Service Uri .", False)
            Else
                Try
                    ' The Uri is built only to test parsing. Any exception, such as a relative
                    ' address like "myhost/api", returns the "Proper" message.
                    Dim uri As New Uri(Me.txtServiceUrl.Text.Trim)
                Catch e As Exception
                    Return New Tuple(Of String, Boolean)("Enter Proper Service Uri .", False)
                End Try
            End If
        End If
        Return New Tuple(Of String, Boolean)(String.Empty, True)
    End Function
    ''' <summary>
    ''' PopUpForm stays Nothing until the popup has opened once, so toggling before then leaves the
    ''' width unchanged.
    ''' </summary>
    Private Sub SetPopUpWidth()
        If (togSwitchLoginType.IsOn) Then
            If Not PopUpForm Is Nothing Then
                PopUpForm.Width = 355
            End If
        Else
            If Not PopUpForm Is Nothing Then
                PopUpForm.Width = 210
            End If
        End If
    End Sub
    Private Sub UCLoginType_Load(sender As Object, e As EventArgs) Handles Me.Load
        popConEditLoginType.Text = CurrentText
        txtServiceUrl.ForeColor = TxtUrlForeColor
    End Sub
    Private Sub txtServiceUrl_Enter(sender As Object, e As EventArgs) Handles txtServiceUrl.Enter
        If Me.txtServiceUrl.Text.Trim.Equals(lcEnterUrlTxt) Then
            Me.txtServiceUrl.Text = String.Empty
            Me.txtServiceUrl.ForeColor = NormalForeColor
        End If
    End Sub
    Private Sub txtServiceUrl_Leave(sender As Object, e As EventArgs) Handles txtServiceUrl.Leave
        If String.IsNullOrEmpty(Me.txtServiceUrl.Text) Then
            Me.txtServiceUrl.Text = lcEnterUrlTxt
            Me.txtServiceUrl.ForeColor = MessageForeColor
        ElseIf Not Me.txtServiceUrl.Text.Trim.Equals(lcEnterUrlTxt) Then
            Me.txtServiceUrl.ForeColor = NormalForeColor
        Else
        End If
    End Sub
    Private Sub togSwitchLoginType_Toggled(sender As Object, e As EventArgs) Handles togSwitchLoginType.Toggled
        If (togSwitchLoginType.IsOn) Then
            ' The URL box is hosted in the popup only while branch is on, and is taken out again
            ' for H.O.
            Me.PopupContainerControl1.Controls.Add(Me.txtServiceUrl)
        Else
            Me.PopupContainerControl1.Controls.Remove(Me.txtServiceUrl)
        End If
        SetPopUpWidth()
        popConEditLoginType.Text = CurrentText
        txtServiceUrl.ForeColor = TxtUrlForeColor
        Me.txtServiceUrl.Visible = togSwitchLoginType.IsOn

        ' Every toggle resets the box to the placeholder and drops any typed URL. When branch is
        ' on, the colour set above is the placeholder colour.
        txtServiceUrl.Text = lcEnterUrlTxt
    End Sub
    ''' <summary>
    ''' One handler serves the toggle, the URL box and the control itself: Enter or Escape closes
    ''' the popup.
    ''' </summary>
    Private Sub togSwitchLoginType_KeyDown(sender As Object, e As KeyEventArgs) Handles togSwitchLoginType.KeyDown, txtServiceUrl.KeyDown, Me.KeyDown

        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Escape) Then

            Me.popConEditLoginType.ClosePopup()
        End If
    End Sub
    Private PopUpForm As PopupContainerForm = Nothing
    Private Sub popConEditLoginType_Popup(sender As Object, e As EventArgs) Handles popConEditLoginType.Popup
        Dim iPop As IPopupControl = CType(sender, IPopupControl)
        PopUpForm = CType(iPop.PopupWindow, PopupContainerForm)
        SetPopUpWidth()
        popConEditLoginType.Text = CurrentText
    End Sub
    Private Sub popConEditLoginType_Closed(sender As Object, e As ClosedEventArgs) Handles popConEditLoginType.Closed
        ' Moving focus here fires txtServiceUrl_Enter, which clears the placeholder so the user
        ' can type straight away.
        Me.txtServiceUrl.Focus()
        popConEditLoginType.Text = CurrentText
    End Sub
End Class
