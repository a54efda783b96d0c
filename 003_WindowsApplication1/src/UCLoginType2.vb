' A login-type picker: a toggle inside a DevExpress popup container edit chooses between
' application login and the other (standard) login, and the service URL box is added to the popup
' when the toggle turns on and removed when it turns off. The toggle is the one piece of state;
' LoginType, the editor caption, the URL text colour and the popup width are all derived from it.
' The Popup, Closed and Toggled handlers refresh the caption, and Popup and Toggled also refresh
' the width. Enter and Leave swap the URL text against the stored placeholder text.
' ValidateLoginType checks the URL only for application login.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Popup

Public Class UCLoginType2

    ''' <summary>
    ''' Placeholder text that the URL box is reset to on each toggle and when left empty; Enter
    ''' clears the box only when its trimmed text equals this.
    ''' </summary>
    Dim _UrlText As String = ""
    ''' <summary>
    ''' Used as the URL box ForeColor for typed text, despite the name.
    ''' </summary>
    Dim defaultBackColor As Color = Color.FromArgb(32, 31, 53)
    Dim focuBackColor As Color = Color.FromArgb(0, 192, 192)
    ''' <summary>
    ''' Captured in the first Popup event; until then SetPopupConSize changes nothing.
    ''' </summary>
    Dim PopupContainer As PopupContainerForm = Nothing


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub


    Public Property ServiceUri As String
        Set(value As String)
            txtServiceUrl.Text = value
        End Set
        Get
            Return txtServiceUrl.Text
        End Get
    End Property


    Private ReadOnly Property LoginTypeDefaults As String
        Get
            ' IIf returns Object, so the caption string comes back through a conversion.
            Return IIf(togSwitchLoginType.IsOn, "Application", "Act As")
        End Get
    End Property


    Private ReadOnly Property LoginTypeBackColor As Color
        Get
            Return If(togSwitchLoginType.IsOn, focuBackColor, defaultBackColor)
        End Get
    End Property


    Public Property LoginType As Object
        Set(value As Object)
            ' Passing ApplicationLogin turns the toggle on; any other value turns it off.
            togSwitchLoginType.IsOn = (value = VariableGlobal.LoginType.ApplicationLogin)
        End Set
        Get
            ' The result depends only on the toggle, which the setter sets.
            Return If(togSwitchLoginType.IsOn, VariableGlobal.LoginType.ApplicationLogin, VariableGlobal.LoginType.StandardLogin)
        End Get
    End Property

    Public Property ReadOnly_Type As Boolean
        Set(value As Boolean)
            popConEditLoginType.Properties.ReadOnly = value
        End Set
        Get
            Return popConEditLoginType.Properties.ReadOnly
        End Get
    End Property


    ''' <summary>
    ''' Widens the popup to 355 when the toggle is on, to make room for the URL box, and narrows it
    ''' to 210 otherwise.
    ''' </summary>
    Private Sub SetPopupConSize()
        If togSwitchLoginType.IsOn Then
            If Not PopupContainer Is Nothing Then
                PopupContainer.Width = 355
            End If
        Else
            If Not PopupContainer Is Nothing Then
                PopupContainer.Width = 210
            End If
        End If
    End Sub

#Region "Function"
    ''' <summary>
    ''' Returns a message and a success flag; success carries an empty message. Standard login
    ''' always passes. For application login, "   " trims to empty and gives the blank message, and
    ''' "server/api" makes the Uri constructor throw, giving the invalid message.
    ''' </summary>
    Public Function ValidateLoginType() As Tuple(Of String, Boolean)

        If Me.LoginType.Equals(VariableGlobal.LoginType.ApplicationLogin) Then

            If String.IsNullOrEmpty(Me.txtServiceUrl.Text.Trim) Then
                Return New Tuple(Of String, Boolean)("Hey, Server Uri can not blank", False)
            Else
                Try
                    ' Built only to test parsing; relative strings throw, so only absolute URIs
                    ' pass.
                    Dim uri = New Uri(Me.txtServiceUrl.Text.Trim)
                Catch ex As Exception
                    Return New Tuple(Of String, Boolean)("The information is invalid, You must add right server URI information before login.", False)
                End Try
            End If

        End If

        Return New Tuple(Of String, Boolean)(String.Empty, True)

    End Function
#End Region

#Region "Event"

    Private Sub UCLoginType_Load(sender As Object, e As EventArgs) Handles Me.Load

        popConEditLoginType.Text = LoginTypeDefaults
        txtServiceUrl.ForeColor = LoginTypeBackColor

    End Sub

    Private Sub txtServiceUrl_Enter(sender As Object, e As EventArgs) Handles txtServiceUrl.Enter

        If txtServiceUrl.Text.Trim.Equals(_UrlText) Then
            txtServiceUrl.Text = String.Empty
            txtServiceUrl.ForeColor = defaultBackColor
        End If

    End Sub

    Private Sub txtServiceUrl_Leave(sender As Object, e As EventArgs) Handles txtServiceUrl.Leave

        If String.IsNullOrEmpty(txtServiceUrl.Text) Then
            txtServiceUrl.Text = _UrlText
            txtServiceUrl.ForeColor = focuBackColor
        Else
            If Not txtServiceUrl.Text.Trim.Equals(_UrlText) Then

                txtServiceUrl.ForeColor = defaultBackColor

            Else

            End If
        End If

    End Sub

    Private Sub togSwitchLoginType_Toggled(sender As Object, e As EventArgs) Handles togSwitchLoginType.Toggled

        If togSwitchLoginType.IsOn Then
            ' The URL box lives inside the popup only while application login is chosen.
            PopupContainerControl1.Controls.Add(txtServiceUrl)
        Else
            PopupContainerControl1.Controls.Remove(txtServiceUrl)
        End If

        SetPopupConSize()

        popConEditLoginType.Text = LoginTypeDefaults
        txtServiceUrl.ForeColor = LoginTypeBackColor
        txtServiceUrl.Visible = togSwitchLoginType.IsOn
        ' Every toggle discards any typed URL and restores the placeholder.
        txtServiceUrl.Text = _UrlText

    End Sub

    ''' <summary>
    ''' Enter or Escape closes the popup from the control itself, the URL box or the toggle.
    ''' </summary>
    Private Sub txtServiceUrl_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown, txtServiceUrl.KeyDown, togSwitchLoginType.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            popConEditLoginType.ClosePopup()
        End If
    End Sub

    Private Sub popCon_Popup(sender As Object, e As EventArgs) Handles popConEditLoginType.Popup

        ' The sender is read as IPopupControl to reach the popup window whose width is set.
        Dim popControl As DevExpress.Utils.Win.IPopupControl = sender
        PopupContainer = popControl.PopupWindow
        SetPopupConSize()
        popConEditLoginType.Text = LoginTypeDefaults

    End Sub

    Private Sub UCLoginType2_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        txtServiceUrl.Dispose()
    End Sub

    Private Sub popCon_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles popConEditLoginType.Closed
        ' After closing, focus moves to the URL box and the caption is rewritten from the toggle
        ' state.
        txtServiceUrl.Focus()
        popConEditLoginType.Text = LoginTypeDefaults

    End Sub

#End Region

End Class
