''' <summary>
''' Represents a bank detail with relevant information.
''' </summary>
Public Class BankDetailDp : Inherits RequestStructBase

#Region "Fields"

    ''' <summary>
    ''' Text fields start as empty strings rather than Nothing, so a new record returns empty text
    ''' from every getter before any setter runs.
    ''' </summary>
    Private _defaultFlag As String = String.Empty
    Private _bankCode As String = String.Empty
    Private _bankName As String = String.Empty
    Private _acNo As String = String.Empty
    ''' <summary>
    ''' This is the only non-text field, so it starts at zero rather than an empty string.
    ''' </summary>
    Private _acType As Short
    Private _branchCode As String = String.Empty
    Private _micrCode As String = String.Empty
    Private _rtgsName As String = String.Empty
    Private _ifscCode As String = String.Empty
    Private _acName As String = String.Empty

    ''' <summary>
    ''' Gets or sets the changed state of the bank detail.
    ''' </summary>
    Public Property BankChanged As String = "False"

    ''' <summary>
    ''' Gets or sets the default flag for the bank detail.
    ''' </summary>
    Public Property DefaultFlag As String
        Get
            Return _defaultFlag
        End Get
        Set(value As String)
            ' The flag is copied into a local, and whatever that local holds after the call is
            ' what BankChanged keeps.
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            ' This runs while the field still holds the old value; moving the assignment above it
            ' would pass the new value as both arguments.
            Me.PropertyValueChanged(Of String, String)(_defaultFlag, value, changedState, changedValue, unchangedValue)
            ' Writing the local back is the only step in this setter that updates BankChanged.
            BankChanged = changedState
            _defaultFlag = value
            ' Raised on every set, even when the value is unchanged, and only after the field
            ' holds the new value so handlers read it.
            OnPropertyChanged("DefaultFlag")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the code of the bank.
    ''' </summary>
    Public Property BankCode As String
        Get
            Return _bankCode
        End Get
        Set(value As String)
            ' Every setter repeats the same four steps in the same order, and a new property needs
            ' all of them for its edits to show in BankChanged.
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_bankCode, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _bankCode = value
            OnPropertyChanged("BankCode")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the name of the bank.
    ''' </summary>
    Public Property BankName As String
        Get
            Return _bankName
        End Get
        Set(value As String)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_bankName, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _bankName = value
            OnPropertyChanged("BankName")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the account number associated with the bank detail.
    ''' </summary>
    Public Property ACNo As String
        Get
            Return _acNo
        End Get
        Set(value As String)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_acNo, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _acNo = value
            OnPropertyChanged("ACNo")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the account type.
    ''' </summary>
    Public Property ACType As Short
        Get
            Return _acType
        End Get
        Set(value As Short)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            ' Same steps as the text setters, with Short as the compared type, while the flag
            ' values stay strings.
            Me.PropertyValueChanged(Of Short, String)(_acType, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _acType = value
            ' The name passed must match the property's own name, or listeners are told a
            ' different property changed.
            OnPropertyChanged("ACType")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the branch code of the bank detail.
    ''' </summary>
    Public Property BranchCode As String
        Get
            Return _branchCode
        End Get
        Set(value As String)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_branchCode, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _branchCode = value
            OnPropertyChanged("BranchCode")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the MICR code of the bank detail.
    ''' </summary>
    Public Property MicrCode As String
        Get
            Return _micrCode
        End Get
        Set(value As String)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_micrCode, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _micrCode = value
            OnPropertyChanged("MicrCode")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the RTGS name associated with the bank detail.
    ''' </summary>
    Public Property RTGSName As String
        Get
            Return _rtgsName
        End Get
        Set(value As String)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_rtgsName, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _rtgsName = value
            OnPropertyChanged("RTGSName")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the IFSC code of the bank detail.
    ''' </summary>
    Public Property IFSCCode As String
        Get
            Return _ifscCode
        End Get
        Set(value As String)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_ifscCode, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _ifscCode = value
            OnPropertyChanged("IFSCCode")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the account holder's name associated with the bank detail.
    ''' </summary>
    Public Property AcName As String
        Get
            Return _acName
        End Get
        Set(value As String)
            Dim changedState As String = BankChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_acName, value, changedState, changedValue, unchangedValue)
            BankChanged = changedState
            _acName = value
            OnPropertyChanged("AcName")
        End Set
    End Property

#End Region


End Class
