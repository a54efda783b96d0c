' Turns a DevExpress search lookup editor into a multi-select: rows of the bound DataTable whose
' first column holds "True" count as checked. On each CustomDisplayText event it joins the checked
' rows' display column into the shown text and their value column into ValueMembers, both with
' Separator. UnselectAll writes "0" into the first column of checked rows. The popup view is
' treated as CCMSearchLookupEditView, whose IsProgrammaticallyChecked flag skips the rebuild.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid

Public Class CCMSearchLookupEdit
    Inherits SearchLookUpEdit
    Private _StringSeparator As Char = ","c
    Friend ValueMembers As String = ""
    ''' <summary>
    ''' Default indexer returns a copy of ValueMembers with oldValue replaced, leaving ValueMembers
    ''' itself unchanged.
    ''' </summary>
    Friend ReadOnly Default Property Replace(ByVal oldValue As String, ByVal newValue As String) As String
        Get
            Return ValueMembers.Replace(oldValue, newValue)
        End Get
    End Property
    Friend ReadOnly Property ItemsCount() As Integer
        Get
            ' Split always yields at least one piece, so an empty ValueMembers still counts as 1.
            Dim result As Integer = ValueMembers.Split(Separator).Count
            Return result
        End Get
    End Property
    Public Property Separator() As Char
        Get
            Return _StringSeparator
        End Get
        Set(ByVal value As Char)
            _StringSeparator = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub SetDisplayText(ByVal e As CustomDisplayTextEventArgs)
        If Me.Properties.DataSource Is Nothing Then
            Return
        End If
        If Me.Properties.DisplayMember.Equals(String.Empty) _
        Or Me.Properties.ValueMember.Equals(String.Empty) _
        Then Return
        Dim dt As DataTable = Me.Properties.DataSource
        ' The cell is compared by Equals against the string "True", so only string cells holding
        ' exactly "True" match.
        Dim sel = From row In dt.Rows Where row.Item(0).Equals("True") Select row
        ' With no checked rows, both the text and ValueMembers are cleared.
        If sel.Count = 0 Then
            e.DisplayText = String.Empty
            ValueMembers = String.Empty
            Return
        End If
        Dim SB As New Text.StringBuilder
        Dim iSB As New Text.StringBuilder
        For Each selItem In sel
            SB.Append(selItem.Item(Me.Properties.DisplayMember) & Separator)
            iSB.Append(selItem.Item(Me.Properties.ValueMember) & Separator)
        Next
        If SB.ToString.Equals(String.Empty) Then
            e.DisplayText = String.Empty
            Return
        End If
        ' Every item was appended with a trailing separator, so cutting at the last separator
        ' drops it: "A,B," becomes "A,B".
        e.DisplayText = SB.ToString.Substring(0, SB.ToString.LastIndexOf(Separator)).Trim
        ValueMembers = iSB.ToString.Substring(0, iSB.ToString.LastIndexOf(Separator)).Trim
        SB = Nothing
        iSB = Nothing
    End Sub
    Friend Sub UnselectAll()
        If Me.Properties.DataSource Is Nothing Then
            Return
        End If
        Dim dt As DataTable = Me.Properties.DataSource
        Dim sel = From row In dt.Rows Where row.Item(0).Equals("True") Select row
        For Each selItem In sel
            ' Any value other than "True" counts as unchecked for the queries above.
            selItem.Item(0) = "0"
        Next
    End Sub
    Private Sub CCMSearchLookupEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Me.CustomDisplayText
        If Me.Properties.View Is Nothing Then
            Return
        End If
        If TryCast(Me.Properties.View, CCMSearchLookupEditView).IsProgrammaticallyChecked Then
            Return
        End If
        ' Wraps the rebuild in BeginUpdate and EndUpdate.
        Me.BeginUpdate()
        SetDisplayText(e)
        Me.EndUpdate()
    End Sub
    Private Sub CCMSearchLookupEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Space opens the popup; other keys are ignored.
        If Not e.KeyCode.Equals(Keys.Space) Then Return
        Me.ShowPopup()
    End Sub
    Private Property TextEdit As TextEdit
        Get
            Return TryCast(Me.Properties.View, CCMSearchLookupEditView).TextEdit1
        End Get
        Set(value As TextEdit)
            TryCast(Me.Properties.View, CCMSearchLookupEditView).TextEdit1 = value
        End Set
    End Property
    Private Sub TextEdit_KeyDown(sender As Object, e As KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.Enter) Then Return
        ClosePopup()
    End Sub
    ''' <summary>
    ''' On close, the Enter handler is detached from the view's text box so it is not left attached
    ''' after the popup closes.
    ''' </summary>
    Private Sub PopupContainerEdit2_CloseUp(sender As Object, e As CloseUpEventArgs) Handles Me.CloseUp
        If TextEdit Is Nothing Then Return
        RemoveHandler TextEdit.KeyDown, AddressOf TextEdit_KeyDown
    End Sub
End Class
