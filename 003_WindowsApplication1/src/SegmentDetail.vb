' Holds three string values for a segment on top of RequestStructBase, and each value starts
' empty. Each setter follows the same order as the commodity class: PropertyValueChanged with the
' old value, the new value and the SegmentChanged string, then the store, then OnPropertyChanged
' with the property name.
Imports CCMService.Common.RequestObject
Imports DevExpress.Xpo.DB

Public Class SegmentDetail
    Inherits RequestStructBase


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Starts as the text "SegmentChanged". Because it is settable, whatever it holds is the string
    ''' each setter passes to PropertyValueChanged.
    ''' </summary>
    Public Property SegmentChanged As String = NameOf(SegmentChanged)

    Private _Exchange As String = String.Empty
    Public Property Exchange As String
        Get
            Return _Exchange
        End Get
        Set(value As String)
            Me.PropertyValueChanged(_Exchange, value, SegmentChanged, "", NameOf(SegmentChanged))
            _Exchange = value
            OnPropertyChanged(NameOf(Exchange))
        End Set
    End Property

    Private _SegActivated As String = String.Empty
    Public Property SegActivated As String
        Get
            Return _SegActivated
        End Get
        Set(value As String)
            Me.PropertyValueChanged(_SegActivated, value, SegmentChanged, "", NameOf(SegmentChanged))
            _SegActivated = value
            OnPropertyChanged(NameOf(SegActivated))
        End Set
    End Property

    Private _Flag As String = String.Empty
    Public Property Flag As String
        Get
            Return _Flag
        End Get
        Set(value As String)
            Me.PropertyValueChanged(_Flag, value, SegmentChanged, "", NameOf(SegmentChanged))
            _Flag = value
            ' This is raised after _Flag is stored, so handlers that read Flag get the new value.
            OnPropertyChanged(NameOf(Flag))
        End Set
    End Property


End Class
