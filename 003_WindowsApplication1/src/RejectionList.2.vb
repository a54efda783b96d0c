' Exposes a collection of RejectionStruct items, and replacing it is announced through the
' inherited OnPropertyChanged.
Imports System.Collections.ObjectModel

Public Class RejectionList
    Inherits RequestStructBase
    Private _RejectionDetail As ObservableCollection(Of RejectionStruct) = Nothing

    Public Property RejectionDetail() As ObservableCollection(Of RejectionStruct)
        Get
            Return Me._RejectionDetail
        End Get
        Set(ByVal value As ObservableCollection(Of RejectionStruct))
            Me._RejectionDetail = value
            ' Only assigning a whole new collection reaches this call; adding or removing items
            ' does not.
            OnPropertyChanged("RejectionDetail")
        End Set
    End Property
End Class
