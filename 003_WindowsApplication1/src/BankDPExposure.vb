' Holds the editable fields of one request in three groups (exposure, bank and DP), plus the
' BankDetail class for a single bank account entry, both built on RequestStructBase. Every scalar
' setter follows the same order: it passes RequestStructBase.PropertyValueChanged the field while
' it still holds the old value, the new value and its group's marker string, then stores the
' value, then raises OnPropertyChanged with the property's name. The marker is read from a public
' property on each set, so whatever a caller assigns to ExposureChanged, BankChanged or DPChanged
' is what later sets pass on.
Imports System.Collections.ObjectModel

Public Class BankDPExposureRequest
    Inherits RequestStructBase

    ''' <summary>
    ''' Assigns the backing fields directly rather than through the properties, so neither
    ''' PropertyValueChanged nor OnPropertyChanged runs during construction. All three markers get
    ''' NameOf(BankDPExposureRequest), the text "BankDPExposureRequest", so the groups start with
    ''' identical markers. The Int16 flags start at 0 and the strings at String.Empty rather than
    ''' Nothing. BankDetail, BankDetailDp and DPDetail are not assigned here and stay Nothing until
    ''' a caller sets them.
    ''' </summary>
    Sub New()
        ExposureChanged = NameOf(BankDPExposureRequest)
        m_IsHighMultiplier = 0
        m_IsMarginPlus = 0
        m_IsPTSTClient = 0
        m_EquityCommodityCode = String.Empty
        m_EquityCommodityDesc = String.Empty
        m_CurrencyCode = String.Empty
        m_CurrencyDesc = String.Empty
        BankChanged = NameOf(BankDPExposureRequest)
        m_IsCancelChqLeaf = String.Empty
        m_IsBankStatement = String.Empty
        m_IsPassbook = String.Empty
        m_UpdateMode = String.Empty
        DPChanged = NameOf(BankDPExposureRequest)
        m_IsDpClientMaster = String.Empty
        m_IsHoldingStat = String.Empty
        m_IsTransState = String.Empty
    End Sub

    ''' <summary>
    ''' Marker passed by every exposure-group setter; as an auto-property it can be replaced at any
    ''' time, and only sets made afterwards pass the new text.
    ''' </summary>
    Public Property ExposureChanged As String


#Region "Exposure Detail"

    Private m_IsHighMultiplier As Int16
    Public Property IsHighMultiplier As Int16
        Get
            Return m_IsHighMultiplier
        End Get
        Set(ByVal value As Int16)
            ' Runs before the assignment below, so PropertyValueChanged receives the previous
            ' value and the new one, e.g. 0 and 1 on the first set to 1; moving it after the store
            ' would hand it two equal values.
            PropertyValueChanged(m_IsHighMultiplier, value, ExposureChanged)
            m_IsHighMultiplier = value
            ' These literal names must match the property name exactly; unlike the NameOf calls in
            ' BankDetail, they do not follow a rename.
            OnPropertyChanged("IsHighMultiplier")
        End Set
    End Property

    Private m_IsMarginPlus As Int16
    Public Property IsMarginPlus As Int16
        Get
            Return m_IsMarginPlus
        End Get
        Set(ByVal value As Int16)
            PropertyValueChanged(m_IsMarginPlus, value, ExposureChanged)
            m_IsMarginPlus = value
            OnPropertyChanged("IsMarginPlus")
        End Set
    End Property

    Private m_IsPTSTClient As Int16
    Public Property IsPTSTClient As Int16
        Get
            Return m_IsPTSTClient
        End Get
        Set(ByVal value As Int16)
            PropertyValueChanged(m_IsPTSTClient, value, ExposureChanged)
            m_IsPTSTClient = value
            OnPropertyChanged("IsPTSTClient")
        End Set
    End Property

    Private m_EquityCommodityCode As String
    Public Property EquityCommodityCode As String
        Get
            Return m_EquityCommodityCode
        End Get
        Set(ByVal value As String)
            ' The string fields start as String.Empty, so the first set compares String.Empty with
            ' the new value; the setter itself still accepts Nothing.
            PropertyValueChanged(m_EquityCommodityCode, value, ExposureChanged)
            m_EquityCommodityCode = value
            OnPropertyChanged("EquityCommodityCode")
        End Set
    End Property

    Private m_EquityCommodityDesc As String
    Public Property EquityCommodityDesc As String
        Get
            Return m_EquityCommodityDesc
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_EquityCommodityDesc, value, ExposureChanged)
            m_EquityCommodityDesc = value
            OnPropertyChanged("EquityCommodityDesc")
        End Set
    End Property

    Private m_CurrencyCode As String
    Public Property CurrencyCode As String
        Get
            Return m_CurrencyCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_CurrencyCode, value, ExposureChanged)
            m_CurrencyCode = value
            OnPropertyChanged("CurrencyCode")
        End Set
    End Property

    Private m_CurrencyDesc As String
    Public Property CurrencyDesc As String
        Get
            Return m_CurrencyDesc
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_CurrencyDesc, value, ExposureChanged)
            m_CurrencyDesc = value
            OnPropertyChanged("CurrencyDesc")
        End Set
    End Property

