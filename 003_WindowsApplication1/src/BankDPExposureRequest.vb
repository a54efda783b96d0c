' Holds one request's exposure, bank and DP data as bindable properties, and raises a change
' notification after each setter stores its value. The properties fall into three groups, and each
' group has its own string flag that starts at "N": exposure settings go with ExposureChanged,
' bank settings with BankChanged and DP settings with DPChanged. Each tracked setter passes the
' inherited PropertyValueChanged the old field value, the new value, its group's flag and the
' strings "Y" and "N", and it does so before assigning. The three row collections carry no flag
' here, because each row type keeps its own.
Option Compare Text

Imports System.Collections.ObjectModel

Public Class BankDPExposureRequest
    Inherits RequestStructBase
    ''' <summary>
    ''' This is an auto-property with no notification of its own, so a binding to it will not
    ''' refresh when a setter passes it to PropertyValueChanged. It starts at "N" and is shared by
    ''' the seven exposure properties below.
    ''' </summary>
    Public Property ExposureChanged As String = "N"

    Public Property IsHighMultiplier As Int16
        Get
            Return _IsHighMultiplier
        End Get
        Set(ByVal value As Int16)
            ' This call runs before the assignment, so it gets the stored value and the incoming
            ' one side by side. If it were moved after the assignment, it would get the new value
            ' twice.
            PropertyValueChanged(_IsHighMultiplier, value, ExposureChanged, "Y", "N")
            _IsHighMultiplier = value
            ' The notification is raised on every set, even when the value is unchanged. It comes
            ' after the assignment, so a listener reading IsHighMultiplier sees the new value.
            OnPropertyChanged("IsHighMultiplier")
        End Set
    End Property
    ''' <summary>
    ''' The field starts at 0, so the first setter call passes 0 as the old value, and 0 is also a
    ''' value a caller can set.
    ''' </summary>
    Private _IsHighMultiplier As Int16 = 0

    Public Property IsMarginPlus As Int16
        Get
            Return _IsMarginPlus
        End Get
        Set(ByVal value As Int16)
            PropertyValueChanged(_IsMarginPlus, value, ExposureChanged, "Y", "N")
            _IsMarginPlus = value
            OnPropertyChanged("IsMarginPlus")
        End Set
    End Property
    Private _IsMarginPlus As Int16 = 0

    Public Property IsPTSTClient As Int16
        Get
            Return _IsPTSTClient
        End Get
        Set(ByVal value As Int16)
            PropertyValueChanged(_IsPTSTClient, value, ExposureChanged, "Y", "N")
            _IsPTSTClient = value
            OnPropertyChanged("IsPTSTClient")
        End Set
    End Property
    Private _IsPTSTClient As Int16 = 0

    Public Property EquityCommodityCode As String
        Get
            Return _EquityCommodityCode
        End Get
        Set(ByVal value As String)
            ' Code and description are tracked separately, so setting both makes two calls into
            ' PropertyValueChanged against the same ExposureChanged flag.
            PropertyValueChanged(_EquityCommodityCode, value, ExposureChanged, "Y", "N")
            _EquityCommodityCode = value
            OnPropertyChanged("EquityCommodityCode")
        End Set
    End Property
    ''' <summary>
    ''' The field starts as String.Empty rather than Nothing, so the first call passes an empty
    ''' string as the old value.
    ''' </summary>
    Private _EquityCommodityCode As String = String.Empty

    Public Property EquityCommodityDesc As String
        Get
            Return _EquityCommodityDesc
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_EquityCommodityDesc, value, ExposureChanged, "Y", "N")
            _EquityCommodityDesc = value
            OnPropertyChanged("EquityCommodityDesc")
        End Set
    End Property
    Private _EquityCommodityDesc As String = String.Empty

    Public Property CurrencyCode As String
        Get
            Return _CurrencyCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_CurrencyCode, value, ExposureChanged, "Y", "N")
            _CurrencyCode = value
            OnPropertyChanged("CurrencyCode")
        End Set
    End Property
    Private _CurrencyCode As String = String.Empty

    Public Property CurrencyDesc As String
        Get
            Return _CurrencyDesc
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_CurrencyDesc, value, ExposureChanged, "Y", "N")
            _CurrencyDesc = value
            OnPropertyChanged("CurrencyDesc")
        End Set
    End Property
    Private _CurrencyDesc As String = String.Empty


    ''' <summary>
    ''' This flag is shared by IsCancelChqLeaf, IsBankStatement, IsPassbook and UpdateMode. It is a
    ''' plain auto-property starting at "N", and it is separate from the BankChanged on each
    ''' BankDetail and BankDetailDp row.
    ''' </summary>
    Public Property BankChanged As String = "N"
    Public Property IsCancelChqLeaf As String
        Get
            Return _IsCancelChqLeaf
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_IsCancelChqLeaf, value, BankChanged, "Y", "N")
            _IsCancelChqLeaf = value
            OnPropertyChanged("IsCancelChqLeaf")
        End Set
    End Property
    Private _IsCancelChqLeaf As String = String.Empty

    Public Property IsBankStatement As String
        Get
            Return _IsBankStatement
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_IsBankStatement, value, BankChanged, "Y", "N")
            _IsBankStatement = value
            OnPropertyChanged("IsBankStatement")
        End Set
    End Property
    Private _IsBankStatement As String = String.Empty

    Public Property IsPassbook As String
        Get
            Return _IsPassbook
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_IsPassbook, value, BankChanged, "Y", "N")
            _IsPassbook = value
            OnPropertyChanged("IsPassbook")
        End Set
    End Property
    Private _IsPassbook As String = String.Empty

    Public Property UpdateMode As String
        Get
            Return _UpdateMode
        End Get
        Set(ByVal value As String)
            ' UpdateMode is tracked under the bank flag as well, so setting it counts toward
            ' BankChanged just as the three Is properties above do.
            PropertyValueChanged(_UpdateMode, value, BankChanged, "Y", "N")
            _UpdateMode = value
            OnPropertyChanged("UpdateMode")
        End Set
    End Property
    Private _UpdateMode As String = String.Empty

    ''' <summary>
    ''' Replacing the collection only raises a notification and passes nothing to
    ''' PropertyValueChanged. Neither swapping it nor editing its rows touches this BankChanged,
    ''' because row setters use the row's own flag.
    ''' </summary>
    Public Property BankDetail As ObservableCollection(Of BankDetail)
        Get
            Return _BankDetail
        End Get
        Set(ByVal value As ObservableCollection(Of BankDetail))
            _BankDetail = value
            OnPropertyChanged("BankDetail")
        End Set
    End Property
    ''' <summary>
    ''' There is no initializer, so the collection is Nothing until a caller assigns one. Calling
    ''' Add before that throws a null reference error.
    ''' </summary>
    Private _BankDetail As ObservableCollection(Of BankDetail)

    Public Property BankDetailDp As ObservableCollection(Of BankDetailDp)
        Get
            Return _BankDetailDp
        End Get
        Set(ByVal value As ObservableCollection(Of BankDetailDp))
            ' This setter works the same way as BankDetail's: it assigns and notifies only, and no
            ' flag is involved.
            _BankDetailDp = value
            OnPropertyChanged("BankDetailDp")
        End Set
    End Property
    Private _BankDetailDp As ObservableCollection(Of BankDetailDp)



    ''' <summary>
    ''' This third flag starts at "N" and is fed by IsDpClientMaster, IsHoldingStat and
    ''' IsTransState. Each DPDetail row keeps its own DPChanged apart from this one.
    ''' </summary>
    Public Property DPChanged As String = "N"
    Public Property IsDpClientMaster As String
        Get
            Return _IsDpClientMaster
        End Get
        Set(ByVal value As String)
            ' This setter follows the same order as the others, handing over the old value before
            ' it is overwritten, but against DPChanged instead.
            PropertyValueChanged(_IsDpClientMaster, value, DPChanged, "Y", "N")
            _IsDpClientMaster = value
            OnPropertyChanged("IsDpClientMaster")
        End Set
    End Property
    Private _IsDpClientMaster As String = String.Empty

    Public Property IsHoldingStat As String
        Get
            Return _IsHoldingStat
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_IsHoldingStat, value, DPChanged, "Y", "N")
            _IsHoldingStat = value
            OnPropertyChanged("IsHoldingStat")
        End Set
    End Property
    Private _IsHoldingStat As String = String.Empty

    Public Property IsTransState As String
        Get
            Return _IsTransState
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_IsTransState, value, DPChanged, "Y", "N")
            _IsTransState = value
            OnPropertyChanged("IsTransState")
        End Set
    End Property
    Private _IsTransState As String = String.Empty

    ''' <summary>
    ''' Like the bank collections, assigning this only notifies and leaves DPChanged alone. It also
    ''' starts as Nothing until a collection is assigned.
    ''' </summary>
    Public Property DPDetail As ObservableCollection(Of DPDetail)
        Get
            Return _DPDetail
        End Get
        Set(ByVal value As ObservableCollection(Of DPDetail))
            _DPDetail = value
            OnPropertyChanged("DPDetail")
        End Set
    End Property
    Private _DPDetail As ObservableCollection(Of DPDetail)
End Class
