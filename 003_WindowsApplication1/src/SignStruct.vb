''' <summary>
''' 待签收文件结构
''' </summary>
Friend Class SignStruct
    ''' <summary>
    ''' Backing field for Sign; the array reference is stored as passed, so later changes a caller
    ''' makes to that same array show through this property.
    ''' </summary>
    Private _Sign As Byte()
    Private _SignPath As String
    ''' <summary>
    ''' Holds whatever integer the constructor or setter receives, with no range check, so values
    ''' outside the documented status codes are kept unchanged.
    ''' </summary>
    Private _Status As Integer
    Private _CommonClientNumber As Long
    ''' <summary>
    ''' 签收文件结构
    ''' </summary>
    ''' <param name="status">(Int32),值0为最终位置未找到,可能是被删了,
    '''                      值1为最终位置找到,已经签收,
    '''                      值2为最终位置未找到但原位置存在,已经转移到原位置
    '''                      值3为 当前线程第一次签收
    ''' </param>
    Sub New(ByVal sign As Byte(), ByVal status As Integer, ByVal signPath As String, ByVal CommonClientNumber As Long)
        ' Each argument goes through its property setter rather than straight into the field, so
        ' any logic placed in a setter also runs at construction.
        Me.Sign = sign
        Me.Status = status
        Me.SignPath = signPath
        Me.CommonClientNumber = CommonClientNumber
    End Sub

    ''' <summary>
    ''' 客户端文件硬盘唯一序列号
    ''' </summary>
    Property Sign() As Byte()
        Get
            Return _Sign
        End Get
        Set(ByVal value As Byte())
            ' Nothing is accepted and stored here, so readers of Sign must allow for it.
            _Sign = value
        End Set
    End Property
    ''' <summary>
    ''' 客户端文件绝对路径
    ''' </summary>
    Property SignPath() As String
        Get
            Return _SignPath
        End Get
        Set(ByVal value As String)
            ' The path is stored as given; it is neither normalized nor checked for existence.
            _SignPath = value
        End Set
    End Property
    ''' <summary>
    ''' (Int32),值1为被找到,已经签收,值0为没找到,可能是被删了,值2为原位置,已经找到
    ''' </summary>
    Property Status() As Integer
        Get
            Return _Status
        End Get
        Set(ByVal value As Integer)
            _Status = value
        End Set
    End Property
    ''' <summary>
    ''' 影像件主键
    ''' </summary>
    Property CommonClientNumber() As Long
        Get
            Return _CommonClientNumber
        End Get
        Set(ByVal value As Long)
            ' Zero or negative keys are not rejected.
            _CommonClientNumber = value
        End Set
    End Property

End Class
