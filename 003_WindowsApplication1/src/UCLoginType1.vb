' A user control that lets the user choose between two login modes with a radio group hosted in a
' popup container editor. Choosing value 1 adds a service URL text box to the popup and shows it.
' Leaving that box empty puts placeholder text in it, and the placeholder is cleared again when
' the box is entered. The popup form is captured when the popup opens and is then resized by
' ChangeTextLoginType, and the editor's text mirrors the selected item's description.
' ValidateLoginType checks the URL only in mode 1.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.Utils.Win

Public Class UCLoginType1

    Private Defaultvalue As String = "Dien vao"
    Private backColor As Color = Color.FromArgb(32, 31, 53)
    Private focusColor As Color = Color.FromArgb(0, 192, 192)
    ''' <summary>
    ''' Stays Nothing until the popup first opens, so ChangeTextLoginType does no resizing before
    ''' then.
    ''' </summary>
    Private poupPopupContainerForm As PopupContainerForm = Nothing

#Region "Property"

    Private ReadOnly Property LoginTypeKind As String
        Get
            ' IIf evaluates both branches, so the radio group needs at least two items even when
            ' EditValue is 0. Any EditValue other than 0 picks item 1.
            Return IIf(RadioGroup1.EditValue = 0, RadioGroup1.Properties.Items(0).Description, RadioGroup1.Properties.Items(1).Description)
        End Get
    End Property

    Private ReadOnly Property ServiceTypeColor As Color
        Get
            If RadioGroup1.EditValue = 0 Then Return backColor Else Return focusColor
        End Get
    End Property

    Private ReadOnly Property LoginTypeView As Integer
        Get
            ' Option Compare Text makes this comparison case-insensitive. Any other text,
            ' including an empty editor, yields 0.
            If popConEditLoginType.Text = "Theo services" Then
                Return 1
            Else
                Return 0
            End If
        End Get
    End Property
    Public Property ServiceUri As String
        Get
            Return txtServiceUrl.Text
        End Get
        Set(value As String)
            txtServiceUrl.Text = value
        End Set
    End Property

    Public Property LoginType As Integer
        Get
            ' Any EditValue other than 1 reports 0, whereas LoginTypeKind treats anything other
            ' than 0 as item 1.
            If RadioGroup1.EditValue = 1 Then
                Return 1
            Else
                Return 0
            End If
        End Get
        Set(value As Integer)
            ' The value is used as an index, so 0 and 1 must match the item order.
            RadioGroup1.SelectedIndex = value
        End Set
    End Property

    Public Property ReadOnly_Type As Boolean
        Get
            Return popConEditLoginType.Properties.ReadOnly
        End Get
        Set(value As Boolean)
            popConEditLoginType.Properties.ReadOnly = value
        End Set
    End Property
#End Region

    Private Sub ChangeTextLoginType()
        If RadioGroup1.EditValue = 1 Then
            If poupPopupContainerForm IsNot Nothing Then
                poupPopupContainerForm.Width = 338
            End If
        Else
            If poupPopupContainerForm IsNot Nothing Then
                poupPopupContainerForm.Width = 150
            End If
        End If
    End Sub
    Private Sub UCLoginType1_Load(sender As Object, e As EventArgs) Handles Me.Load
        popConEditLoginType.Text = LoginTypeKind
        txtServiceUrl.ForeColor = ServiceTypeColor
    End Sub
    Public Function ValidateLoginType() As Tuple(Of String, Boolean)
        If LoginType.Equals(1) Then
            If String.IsNullOrEmpty(txtServiceUrl.Text.Trim()) = True Then
                ' The text is trimmed before the check, so a whitespace-only URL counts as empty
                ' here.
                Return New Tuple(Of String, Boolean)("Đường dẫn không được rỗng", False)
            Else
                Try
                    ' The Uri constructor throws on relative or malformed text. If the placeholder
                    ' is still in the box, the result is the invalid-URL message, not the empty
                    ' one.
                    Dim uritest As New Uri(txtServiceUrl.Text.Trim())
                Catch ex As Exception
                    Return New Tuple(Of String, Boolean)("Đường dẫn không hợp lệ", False)
                End Try
            End If
        End If

        ' An empty message with True means the input is valid; mode 0 always reaches this line.
        Return New Tuple(Of String, Boolean)(String.Empty, True)
    End Function
    Private Sub txtServiceUrl_Enter(sender As Object, e As EventArgs) Handles txtServiceUrl.Enter
        If txtServiceUrl.Text.Trim().Equals(Defaultvalue) Then
            txtServiceUrl.Text = String.Empty
            txtServiceUrl.ForeColor = backColor
        End If
    End Sub

    Private Sub txtServiceUrl_Leave(sender As Object, e As EventArgs) Handles txtServiceUrl.Leave
        ' Only a fully empty box gets the placeholder back. Whitespace-only text is kept and gets
        ' backColor.
        If String.IsNullOrEmpty(txtServiceUrl.Text) Then
            txtServiceUrl.Text = Defaultvalue
            txtServiceUrl.ForeColor = focusColor
            Exit Sub
        End If

        If Not txtServiceUrl.Text.Trim().Equals(Defaultvalue) Then
            txtServiceUrl.ForeColor = backColor
        End If
    End Sub

    Private Sub RadioGroup1_EditValueChanged(sender As Object, e As EventArgs) Handles RadioGroup1.EditValueChanged
        If RadioGroup1.EditValue = 1 Then
            ' The box is moved into the popup only in mode 1, and ChangeTextLoginType then widens
            ' the popup to 338.
            PopupContainerControl1.Controls.Add(txtServiceUrl)
            txtServiceUrl.Focus()
        Else
            PopupContainerControl1.Controls.Remove(txtServiceUrl)
        End If
        ChangeTextLoginType()
        popConEditLoginType.Text = LoginTypeKind
        txtServiceUrl.ForeColor = ServiceTypeColor

        txtServiceUrl.Visible = RadioGroup1.EditValue = 1

        If String.IsNullOrEmpty(txtServiceUrl.Text.Trim) Then
            txtServiceUrl.Text = Defaultvalue
        End If

    End Sub

    ''' <summary>
    ''' Enter or Escape in any of the three controls closes the popup, which raises Closed and
    ''' refocuses the URL box.
    ''' </summary>
    Private Sub RadioGroup1_KeyDown(sender As Object, e As KeyEventArgs) Handles RadioGroup1.KeyDown, txtServiceUrl.KeyDown, Me.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Escape) Then
            popConEditLoginType.ClosePopup()
        End If
    End Sub

    Private Sub popConEditLoginType_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles popConEditLoginType.Popup
        Dim test As IPopupControl = CType(sender, IPopupControl)
        poupPopupContainerForm = CType(test.PopupWindow, PopupContainerForm)
        ChangeTextLoginType()
        popConEditLoginType.Text = LoginTypeKind
        ' The radio selection is restored from the editor text, which raises EditValueChanged when
        ' it differs.
        RadioGroup1.SelectedIndex = LoginTypeView

    End Sub

    Private Sub popConEditLoginType_Closed(sender As Object, e As ClosedEventArgs) Handles popConEditLoginType.Closed
        txtServiceUrl.Focus()
        popConEditLoginType.Text = LoginTypeKind
    End Sub


End Class