#End Region

#Region "Bank Detail"
    ''' <summary>
    ''' Bank-group marker on the request; each BankDetail item has its own separate BankChanged
    ''' property, which these setters do not read.
    ''' </summary>
    Public Property BankChanged As String

    Private m_IsCancelChqLeaf As String
    Public Property IsCancelChqLeaf As String
        Get
            Return m_IsCancelChqLeaf
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_IsCancelChqLeaf, value, BankChanged)
            m_IsCancelChqLeaf = value
            OnPropertyChanged("IsCancelChqLeaf")
        End Set
    End Property

    Private m_IsBankStatement As String
    Public Property IsBankStatement As String
        Get
            Return m_IsBankStatement
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_IsBankStatement, value, BankChanged)
            m_IsBankStatement = value
            OnPropertyChanged("IsBankStatement")
        End Set
    End Property

    Private m_IsPassbook As String
    Public Property IsPassbook As String
        Get
            Return m_IsPassbook
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_IsPassbook, value, BankChanged)
            m_IsPassbook = value
            OnPropertyChanged("IsPassbook")
        End Set
    End Property

    Private m_UpdateMode As String
    Public Property UpdateMode As String
        Get
            Return m_UpdateMode
        End Get
        Set(ByVal value As String)
            ' UpdateMode sits in the bank group and reports with BankChanged, not with a marker of
            ' its own.
            PropertyValueChanged(m_UpdateMode, value, BankChanged)
            m_UpdateMode = value
            OnPropertyChanged("UpdateMode")
        End Set
    End Property

    ''' <summary>
    ''' Starts as Nothing. The setter swaps the whole collection and raises only OnPropertyChanged,
    ''' with no PropertyValueChanged call. Adding or removing items raises the
    ''' ObservableCollection's own CollectionChanged event, not this class's notification.
    ''' </summary>
    Private m_BankDetail As ObservableCollection(Of BankDetail)
    Public Property BankDetail As ObservableCollection(Of BankDetail)
        Get
            Return m_BankDetail
        End Get
        Set(ByVal value As ObservableCollection(Of BankDetail))
            m_BankDetail = value
            OnPropertyChanged("BankDetail")
        End Set
    End Property

    Private m_BankDetailDp As ObservableCollection(Of BankDetailDp)
    ''' <summary>
    ''' Same rules as BankDetail above: Nothing until assigned, and replacing it raises only
    ''' OnPropertyChanged.
    ''' </summary>
    Public Property BankDetailDp As ObservableCollection(Of BankDetailDp)
        Get
            Return m_BankDetailDp
        End Get
        Set(ByVal value As ObservableCollection(Of BankDetailDp))
            m_BankDetailDp = value
            OnPropertyChanged("BankDetailDp")
        End Set
    End Property
#End Region

#Region "DP Detail"

    ''' <summary>
    ''' DP-group marker, read by the three DP setters below; it starts with the same text as the
    ''' other two markers.
    ''' </summary>
    Public Property DPChanged As String

    Private m_IsDpClientMaster As String
    Public Property IsDpClientMaster As String
        Get
            Return m_IsDpClientMaster
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_IsDpClientMaster, value, DPChanged)
            m_IsDpClientMaster = value
            OnPropertyChanged("IsDpClientMaster")
        End Set
    End Property

    Private m_IsHoldingStat As String
    Public Property IsHoldingStat As String
        Get
            Return m_IsHoldingStat
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_IsHoldingStat, value, DPChanged)
            m_IsHoldingStat = value
            OnPropertyChanged("IsHoldingStat")
        End Set
    End Property
    Private m_IsTransState As String
    Public Property IsTransState As String
        Get
            Return m_IsTransState
        End Get
        Set(ByVal value As String)
            ' Same order as every other setter: report old and new against DPChanged, store, then
            ' notify.
            PropertyValueChanged(m_IsTransState, value, DPChanged)
            m_IsTransState = value
            OnPropertyChanged("IsTransState")
        End Set
    End Property

    Private m_DPDetail As ObservableCollection(Of DPDetail)
    ''' <summary>
    ''' Starts as Nothing; replacing it skips PropertyValueChanged, and item changes come through
    ''' the collection's own events.
    ''' </summary>
    Public Property DPDetail As ObservableCollection(Of DPDetail)
        Get
            Return m_DPDetail
        End Get
        Set(ByVal value As ObservableCollection(Of DPDetail))
            m_DPDetail = value
            OnPropertyChanged("DPDetail")
        End Set
    End Property

#End Region

End Class

''' <summary>
''' One bank account entry, the item type of BankDPExposureRequest.BankDetail, using the same
''' report-store-notify setter order as the request.
''' </summary>
Public Class BankDetail
    Inherits RequestStructBase

    ''' <summary>
    ''' Defaults to NameOf(BankDetail), so item setters pass the text "BankDetail" rather than the
    ''' request's "BankDPExposureRequest" unless a caller reassigns it.
    ''' </summary>
    Public Property BankChanged As String

    ''' <summary>
    ''' Sets the marker first and then empties every string field; m_ACType is not assigned and
    ''' keeps the Int16 default of 0.
    ''' </summary>
    Sub New()
        BankChanged = NameOf(BankDetail)
        m_DefaultFlag = String.Empty
        m_BankCode = String.Empty
        m_BankName = String.Empty
        m_ACNo = String.Empty
        m_BranchCode = String.Empty
        m_MicrCode = String.Empty
        m_RTGSName = String.Empty
        m_IFSCCode = String.Empty
        m_AcName = String.Empty
    End Sub

    Private m_DefaultFlag As String
    Public Property DefaultFlag As String
        Get
            Return m_DefaultFlag
        End Get
        Set(ByVal value As String)
            ' The field still holds the old value here, e.g. String.Empty on a new item, because
            ' the store happens on the next line.
            PropertyValueChanged(m_DefaultFlag, value, BankChanged)
            m_DefaultFlag = value
            ' NameOf yields "DefaultFlag" and follows a rename, unlike the literal names used in
            ' the request class.
            OnPropertyChanged(NameOf(DefaultFlag))
        End Set
    End Property
    Private m_BankCode As String
    Public Property BankCode As String
        Get
            Return m_BankCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_BankCode, value, BankChanged)
            m_BankCode = value
            OnPropertyChanged(NameOf(BankCode))
        End Set
    End Property
    Private m_BankName As String
    Public Property BankName As String
        Get
            Return m_BankName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_BankName, value, BankChanged)
            m_BankName = value
            OnPropertyChanged(NameOf(BankName))
        End Set
    End Property
    Private m_ACNo As String
    Public Property ACNo As String
        Get
            Return m_ACNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_ACNo, value, BankChanged)
            m_ACNo = value
            OnPropertyChanged(NameOf(ACNo))
        End Set
    End Property
    ''' <summary>
    ''' The only numeric field in the item; it starts at 0 because the constructor leaves it alone,
    ''' and it is reported with the same BankChanged marker as the strings.
    ''' </summary>
    Private m_ACType As Int16
    Public Property ACType As Int16
        Get
            Return m_ACType
        End Get
        Set(ByVal value As Int16)
            PropertyValueChanged(m_ACType, value, BankChanged)
            m_ACType = value
            OnPropertyChanged(NameOf(ACType))
        End Set
    End Property
    Private m_BranchCode As String
    Public Property BranchCode As String
        Get
            Return m_BranchCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_BranchCode, value, BankChanged)
            m_BranchCode = value
            OnPropertyChanged(NameOf(BranchCode))
        End Set
    End Property
    Private m_MicrCode As String
    Public Property MicrCode As String
        Get
            Return m_MicrCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_MicrCode, value, BankChanged)
            m_MicrCode = value
            OnPropertyChanged(NameOf(MicrCode))
        End Set
    End Property
    Private m_RTGSName As String
    Public Property RTGSName As String
        Get
            Return m_RTGSName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_RTGSName, value, BankChanged)
            m_RTGSName = value
            OnPropertyChanged(NameOf(RTGSName))
        End Set
    End Property
    Private m_IFSCCode As String
    Public Property IFSCCode As String
        Get
            Return m_IFSCCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(m_IFSCCode, value, BankChanged)
            m_IFSCCode = value
            OnPropertyChanged(NameOf(IFSCCode))
        End Set
    End Property
    Private m_AcName As String
    Public Property AcName As String
        Get
            Return m_AcName
        End Get
        Set(ByVal value As String)
            ' Last setter in the item, with the same order: report old and new against
            ' BankChanged, store, then notify with NameOf(AcName).
            PropertyValueChanged(m_AcName, value, BankChanged)
            m_AcName = value
            OnPropertyChanged(NameOf(AcName))
        End Set
    End Property
End Class
