' A user control that picks one of two login types with a toggle hosted in a popup editor and,
' when the toggle is on, collects a service URL. Toggling moves the URL box into or out of the
' popup container, resizes the popup form and resets the box to a placeholder. The popup form is
' captured only when the popup opens, so resizing before that does nothing. Callers read LoginType
' and ServiceUri, and call ValidateLoginType for a message and a pass flag.
Option Compare Text

Imports DevExpress.XtraEditors.Popup

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Win
Imports System

Public Class UCLoginType

    ''' <summary>
    ''' Placeholder shown in the URL box while it is empty; the Enter and Leave handlers swap it in
    ''' and out.
    ''' </summary>
    Private lcEnterUrlTxt As String = "Enter Service Url..."
    Private NormalForeColor As Color = Color.FromArgb(32, 31, 53)
    Private MessageForeColor As Color = Color.FromArgb(0, 192, 192)
    ''' <summary>
    ''' Stays Nothing until the first popup opens, so SetPopUpWidth has no effect before then.
    ''' </summary>
    Private PopUpForm As PopupContainerForm = Nothing

    Private ReadOnly Property CurrentText As String
        Get
            Return IIf(togSwitchLoginType.IsOn = True, togSwitchLoginType.Properties.OnText, togSwitchLoginType.Properties.OffText)
        End Get
    End Property

    Private ReadOnly Property TxtUrlForeColor As Color
        Get
            Return If(togSwitchLoginType.IsOn = True, MessageForeColor, NormalForeColor)
        End Get
    End Property

    Public ReadOnly Property ServiceUri As String
        Get
            Return txtServiceUrl.Text
        End Get
    End Property

    Public ReadOnly Property LoginType As Object
        Get
            ' Toggle on maps to Branch and toggle off maps to HO.
            Return If(togSwitchLoginType.IsOn = True, (generalmodule.LoginType.Branch), (generalmodule.LoginType.HO))
        End Get
    End Property

    ''' <summary>
    ''' Only Branch needs a URL, and HO always passes. The placeholder text has no scheme, so it
    ''' fails the Uri parse and gets the second message.
    ''' </summary>
    Public Function ValidateLoginType() As Tuple(Of String, Boolean)
        If LoginType.Equals(generalmodule.LoginType.Branch) Then
            If String.IsNullOrEmpty(txtServiceUrl.Text.Trim()) Then
                Return New Tuple(Of String, Boolean)("Enter Service Uri .", False)
            Else
                Try
                    ' The Uri is built only to see whether the text parses as an absolute URI,
                    ' then discarded.
                    Dim dUrl As Uri = New Uri(txtServiceUrl.Text.Trim())
                Catch ex As Exception
                    Return New Tuple(Of String, Boolean)("Enter Proper Service Uri .", False)
                End Try
            End If
        End If
        Return New Tuple(Of String, Boolean)(String.Empty, True)
    End Function

    Private Sub SetPopUpWidth()
        If togSwitchLoginType.IsOn = True Then
            ' 330 leaves room for the URL box; 142 fits the toggle alone.
            If PopUpForm IsNot Nothing Then PopUpForm.Width = 330
        Else
            If PopUpForm IsNot Nothing Then PopUpForm.Width = 142
        End If
    End Sub

    Private Sub UCLoginType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        popConEditLoginType.Text = CurrentText
        txtServiceUrl.ForeColor = TxtUrlForeColor
    End Sub

    Private Sub txtServiceUrl_Enter(sender As Object, e As EventArgs) Handles txtServiceUrl.Enter
        If txtServiceUrl.Text.Trim().Equals(lcEnterUrlTxt) Then
            txtServiceUrl.Text = String.Empty
            txtServiceUrl.ForeColor = NormalForeColor
        End If
    End Sub

    Private Sub txtServiceUrl_Leave(sender As Object, e As EventArgs) Handles txtServiceUrl.Leave
        ' Whitespace-only text is not empty here, so it keeps its text and gets the normal color.
        If String.IsNullOrEmpty(txtServiceUrl.Text) Then
            txtServiceUrl.Text = lcEnterUrlTxt
            txtServiceUrl.ForeColor = MessageForeColor
        ElseIf Not txtServiceUrl.Text.Trim.Equals(lcEnterUrlTxt) Then
            txtServiceUrl.ForeColor = NormalForeColor
        Else
        End If
    End Sub

    Private Sub togSwitchLoginType_Toggled(sender As Object, e As EventArgs) Handles togSwitchLoginType.Toggled
        If togSwitchLoginType.IsOn = True Then
            PopupContainerControl1.Controls.Add(txtServiceUrl)
        Else
            PopupContainerControl1.Controls.Remove(txtServiceUrl)
        End If
        SetPopUpWidth()
        popConEditLoginType.Text = CurrentText
        txtServiceUrl.ForeColor = TxtUrlForeColor
        txtServiceUrl.Visible = togSwitchLoginType.IsOn
        ' Every toggle replaces any typed URL with the placeholder.
        txtServiceUrl.Text = lcEnterUrlTxt
    End Sub

    ''' <summary>
    ''' One handler for the toggle, the URL box and the control itself, so Enter or Escape closes
    ''' the popup from any of them.
    ''' </summary>
    Private Sub togSwitchLoginType_KeyDown(sender As Object, e As KeyEventArgs) Handles togSwitchLoginType.KeyDown, txtServiceUrl.KeyDown, MyBase.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            popConEditLoginType.ClosePopup()
        End If
    End Sub

    Private Sub popConEditLoginType_Popup(sender As Object, e As EventArgs) Handles popConEditLoginType.Popup
        Dim popup As IPopupControl = CType(sender, IPopupControl)
        PopUpForm = CType(popup.PopupWindow, PopupContainerForm)

        SetPopUpWidth()
        popConEditLoginType.Text = CurrentText
    End Sub

    Private Sub popConEditLoginType_Closed(sender As Object, e As ClosedEventArgs) Handles popConEditLoginType.Closed
        ' Focusing the URL box runs its Enter handler, which clears the placeholder.
        txtServiceUrl.Focus()
        popConEditLoginType.Text = CurrentText
    End Sub

End Class
