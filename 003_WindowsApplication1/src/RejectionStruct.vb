' Carries the fields of one rejected request as plain get/set properties over private backing
' fields, and inherits from RequestStructBase. Only RequestType, RejReason and CRejectRemark pass
' their own name to the inherited OnPropertyChanged after storing a value; the other five setters
' just store it. No setter checks or changes its input, so Nothing and empty strings are kept as
' given.
Partial Public Class RejectionStruct
    Inherits RequestStructBase
    Private _RequestTransNo As Integer
    Private _TransNumber As Integer
    Private _Status As String
    Private _BranchCode As String
    Private _RequestType As String
    Private _RejReason As String
    Private _ErrorInfo As String
    Private _CRejectRemark As String

    Public Property RequestTransNo() As Integer
        Get
            Return Me._RequestTransNo
        End Get
        Set(ByVal value As Integer)
            ' Stores the value without a change notification, as do TransNumber, Status,
            ' BranchCode and ErrorInfo.
            Me._RequestTransNo = value
        End Set
    End Property

    Public Property TransNumber() As Integer
        Get
            Return Me._TransNumber
        End Get
        Set(ByVal value As Integer)
            Me._TransNumber = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return Me._Status
        End Get
        Set(ByVal value As String)
            Me._Status = value
        End Set
    End Property

    Public Property BranchCode() As String
        Get
            Return Me._BranchCode
        End Get
        Set(ByVal value As String)
            Me._BranchCode = value
        End Set
    End Property


    Public Property RequestType() As String
        Get
            Return Me._RequestType
        End Get
        Set(ByVal value As String)
            Me._RequestType = value
            ' Runs after the field is assigned, so any handler that reads RequestType sees the new
            ' value.
            OnPropertyChanged("RequestType")
        End Set
    End Property


    Public Property RejReason() As String
        Get
            Return Me._RejReason
        End Get
        Set(ByVal value As String)
            Me._RejReason = value
            OnPropertyChanged("RejReason")
        End Set
    End Property

    Public Property ErrorInfo() As String
        Get
            Return Me._ErrorInfo
        End Get
        Set(ByVal value As String)
            Me._ErrorInfo = value
        End Set
    End Property

    Public Property CRejectRemark() As String
        Get
            Return Me._CRejectRemark
        End Get
        Set(ByVal value As String)
            Me._CRejectRemark = value
            ' The string must match the property name exactly, as with RequestType and RejReason.
            OnPropertyChanged("CRejectRemark")
        End Set
    End Property
End Class
