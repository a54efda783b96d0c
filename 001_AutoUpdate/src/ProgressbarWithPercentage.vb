''' <summary>
''' A ProgressBar that draws its percentage, or the text set in DisplayFormat, over the bar.
''' </summary>
Public Class ProgressbarWithPercentage
    Inherits ProgressBar

    Private _displayFormat As String = ""
    Private _percentage As Double

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property TextColor As Color = Color.Black
    Public Property OverlayTextColor As Color = Color.White
    Public Property PercentageAlign As ContentAlignment = ContentAlignment.MiddleCenter

    ' Text drawn instead of the percentage; empty shows the percentage.
    Public Property DisplayFormat As String
        Get
            Return _displayFormat
        End Get
        Set(value As String)
            _displayFormat = value
            Invalidate()
        End Set
    End Property

    Public Property Percentage As Double
        Get
            Return _percentage
        End Get
        Set(value As Double)
            _percentage = Math.Max(0, Math.Min(100, value))
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim filled As New Rectangle(0, 0, CInt(Width * _percentage / 100), Height)
        e.Graphics.Clear(BackColor)
        e.Graphics.FillRectangle(SystemBrushes.Highlight, filled)
        Dim text As String = If(String.IsNullOrEmpty(_displayFormat), String.Format("{0:0}%", _percentage), _displayFormat)
        Dim flags As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter
        If (PercentageAlign And (ContentAlignment.TopLeft Or ContentAlignment.MiddleLeft Or ContentAlignment.BottomLeft)) <> 0 Then
            flags = flags Or TextFormatFlags.Left
        ElseIf (PercentageAlign And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then
            flags = flags Or TextFormatFlags.Right
        Else
            flags = flags Or TextFormatFlags.HorizontalCenter
        End If
        TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, TextColor, flags)
        e.Graphics.SetClip(filled)
        TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, OverlayTextColor, flags)
    End Sub

End Class
