' Lets the user pick a login type with a toggle inside a popup container edit: on means LDAP and
' shows a service URL text box in the popup, off means CC and hides it. The edit's text follows
' the toggle's on or off caption after load, toggling, opening and closing. Opening the popup
' captures its form so ResizeFormWidth can match its width to the toggle state. ValidateLoginType
' checks the URL only in LDAP mode. The URL box shows a default URI as placeholder text, which is
' cleared on entry and restored when the box is left empty.
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors.Popup

Public Class UCLoginType

    Private DefaultServiceUri As String = GetUmkuTekst(1330170)
    Private InActiveColor As Color = Color.FromArgb(32, 31, 53)
    Private ActiveColor As Color = Color.FromArgb(0, 192, 192)
    ''' <summary>
    ''' Set only in the Popup handler, so ResizeFormWidth does nothing until the popup has opened
    ''' once.
    ''' </summary>
    Private PopupForm As PopupContainerForm = Nothing

    Private ReadOnly Property ToggleText() As String
        Get
            Return IIf(togSwitchLoginType.IsOn, togSwitchLoginType.Properties.OnText, togSwitchLoginType.Properties.OffText)
        End Get
    End Property

    Private ReadOnly Property ToggleEditForeColor() As Color
        Get
            Return If(togSwitchLoginType.IsOn, ActiveColor, InActiveColor)
        End Get
    End Property

    Public ReadOnly Property ServiceUri() As String
        Get
            Return txtServiceUrl.Text
        End Get
    End Property

    Public ReadOnly Property LoginType()
        Get
            Return If(togSwitchLoginType.IsOn, e_LoginType.LDAP, e_LoginType.CC)
        End Get
    End Property

    ''' <summary>
    ''' Returns the message and the validity flag. CC always passes. LDAP fails with one message if
    ''' the trimmed URL is empty, and with another if the Uri constructor throws, for example on a
    ''' relative string.
    ''' </summary>
    Public Function ValidateLoginType() As Tuple(Of String, Boolean)

        If LoginType.Equals(e_LoginType.LDAP) Then
            If String.IsNullOrEmpty(txtServiceUrl.Text.Trim) Then
                Return New Tuple(Of String, Boolean)(GetUmkuTekst(1330465), False)
            Else
                Try
                    ' The Uri is built only to see whether parsing throws. Its value is never
                    ' used.
                    Dim Uri As Uri = New Uri(txtServiceUrl.Text.Trim)
                Catch ex As Exception
                    Return New Tuple(Of String, Boolean)(GetUmkuTekst(1330504), False)
                End Try
            End If
        End If

        Return New Tuple(Of String, Boolean)(String.Empty, True)
    End Function

    ''' <summary>
    ''' The popup is 330 wide in LDAP mode to make room for the URL box, and 142 when the box has
    ''' been removed.
    ''' </summary>
    Private Sub ResizeFormWidth()
        If togSwitchLoginType.IsOn Then
            If Not PopupForm Is Nothing Then
                PopupForm.Width = 330
            End If
        Else
            If Not PopupForm Is Nothing Then
                PopupForm.Width = 142
            End If
        End If
    End Sub

    Private Sub UCLoginType_Load(sender As Object, e As EventArgs) Handles Me.Load
        popConEditLoginType.Text = ToggleText 'Login Type

        txtServiceUrl.ForeColor = ToggleEditForeColor
    End Sub

    Private Sub txtLDAP_Enter(sender As Object, e As EventArgs) Handles txtServiceUrl.Enter
        ' The text is trimmed before the comparison, so the placeholder is cleared even with
        ' surrounding spaces.
        If txtServiceUrl.Text.Trim.Equals(DefaultServiceUri) Then
            txtServiceUrl.Text = String.Empty
            txtServiceUrl.ForeColor = InActiveColor
        End If
    End Sub

    Private Sub txtLDAP_Leave(sender As Object, e As EventArgs) Handles txtServiceUrl.Leave
        If String.IsNullOrEmpty(txtServiceUrl.Text) Then
            txtServiceUrl.Text = DefaultServiceUri
            txtServiceUrl.ForeColor = ActiveColor
        Else
            ' Text that still equals the default keeps its current color.
            If Not txtServiceUrl.Text.Trim.Equals(DefaultServiceUri) Then
                txtServiceUrl.ForeColor = InActiveColor
            End If
        End If
    End Sub

    Private Sub togType_Toggled(sender As Object, e As EventArgs) Handles togSwitchLoginType.Toggled

        ' The text box is added to or removed from the popup container, so it is part of the popup
        ' only in LDAP mode.
        If togSwitchLoginType.IsOn Then
            PopupContainerControl1.Controls.Add(txtServiceUrl)
        Else
            PopupContainerControl1.Controls.Remove(txtServiceUrl)
        End If

        ResizeFormWidth()

        popConEditLoginType.Text = ToggleText
        txtServiceUrl.ForeColor = ToggleEditForeColor
        txtServiceUrl.Visible = togSwitchLoginType.IsOn
        ' Every toggle resets the URL to the default and discards any typed value.
        txtServiceUrl.Text = DefaultServiceUri
    End Sub

    ''' <summary>
    ''' One handler serves the toggle, the text box and the control itself, so Enter or Escape in
    ''' any of them closes the popup.
    ''' </summary>
    Private Sub UCLoginType_KeyDown(sender As Object, e As KeyEventArgs) Handles togSwitchLoginType.KeyDown, txtServiceUrl.KeyDown, Me.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            popConEditLoginType.ClosePopup()
        End If
    End Sub

    Private Sub UCLoginType_Popup(sender As Object, e As EventArgs) Handles popConEditLoginType.Popup
        Dim control As IPopupControl = DirectCast(sender, IPopupControl)
        ' The form is kept so that later toggles can resize it while the popup is open.
        PopupForm = DirectCast(control.PopupWindow, PopupContainerForm)

        ResizeFormWidth()

        popConEditLoginType.Text = ToggleText
    End Sub

    Private Sub UCLoginType_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles popConEditLoginType.Closed
        txtServiceUrl.Focus()
        popConEditLoginType.Text = ToggleText
    End Sub

End Class
