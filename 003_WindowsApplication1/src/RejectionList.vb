''' <summary>
''' Holds rejection data as bindable objects: RejectionList wraps an ObservableCollection of
''' RejectionStruct records, each describing one rejected request by its transaction numbers,
''' status, branch, request type, reason, error text and remark. Both classes inherit
''' RequestStructBase and call its OnPropertyChanged with a property name to announce changes.
''' RejectionList raises it when the whole collection is replaced, while RejectionStruct raises it
''' only from the RequestType, RejReason and CRejectRemark setters.
''' </summary>
Public Class RejectionList
    Inherits RequestStructBase
    Public Property RejectionDetail As System.Collections.ObjectModel.ObservableCollection(Of RejectionStruct)
        Get
            Return m_RejectionDetail
        End Get
        Set(value As System.Collections.ObjectModel.ObservableCollection(Of RejectionStruct))
            m_RejectionDetail = value
            ' This fires only when a new collection is assigned; items added to or removed from
            ' the existing collection are reported by the ObservableCollection's own
            ' CollectionChanged event instead.
            OnPropertyChanged("RejectionDetail")
        End Set
    End Property
    ''' <summary>
    ''' Starts as Nothing, so callers must handle a missing collection until a setter assigns one.
    ''' </summary>
    Private m_RejectionDetail As System.Collections.ObjectModel.ObservableCollection(Of RejectionStruct) = Nothing
End Class
''' <summary>
''' Each property wraps a private backing field with no validation, so any value, including Nothing
''' for the strings, is stored as given.
''' </summary>
Public Class RejectionStruct
    Inherits RequestStructBase


    ''' <summary>
    ''' Integer fields default to 0 until assigned, so an unset number reads the same as an explicit
    ''' 0.
    ''' </summary>
    Public Property RequestTransNo As Integer
        Get
            Return m_RequestTransNo
        End Get
        Set(value As Integer)
            m_RequestTransNo = value
        End Set
    End Property
    Private m_RequestTransNo As Integer

    Public Property TransNumber As Integer
        Get
            Return m_TransNumber
        End Get
        Set(value As Integer)
            m_TransNumber = value
        End Set
    End Property
    Private m_TransNumber As Integer

    Public Property Status As String
        Get
            Return m_Status
        End Get
        Set(value As String)
            m_Status = value
        End Set
    End Property
    Private m_Status As String


    Public Property BranchCode As String
        Get
            Return m_BranchCode
        End Get
        Set(value As String)
            m_BranchCode = value
        End Set
    End Property
    Private m_BranchCode As String

    Public Property RequestType As String
        Get
            Return m_RequestType
        End Get
        Set(value As String)
            m_RequestType = value
            ' The name string must match the property name exactly, because bound listeners match
            ' the notification by that name; a typo would leave the view stale without any error.
            OnPropertyChanged("RequestType")
        End Set
    End Property
    Private m_RequestType As String

    Public Property RejReason As String
        Get
            Return m_RejReason
        End Get
        Set(value As String)
            m_RejReason = value
            OnPropertyChanged("RejReason")
        End Set
    End Property
    Private m_RejReason As String

    Public Property ErrorInfo As String
        Get
            Return m_ErrorInfo
        End Get
        Set(value As String)
            m_ErrorInfo = value
        End Set
    End Property
    Private m_ErrorInfo As String


    Public Property CRejectRemark As String
        Get
            Return m_CRejectRemark
        End Get
        Set(value As String)
            m_CRejectRemark = value
            OnPropertyChanged("CRejectRemark")
        End Set
    End Property
    Private m_CRejectRemark As String
End Class
