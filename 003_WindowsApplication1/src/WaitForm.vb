''' <summary>
''' The wait window the screens show while they work: WaitForm.Instance(caption, owner) = True shows it
''' with the caption (a form passed first is taken as the owner), = False closes it. Read, Instance
''' gives the window itself, whose SetLoadingMsg changes the caption.
''' </summary>
Public Class WaitForm
    Inherits System.Windows.Forms.Form

    Private Shared moWaitForm As WaitForm
    Private ReadOnly lblCaption As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedSingle
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Size = New Size(260, 80)
        ' Takes no input, so it takes no focus from the screen's box: Mono focused a form it shows, and after it closed
        ' no control held the focus (keys, Escape too, went nowhere until a click).
        Enabled = False
        Controls.Add(lblCaption)
    End Sub

    Public WriteOnly Property SetLoadingMsg As String
        Set(ByVal value As String)
            lblCaption.Text = value
            Refresh()
        End Set
    End Property

    Public Shared Property Instance(Optional ByVal pCaption As Object = Nothing, Optional ByVal pOwner As Object = Nothing) As Object
        Get
            If moWaitForm Is Nothing OrElse moWaitForm.IsDisposed Then moWaitForm = New WaitForm
            Return moWaitForm
        End Get
        Set(ByVal value As Object)
            If TypeOf pCaption Is Form Then
                pOwner = pCaption
                pCaption = Nothing
            End If
            If CBool(value) Then
                If moWaitForm Is Nothing OrElse moWaitForm.IsDisposed Then moWaitForm = New WaitForm
                moWaitForm.lblCaption.Text = If(pCaption Is Nothing, "Please wait...", CStr(pCaption))
                moWaitForm.TopMost = True
                moWaitForm.Show()
                moWaitForm.Refresh()
            ElseIf moWaitForm IsNot Nothing Then
                moWaitForm.Close()
                ' Mono's Close leaves a form that another's ShowDialog has disabled (a modal picker closing in its
                ' Load the window its New showed): it stayed over the screens; Dispose takes it away.
                If Not moWaitForm.IsDisposed Then moWaitForm.Dispose()
                moWaitForm = Nothing
            End If
        End Set
    End Property

    ''' <summary>Shows (True) or closes (False) the window as Instance does, for the screens that set it through Loading.</summary>
    Public WriteOnly Property Loading(Optional ByVal pCaption As Object = Nothing, Optional ByVal pOwner As Form = Nothing) As Object
        Set(ByVal value As Object)
            Instance(pCaption, pOwner) = value
        End Set
    End Property

    ''' <summary>The text the window shows; the screens change it as their work moves on.</summary>
    Public Property Caption As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' The screens' other form of Instance(caption, owner) = True/False: WaitForm.Instance.Visible(caption, owner) = True
    ''' shows the window with the caption, = False closes it; read, whether it shows.
    ''' </summary>
    Public Overloads Property Visible(ByVal pCaption As Object, Optional ByVal pOwner As Form = Nothing) As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            Instance(pCaption, pOwner) = value
        End Set
    End Property

    ''' <summary>The report screens' form of the same call: RunMessage(caption) = True shows the window with the caption,
    ''' = False closes it.</summary>
    Public WriteOnly Property RunMessage(ByVal pCaption As Object) As Boolean
        Set(ByVal value As Boolean)
            Instance(pCaption) = value
        End Set
    End Property

    ''' <summary>The SSL MIS report's form: Enable(owner) = True shows the window over the owner, = False closes it.</summary>
    Public WriteOnly Property Enable(ByVal pOwner As Object) As Boolean
        Set(ByVal value As Boolean)
            Instance(pOwner) = value
        End Set
    End Property

    ''' <summary>The upload screen's form: Instance.SetCaption(text) changes the window's text.</summary>
    Public Sub SetCaption(ByVal pCaption As String)
        Caption = pCaption
    End Sub

    ''' <summary>The e-mail report's form: Instance.IsBusy = True shows the window, = False closes it.</summary>
    Public WriteOnly Property IsBusy As Boolean
        Set(ByVal value As Boolean)
            Instance() = value
        End Set
    End Property

    ''' <summary>The margin master's form: ShowWaitForm(caption, owner) = True shows the window, = False closes it.</summary>
    Public WriteOnly Property ShowWaitForm(Optional ByVal pCaption As Object = Nothing, Optional ByVal pOwner As Form = Nothing) As Boolean
        Set(ByVal value As Boolean)
            Instance(pCaption, pOwner) = value
        End Set
    End Property

    ''' <summary>The institutional client master's form: IsLoading = False closes the window, = True shows it.</summary>
    Public WriteOnly Property IsLoading As Boolean
        Set(ByVal value As Boolean)
            Instance() = value
        End Set
    End Property

    ''' <summary>Set as Brokerage Slab Transmit's Refresh starts; it neither shows nor closes the window.</summary>
    Public Property ShowAction As Boolean

    ''' <summary>The window itself, whose Caption the data mismatch report sets as Properties.Caption.</summary>
    Public ReadOnly Property Properties As WaitForm
        Get
            Return Me
        End Get
    End Property

    ''' <summary>The window itself, whose text the report criteria screen sets as ProgressPanel1.Description.</summary>
    Public ReadOnly Property ProgressPanel1 As WaitForm
        Get
            Return Me
        End Get
    End Property

    ''' <summary>The text the window shows, as ProgressPanel1.Description.</summary>
    Public Property Description As String
        Get
            Return Caption
        End Get
        Set(ByVal value As String)
            Caption = value
        End Set
    End Property
End Class
