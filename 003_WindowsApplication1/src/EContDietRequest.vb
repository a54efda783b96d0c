' Holds the fields of a contract, online-trading, income, segment and commodity change request and
' raises a notification for each property set. Each scalar setter hands the stored value, the
' incoming value and a group's "Changed" string to the inherited PropertyValueChanged, then stores
' the value and calls OnPropertyChanged with its name. Several properties share one flag:
' ContractChanged, SmsActiveFlag, OnlineDietChanged, AnnualIncomeChanged and CommodityChanged each
' act as the flag for their group. The segment and commodity collections are plain
' replace-and-notify properties that take part in no flag.
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports CCMService.Common
Imports CCMService.Entity
Public Class EContDietRequest : Inherits RequestStructBase
    ''' <summary>
    ''' Backing fields are written directly rather than through the setters, so no
    ''' PropertyValueChanged or OnPropertyChanged call runs during construction; SegmentDetail and
    ''' CommodityDetail are not created here and stay Nothing until assigned.
    ''' </summary>
    Public Sub New()
        ContractChanged = "N"
        _eConfirmation = 0
        SmsActiveFlag = "N"
        _uccServiceReq = String.Empty
        OnlineDietChanged = "N"
        _iBTDiet = 0
        _iBTWebPortal = 0
        _iBTMobile = 0
        _iBTTablet = 0
        AnnualIncomeChanged = "N"
        _cAICODE = String.Empty
        _nNETWORTH = 0
        _dNETWORTHDATE = Date.MinValue
        _cCURRMCODE = String.Empty
        _cCURDEALERCODE = String.Empty
        SegmentChanged = "N"
        CommodityChanged = "N"
        _commodityCategory = String.Empty
    End Sub
#Region "Property"
    ''' <summary>
    ''' Change flag passed along with EConfirmation; it starts as "N".
    ''' </summary>
    Public Property ContractChanged As String
    Private _eConfirmation As Short
    Public Property EConfirmation() As Short
        Get
            Return _eConfirmation
        End Get
        Set(ByVal value As Short)
            ' PropertyValueChanged must see the old value, so it runs before the field is
            ' overwritten; swapping these two lines would give it the new value twice.
            PropertyValueChanged(_eConfirmation, value, ContractChanged)
            _eConfirmation = value
            OnPropertyChanged("EConfirmation")
        End Set
    End Property

    ''' <summary>
    ''' Although named like a data field, this string is the flag handed to PropertyValueChanged by
    ''' the UccServiceReq setter.
    ''' </summary>
    Public Property SmsActiveFlag As String
    Private _uccServiceReq As String
    Public Property UccServiceReq() As String
        Get
            Return _uccServiceReq
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_uccServiceReq, value, SmsActiveFlag)
            _uccServiceReq = value
            OnPropertyChanged("UccServiceReq")

        End Set
    End Property

    ''' <summary>
    ''' Shared flag for IBTDiet, IBTWebPortal, IBTMobile and IBTTablet, so a change through any of
    ''' these four setters goes through this one value.
    ''' </summary>
    Public Property OnlineDietChanged As String
    Private _iBTDiet As Short
    Public Property IBTDiet() As Short
        Get
            Return _iBTDiet
        End Get
        Set(ByVal value As Short)
            PropertyValueChanged(_iBTDiet, value, OnlineDietChanged)
            _iBTDiet = value
            OnPropertyChanged("IBTDiet")

        End Set
    End Property
    Private _iBTWebPortal As Short
    Public Property IBTWebPortal() As Short
        Get
            Return _iBTWebPortal
        End Get
        Set(ByVal value As Short)
            PropertyValueChanged(_iBTWebPortal, value, OnlineDietChanged)
            _iBTWebPortal = value
            OnPropertyChanged("IBTWebPortal")

        End Set
    End Property
    Private _iBTMobile As Short
    Public Property IBTMobile() As Short
        Get
            Return _iBTMobile
        End Get
        Set(ByVal value As Short)
            PropertyValueChanged(_iBTMobile, value, OnlineDietChanged)
            _iBTMobile = value
            OnPropertyChanged("IBTMobile")

        End Set
    End Property
    Private _iBTTablet As Short
    Public Property IBTTablet() As Short
        Get
            Return _iBTTablet
        End Get
        Set(ByVal value As Short)
            PropertyValueChanged(_iBTTablet, value, OnlineDietChanged)
            _iBTTablet = value
            OnPropertyChanged("IBTTablet")

        End Set
    End Property

    ''' <summary>
    ''' Shared flag for CAICODE, NNETWORTH, DNETWORTHDATE, CCURRMCODE and CCURDEALERCODE, the five
    ''' properties whose setters pass it to PropertyValueChanged.
    ''' </summary>
    Public Property AnnualIncomeChanged As String
    Private _cAICODE As String
    Public Property CAICODE() As String
        Get
            Return _cAICODE
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_cAICODE, value, AnnualIncomeChanged)
            _cAICODE = value
            OnPropertyChanged("CAICODE")

        End Set
    End Property
    Private _nNETWORTH As Decimal
    Public Property NNETWORTH() As Decimal
        Get
            Return _nNETWORTH
        End Get
        Set(ByVal value As Decimal)
            PropertyValueChanged(_nNETWORTH, value, AnnualIncomeChanged)
            _nNETWORTH = value
            OnPropertyChanged("NNETWORTH")

        End Set
    End Property
    Private _dNETWORTHDATE As Date
    Public Property DNETWORTHDATE() As Date
        Get
            Return _dNETWORTHDATE
        End Get
        Set(ByVal value As Date)
            PropertyValueChanged(_dNETWORTHDATE, value, AnnualIncomeChanged)
            _dNETWORTHDATE = value
            OnPropertyChanged("DNETWORTHDATE")

        End Set
    End Property
    Private _cCURRMCODE As String
    Public Property CCURRMCODE() As String
        Get
            Return _cCURRMCODE
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_cCURRMCODE, value, AnnualIncomeChanged)
            _cCURRMCODE = value
            OnPropertyChanged("CCURRMCODE")

        End Set
    End Property
    Private _cCURDEALERCODE As String
    Public Property CCURDEALERCODE() As String
        Get
            Return _cCURDEALERCODE
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_cCURDEALERCODE, value, AnnualIncomeChanged)
            _cCURDEALERCODE = value
            OnPropertyChanged("CCURDEALERCODE")

        End Set
    End Property

    ''' <summary>
    ''' No setter in this class passes SegmentChanged to PropertyValueChanged, so it keeps whatever
    ''' value it is given directly.
    ''' </summary>
    Public Property SegmentChanged As String
    Private _segmentDtl As ObservableCollection(Of SegmentDetail)
    Public Property SegmentDetail() As ObservableCollection(Of SegmentDetail)
        Get
            Return _segmentDtl
        End Get
        Set(ByVal value As ObservableCollection(Of SegmentDetail))
            ' There is no comparison and no flag here: assigning the same collection again still
            ' raises the notification, and editing items inside the collection raises nothing from
            ' this setter.
            _segmentDtl = value
            OnPropertyChanged("SegmentDetail")

        End Set
    End Property

    ''' <summary>
    ''' Only CommodityCategory feeds this flag; replacing the CommodityDetail collection does not.
    ''' </summary>
    Public Property CommodityChanged As String
    Private _commoDetail As ObservableCollection(Of CommodityDetail)
    Public Property CommodityDetail() As ObservableCollection(Of CommodityDetail)
        Get
            Return _commoDetail
        End Get
        Set(ByVal value As ObservableCollection(Of CommodityDetail))
            _commoDetail = value
            OnPropertyChanged("CommodityDetail")

        End Set
    End Property

    Private _commodityCategory As String
    Public Property CommodityCategory() As String
        Get
            Return _commodityCategory
        End Get
        Set(ByVal value As String)
            ' CommodityCategory is the one commodity member tracked through CommodityChanged.
            PropertyValueChanged(_commodityCategory, value, CommodityChanged)
            _commodityCategory = value
            OnPropertyChanged("CommodityCategory")

        End Set
    End Property

#End Region
End Class
