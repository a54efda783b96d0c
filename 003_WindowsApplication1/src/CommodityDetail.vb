' Holds three string values for a commodity on top of RequestStructBase, and each value starts
' empty. Each setter first passes the old value, the new value and the CommodityChanged string to
' the inherited PropertyValueChanged. It then stores the value and raises OnPropertyChanged under
' the property's own name.
Imports CCMService.Common.RequestObject

Public Class CommodityDetail
    Inherits RequestStructBase

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Starts as the text "CommodityChanged". Because it is settable, whatever it holds is the
    ''' string all three setters pass on.
    ''' </summary>
    Public Property CommodityChanged As String = NameOf(CommodityChanged)

    Private _Exchange As String = String.Empty
    Public Property CommExchange As String
        Get
            Return _Exchange
        End Get
        Set(value As String)
            ' This runs before the assignment, so it still receives the old value held in
            ' _Exchange.
            Me.PropertyValueChanged(_Exchange, value, CommodityChanged, "", NameOf(CommodityChanged))
            _Exchange = value
            OnPropertyChanged(NameOf(CommExchange))
        End Set
    End Property

    Private _CommodityItem As String = String.Empty
    Public Property CommodityItem As String
        Get
            Return _CommodityItem
        End Get
        Set(value As String)
            Me.PropertyValueChanged(_CommodityItem, value, CommodityChanged, "", NameOf(CommodityChanged))
            _CommodityItem = value
            OnPropertyChanged(NameOf(CommodityItem))
        End Set
    End Property

    Private _Flag As String = String.Empty
    Public Property CommFlag As String
        Get
            Return _Flag
        End Get
        Set(value As String)
            Me.PropertyValueChanged(_Flag, value, CommodityChanged, "", NameOf(CommodityChanged))
            _Flag = value
            OnPropertyChanged(NameOf(CommFlag))
        End Set
    End Property

End Class
