' Mirrors BankDetail field for field as a separate bank-account row type, and is used for the
' BankDetailDp collection on the request. Each setter hands PropertyValueChanged the old value,
' the new value, this row's own BankChanged and "Y" and "N" before storing, then raises
' OnPropertyChanged. Because the flag lives on the row, changes to one row are tracked apart from
' changes to its siblings and to the request's own bank flag.
Option Compare Text

Partial Public Class BankDetailDp
    Inherits RequestStructBase

    ''' <summary>
    ''' This sets the flag explicitly, because the auto-property below has no initializer and would
    ''' otherwise be Nothing rather than "N".
    ''' </summary>
    Public Sub New()
        BankChanged = "N"

    End Sub
    Public Property BankChanged As String

    Public Property DefaultFlag As String
        Get
            Return _DefaultFlag
        End Get
        Set(ByVal value As String)
            ' The old value reaches PropertyValueChanged only because this call comes before the
            ' assignment. The notification afterwards fires even if nothing changed.
            PropertyValueChanged(_DefaultFlag, value, BankChanged, "Y", "N")
            _DefaultFlag = value
            OnPropertyChanged("DefaultFlag")
        End Set
    End Property
    Private _DefaultFlag As String = String.Empty

    Public Property BankCode As String
        Get
            Return _BankCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_BankCode, value, BankChanged, "Y", "N")
            _BankCode = value
            OnPropertyChanged("BankCode")
        End Set
    End Property
    Private _BankCode As String = String.Empty

    Public Property BankName As String
        Get
            Return _BankName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_BankName, value, BankChanged, "Y", "N")
            _BankName = value
            OnPropertyChanged("BankName")
        End Set
    End Property
    Private _BankName As String = String.Empty

    Public Property ACNo As String
        Get
            Return _ACNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_ACNo, value, BankChanged, "Y", "N")
            _ACNo = value
            OnPropertyChanged("ACNo")
        End Set
    End Property
    Private _ACNo As String = String.Empty

    ''' <summary>
    ''' Unlike the string fields, this Int16 defaults to 0, so a new row reports account type 0
    ''' until it is set.
    ''' </summary>
    Public Property ACType As Int16
        Get
            Return _ACType
        End Get
        Set(ByVal value As Int16)
            PropertyValueChanged(_ACType, value, BankChanged, "Y", "N")
            _ACType = value
            OnPropertyChanged("ACType")
        End Set
    End Property
    Private _ACType As Int16

    Public Property BranchCode As String
        Get
            Return _BranchCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_BranchCode, value, BankChanged, "Y", "N")
            _BranchCode = value
            OnPropertyChanged("BranchCode")
        End Set
    End Property
    Private _BranchCode As String = String.Empty
    Public Property MicrCode As String
        Get
            Return _MicrCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_MicrCode, value, BankChanged, "Y", "N")
            _MicrCode = value
            OnPropertyChanged("MicrCode")
        End Set
    End Property
    Private _MicrCode As String = String.Empty
    Public Property RTGSName As String
        Get
            Return _RTGSName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_RTGSName, value, BankChanged, "Y", "N")
            _RTGSName = value
            OnPropertyChanged("RTGSName")
        End Set
    End Property
    Private _RTGSName As String = String.Empty
    Public Property IFSCCode As String
        Get
            Return _IFSCCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_IFSCCode, value, BankChanged, "Y", "N")
            _IFSCCode = value
            OnPropertyChanged("IFSCCode")
        End Set
    End Property
    Private _IFSCCode As String = String.Empty
    Public Property AcName As String
        Get
            Return _AcName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_AcName, value, BankChanged, "Y", "N")
            _AcName = value
            OnPropertyChanged("AcName")
        End Set
    End Property
    Private _AcName As String = String.Empty

End Class
