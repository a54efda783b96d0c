' Stand-in for Oracle.ManagedDataAccess over Npgsql: a bind parameter; OracleCommand hands its
' value on as an Npgsql parameter.
Namespace Oracle.ManagedDataAccess.Client
    Public NotInheritable Class OracleParameter
        Inherits DbParameter
        Implements ICloneable

        Private _oracleDbType As OracleDbType = OracleDbType.Varchar2
        Private _dbType As DbType = DbType.String

        Public Sub New()
        End Sub

        Public Sub New(parameterName As String, obj As Object)
            Me.ParameterName = parameterName
            Value = obj
        End Sub

        Public Sub New(parameterName As String, type As OracleDbType)
            Me.ParameterName = parameterName
            OracleDbType = type
        End Sub

        Public Sub New(parameterName As String, type As OracleDbType, size As Integer)
            Me.New(parameterName, type)
            Me.Size = size
        End Sub

        Public Sub New(parameterName As String, type As OracleDbType, direction As ParameterDirection)
            Me.New(parameterName, type)
            Me.Direction = direction
        End Sub

        Public Sub New(parameterName As String, type As OracleDbType, obj As Object, direction As ParameterDirection)
            Me.New(parameterName, type, direction)
            Value = obj
        End Sub

        Public Sub New(parameterName As String, type As OracleDbType, size As Integer, obj As Object, direction As ParameterDirection)
            Me.New(parameterName, type, obj, direction)
            Me.Size = size
        End Sub

        Public Property OracleDbType As OracleDbType
            Get
                Return _oracleDbType
            End Get
            Set(value As OracleDbType)
                _oracleDbType = value
                Select Case value
                    Case OracleDbType.Blob, OracleDbType.Raw, OracleDbType.LongRaw, OracleDbType.BFile : _dbType = DbType.Binary
                    Case OracleDbType.Date, OracleDbType.TimeStamp, OracleDbType.TimeStampLTZ, OracleDbType.TimeStampTZ : _dbType = DbType.DateTime
                    Case OracleDbType.Decimal : _dbType = DbType.Decimal
                    Case OracleDbType.Double, OracleDbType.BinaryDouble : _dbType = DbType.Double
                    Case OracleDbType.Single, OracleDbType.BinaryFloat : _dbType = DbType.Single
                    Case OracleDbType.Int16 : _dbType = DbType.Int16
                    Case OracleDbType.Int32 : _dbType = DbType.Int32
                    Case OracleDbType.Int64 : _dbType = DbType.Int64
                    Case OracleDbType.Byte : _dbType = DbType.Byte
                    Case OracleDbType.Boolean : _dbType = DbType.Boolean
                    Case OracleDbType.RefCursor : _dbType = DbType.Object
                    Case Else : _dbType = DbType.String
                End Select
            End Set
        End Property

        Public Overrides Property DbType As DbType
            Get
                Return _dbType
            End Get
            Set(value As DbType)
                _dbType = value
                Select Case value
                    Case DbType.Binary : _oracleDbType = OracleDbType.Blob
                    Case DbType.Date, DbType.DateTime, DbType.DateTime2 : _oracleDbType = OracleDbType.Date
                    Case DbType.Decimal, DbType.Currency, DbType.VarNumeric : _oracleDbType = OracleDbType.Decimal
                    Case DbType.Double : _oracleDbType = OracleDbType.Double
                    Case DbType.Int16 : _oracleDbType = OracleDbType.Int16
                    Case DbType.Int32 : _oracleDbType = OracleDbType.Int32
                    Case DbType.Int64 : _oracleDbType = OracleDbType.Int64
                    Case Else : _oracleDbType = OracleDbType.Varchar2
                End Select
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            OracleDbType = OracleDbType.Varchar2
        End Sub

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        ''' <summary>The name as a bind variable has it, without a leading colon.</summary>
        Friend ReadOnly Property BindName As String
            Get
                Return If(ParameterName, "").TrimStart(":"c)
            End Get
        End Property

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim p = New OracleParameter(ParameterName, OracleDbType) With {
                .Direction = Direction, .IsNullable = IsNullable, .Size = Size, .SourceColumn = SourceColumn,
                .SourceColumnNullMapping = SourceColumnNullMapping, .SourceVersion = SourceVersion, .Value = Value}
            Return p
        End Function

        Public Overrides Function ToString() As String
            Return ParameterName
        End Function
    End Class
End Namespace
