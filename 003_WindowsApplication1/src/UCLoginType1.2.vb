' Lets the user pick one of two login types from a radio group inside a popup container edit, and
' takes a service address when the second type is chosen. The radio group's EditValue (0 or 1)
' drives the popup edit's caption, the popup width, the address text color and whether the address
' box sits inside the popup. The address box shows a placeholder while empty, cleared on Enter and
' restored on Leave. Option Compare Text makes = string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Popup

Public Class UCLoginType1
    Private lcEnterUrlTxt As String = "Enter Service Address..."
    Private NormalForeColor As Color = Color.FromArgb(32, 31, 53)
    Private MessageForeColor As Color = Color.FromArgb(0, 192, 192)
    Private PopUpForm As PopupContainerForm = Nothing

    Private ReadOnly Property CurrentText As String
        Get
            ' EditValue 0 gives the first item's description and any other value the second; IIf
            ' evaluates both branches, so both items must exist.
            Return IIf(RadioGroup1.EditValue = 0, RadioGroup1.Properties.Items.Item(0).Description, RadioGroup1.Properties.Items.Item(1).Description)
        End Get
    End Property
    Private ReadOnly Property TxtUrlForeColor As Color
        Get
            If RadioGroup1.EditValue = 0 Then
                Return NormalForeColor
            Else
                Return MessageForeColor
            End If

        End Get
    End Property

    ''' <summary>
    ''' Turns the caption back into a selection: "branch" in any case gives 1 and anything else 0;
    ''' the Popup handler uses it to restore the radio choice.
    ''' </summary>
    Private ReadOnly Property GetEditValue As Integer
        Get
            If popConEditLoginType.Text = "Branch" Then Return 1 Else Return 0
        End Get
    End Property

    Public Property ServiceUri As String
        Get
            Return txtServiceUrl.Text
        End Get
        Set(ByVal value As String)
            txtServiceUrl.Text = value
        End Set
    End Property

    Public Property LoginType As Int32
        Get
            ' Any EditValue other than 1 reads as 0.
            If RadioGroup1.EditValue = 1 Then Return 1 Else Return 0
        End Get
        Set(ByVal value As Int32)
            RadioGroup1.SelectedIndex = value
        End Set
    End Property

    Public Property ReadOnly_Type As Boolean
        Get
            Return popConEditLoginType.Properties.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            popConEditLoginType.Properties.ReadOnly = value
        End Set
    End Property

    Public Function ValidateLoginType() As Tuple(Of String, Boolean)
        If Me.LoginType.Equals(1) Then
            ' Only type 1 needs an address; the placeholder is not empty, so it gets past this
            ' check and reaches the Uri parse below.
            If String.IsNullOrEmpty(txtServiceUrl.Text.Trim()) Then Return New Tuple(Of String, Boolean)("Enter Service Uri .", False)
            Try
                ' The Uri is built only as a check: text that is not an absolute address, such as
                ' the placeholder or "abc", throws and yields the second message.
                Dim webAddress As New Uri(txtServiceUrl.Text.Trim())
            Catch ex As Exception
                Return New Tuple(Of String, Boolean)("Enter Proper Service Uri .", False)
            End Try
        End If
        Return New Tuple(Of String, Boolean)(String.Empty, True)
    End Function

    Private Sub SetPopUpWidth()

        If RadioGroup1.EditValue = 1 Then
            ' PopUpForm is only set once the popup has opened, so until then the width is left
            ' alone.
            If Not IsNothing(PopUpForm) Then PopUpForm.Width = 338
        Else
            If Not IsNothing(PopUpForm) Then PopUpForm.Width = 150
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
        If String.IsNullOrEmpty(txtServiceUrl.Text) Then
            txtServiceUrl.Text = lcEnterUrlTxt
            txtServiceUrl.ForeColor = MessageForeColor
        Else
            ' Typed text takes the normal color, while the placeholder keeps its message color.
            If Not txtServiceUrl.Text.Trim().Equals(lcEnterUrlTxt) Then
                txtServiceUrl.ForeColor = NormalForeColor
            Else

            End If
        End If
    End Sub

    Private Sub RadioGroup1_Properties_EditValueChanged(sender As Object, e As EventArgs) Handles RadioGroup1.Properties.EditValueChanged
        If RadioGroup1.EditValue = 1 Then
            ' Moving the address box into the popup container shows it under the radio group for
            ' type 1; removing it hides it for type 0.
            PopupContainerControl1.Controls.Add(txtServiceUrl)
            txtServiceUrl.Focus()
        Else
            PopupContainerControl1.Controls.Remove(txtServiceUrl)
        End If
        SetPopUpWidth()
        popConEditLoginType.Text = CurrentText
        txtServiceUrl.ForeColor = TxtUrlForeColor
        txtServiceUrl.Visible = RadioGroup1.EditValue = 1
        ' The placeholder is restored even when type 0 hides the box, so it is ready when the box
        ' is shown again.
        If String.IsNullOrEmpty(txtServiceUrl.Text.Trim()) Then txtServiceUrl.Text = lcEnterUrlTxt
    End Sub

    Private Sub togSwitchLoginType_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown, RadioGroup1.KeyDown, txtServiceUrl.KeyDown
        ' Enter or Escape in the control, the radio group or the address box closes the popup.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            popConEditLoginType.ClosePopup()
        End If
    End Sub

    Private Sub popConEditLoginType_Popup(sender As Object, e As EventArgs) Handles popConEditLoginType.Popup
        Dim popup As IPopupControl = CType(sender, IPopupControl)
        ' The popup form is kept so SetPopUpWidth can resize it while it is open, including after
        ' a radio change.
        PopUpForm = CType(popup.PopupWindow, PopupContainerForm)

        SetPopUpWidth()
        popConEditLoginType.Text = CurrentText
        ' Setting SelectedIndex may raise EditValueChanged, which moves and shows or hides the
        ' address box to match.
        RadioGroup1.SelectedIndex = GetEditValue
    End Sub

    Private Sub popConEditLoginType_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles popConEditLoginType.Closed
        txtServiceUrl.Focus()
        popConEditLoginType.Text = CurrentText
    End Sub

End Class
