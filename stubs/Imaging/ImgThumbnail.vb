' Stand-in for AxThumbnailLibCtl.AxImgThumbnail, the thumbnail ActiveX control (not the real control): DisplayThumbs
' shows a small picture of each page of the file named by Image; clicking one raises ClickEvent or DblClick with its
' page number.
Imports System.ComponentModel

Namespace AxThumbnailLibCtl

    Public Class _DImgThumbnailEvents_ClickEvent
        Public thumbNumber As Integer
        Public Sub New(thumbNumber As Integer)
            Me.thumbNumber = thumbNumber
        End Sub
    End Class

    Public Class _DImgThumbnailEvents_DblClickEvent
        Public thumbNumber As Integer
        Public Sub New(thumbNumber As Integer)
            Me.thumbNumber = thumbNumber
        End Sub
    End Class

    Public Delegate Sub _DImgThumbnailEvents_ClickEventHandler(sender As Object, e As _DImgThumbnailEvents_ClickEvent)
    Public Delegate Sub _DImgThumbnailEvents_DblClickEventHandler(sender As Object, e As _DImgThumbnailEvents_DblClickEvent)

    Public Class AxImgThumbnail
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Private mFile As String = ""

        Public Property OcxState As AxHost.State
        Public Event ClickEvent As _DImgThumbnailEvents_ClickEventHandler
        Public Event DblClick As _DImgThumbnailEvents_DblClickEventHandler

        Public Sub New()
            AutoScroll = True
        End Sub

        Public Property Image As String
            Get
                Return mFile
            End Get
            Set(value As String)
                mFile = If(value, "")
                Controls.Clear()
            End Set
        End Property

        Public ReadOnly Property ThumbCount As Integer
            Get
                Return Controls.Count
            End Get
        End Property

        Public Sub DisplayThumbs()
            Controls.Clear()
            Dim n = 0
            For Each page In Pages.Read(mFile)
                n += 1
                Dim number = n
                Dim thumb As New PictureBox With {.Image = New Bitmap(page, 80, Math.Max(1, page.Height * 80 \ page.Width)), .SizeMode = PictureBoxSizeMode.AutoSize}
                AddHandler thumb.Click, Sub() RaiseEvent ClickEvent(Me, New _DImgThumbnailEvents_ClickEvent(number))
                AddHandler thumb.DoubleClick, Sub() RaiseEvent DblClick(Me, New _DImgThumbnailEvents_DblClickEvent(number))
                Controls.Add(thumb)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
