' Defines the change-tracked request data for an account's contract, online access, income and
' net-worth, segment and commodity details, with string comparisons in this file case-insensitive
' under Option Compare Text. Each tracked setter passes the stored value, the incoming value, a
' "Changed" flag string and the literals "Y" and "N" to the inherited PropertyValueChanged, then
' stores the value and raises OnPropertyChanged. Several properties can share one flag, so a flag
' stands for a group of fields. Segment and commodity rows are separate objects held in
' ObservableCollections, each row with its own flag.
Option Compare Text
Imports System.Collections.ObjectModel
Imports CCMService.Entity
''' <summary>
''' Top-level request grouping the account fields; each group of properties is preceded by the
''' "Changed" flag string its setters pass along.
''' </summary>
Public Class EContDietRequest
    Inherits RequestStructBase


#Region "Account Section"


    ''' <summary>
    ''' Starts as "N" and is only ever read by the EConfirmation setter, which hands it to
    ''' PropertyValueChanged.
    ''' </summary>
    Public Property ContractChanged As String = "N"

    Private _EConfirmation As Int16 = 0
    Public Property EConfirmation As Int16
        Get
            Return _EConfirmation
        End Get
        Set(value As Int16)
            ' Runs before the field is assigned, so PropertyValueChanged still sees the old value
            ' in its first argument; assigning first would make both value arguments equal.
            PropertyValueChanged(_EConfirmation, value, ContractChanged, "Y", "N")
            _EConfirmation = value
            ' Raised after the field is stored, so any handler that reads EConfirmation gets the
            ' new value, not the old one.
            OnPropertyChanged("EConfirmation")
        End Set
    End Property


    ''' <summary>
    ''' Paired with UccServiceReq rather than with a property of its own name; it is the flag that
    ''' the UccServiceReq setter passes on.
    ''' </summary>
    Public Property SmsActiveFlag As String = "N"

    Private _UccServiceReq As String = String.Empty
    Public Property UccServiceReq As String
        Get
            Return _UccServiceReq
        End Get
        Set(value As String)
            PropertyValueChanged(_UccServiceReq, value, SmsActiveFlag, "Y", "N")
            _UccServiceReq = value
            OnPropertyChanged("UccServiceReq")
        End Set
    End Property


    ''' <summary>
    ''' One flag shared by IBTDiet, IBTWebPortal, IBTMobile and IBTTablet, so it reflects the four
    ''' online-access settings together rather than any single one.
    ''' </summary>
    Public Property OnlineDietChanged As String = "N"

    Private _IBTDiet As Int16 = 0
    Public Property IBTDiet As Int16
        Get
            Return _IBTDiet
        End Get
        Set(value As Int16)
            PropertyValueChanged(_IBTDiet, value, OnlineDietChanged, "Y", "N")
            _IBTDiet = value
            OnPropertyChanged("IBTDiet")
        End Set
    End Property

    Private _IBTWebPortal As Int16 = 0
    Public Property IBTWebPortal As Int16
        Get
            Return _IBTWebPortal
        End Get
        Set(value As Int16)
            PropertyValueChanged(_IBTWebPortal, value, OnlineDietChanged, "Y", "N")
            _IBTWebPortal = value
            OnPropertyChanged("IBTWebPortal")
        End Set
    End Property

    Private _IBTMobile As Int16 = 0
    Public Property IBTMobile As Int16
        Get
            Return _IBTMobile
        End Get
        Set(value As Int16)
            PropertyValueChanged(_IBTMobile, value, OnlineDietChanged, "Y", "N")
            _IBTMobile = value
            OnPropertyChanged("IBTMobile")
        End Set
    End Property

    Private _IBTTablet As Int16 = 0
    Public Property IBTTablet As Int16
        Get
            Return _IBTTablet
        End Get
        Set(value As Int16)
            PropertyValueChanged(_IBTTablet, value, OnlineDietChanged, "Y", "N")
            _IBTTablet = value
            OnPropertyChanged("IBTTablet")
        End Set
    End Property


    ''' <summary>
    ''' Shared by CAICODE, NNETWORTH, DNETWORTHDATE, CCURRMCODE and CCURDEALERCODE; a change to any
    ''' of these five is passed against this one flag.
    ''' </summary>
    Public Property AnnualIncomeChanged As String = "N"

    Private _CAICODE As String = String.Empty
    Public Property CAICODE As String
        Get
            Return _CAICODE
        End Get
        Set(value As String)
            PropertyValueChanged(_CAICODE, value, AnnualIncomeChanged, "Y", "N")
            _CAICODE = value
            OnPropertyChanged("CAICODE")
        End Set
    End Property

    Private _NNETWORTH As Decimal = 0
    Public Property NNETWORTH As Decimal
        Get
            Return _NNETWORTH
        End Get
        Set(value As Decimal)
            PropertyValueChanged(_NNETWORTH, value, AnnualIncomeChanged, "Y", "N")
            _NNETWORTH = value
            OnPropertyChanged("NNETWORTH")
        End Set
    End Property

    ''' <summary>
    ''' Nothing assigned to a Date gives DateTime.MinValue, so an unset net-worth date reads as that
    ''' minimum rather than as an empty value.
    ''' </summary>
    Private _DNETWORTHDATE As Date = Nothing
    Public Property DNETWORTHDATE As Date
        Get
            Return _DNETWORTHDATE
        End Get
        Set(value As Date)
            PropertyValueChanged(_DNETWORTHDATE, value, AnnualIncomeChanged, "Y", "N")
            _DNETWORTHDATE = value
            OnPropertyChanged("DNETWORTHDATE")
        End Set
    End Property

    Private _CCURRMCODE As String = String.Empty
    Public Property CCURRMCODE As String
        Get
            Return _CCURRMCODE
        End Get
        Set(value As String)
            PropertyValueChanged(_CCURRMCODE, value, AnnualIncomeChanged, "Y", "N")
            _CCURRMCODE = value
            OnPropertyChanged("CCURRMCODE")
        End Set
    End Property

    Private _CCURDEALERCODE As String = String.Empty
    Public Property CCURDEALERCODE As String
        Get
            Return _CCURDEALERCODE
        End Get
        Set(value As String)
            PropertyValueChanged(_CCURDEALERCODE, value, AnnualIncomeChanged, "Y", "N")
            _CCURDEALERCODE = value
            OnPropertyChanged("CCURDEALERCODE")
        End Set
    End Property

    Public Property SegmentChanged As String = "N"

    Private _SegmentDetail As ObservableCollection(Of SegmentDetail)
    Public Property SegmentDetail As ObservableCollection(Of SegmentDetail)
        Get
            Return _SegmentDetail
        End Get
        Set(value As ObservableCollection(Of SegmentDetail))
            ' Unlike the scalar setters, this does not call PropertyValueChanged, so replacing the
            ' collection passes no flag; adding or removing rows inside the collection never
            ' reaches this setter at all.
            _SegmentDetail = value
            OnPropertyChanged("SegmentDetail")
        End Set
    End Property

    Public Property CommodityChanged As String = "N"

    Private _CommodityDetail As ObservableCollection(Of CommodityDetail)
    Public Property CommodityDetail As ObservableCollection(Of CommodityDetail)
        Get
            Return _CommodityDetail
        End Get
        Set(value As ObservableCollection(Of CommodityDetail))
            ' Same as SegmentDetail: swapping the collection is announced to listeners but not
            ' checked against any change flag.
            _CommodityDetail = value
            OnPropertyChanged("CommodityDetail")
        End Set
    End Property

    Private _CommodityCategory As String = String.Empty
    Public Property CommodityCategory As String
        Get
            Return _CommodityCategory
        End Get
        Set(value As String)
            ' Passes the request-level CommodityChanged, which is a different string from the
            ' CommodityChanged held on each CommodityDetail row.
            PropertyValueChanged(_CommodityCategory, value, CommodityChanged, "Y", "N")
            _CommodityCategory = value
            OnPropertyChanged("CCOMMCATEGORY")
        End Set
    End Property
#End Region

 
End Class

''' <summary>
''' One segment row; its three setters all pass this row's own SegmentChanged, so each row in the
''' collection tracks its edits independently.
''' </summary>
Public Class SegmentDetail
    Inherits RequestStructBase

    ''' <summary>
    ''' Per-row flag, independent of the request's SegmentChanged of the same name; a new row starts
    ''' at "N".
    ''' </summary>
    Public Property SegmentChanged As String = "N"

#Region "Segment Data Entry"

    Private _Exchange As String = String.Empty
    Public Property Exchange As String
        Get
            Return _Exchange
        End Get
        Set(value As String)
            PropertyValueChanged(_Exchange, value, SegmentChanged, "Y", "N")
            _Exchange = value
            OnPropertyChanged("Exchange")
        End Set
    End Property

    Private _SegActivated As String = String.Empty
    Public Property SegActivated As String
        Get
            Return _SegActivated
        End Get
        Set(value As String)
            PropertyValueChanged(_SegActivated, value, SegmentChanged, "Y", "N")
            _SegActivated = value
            OnPropertyChanged("SegActivated")
        End Set
    End Property

    Private _Flag As String = String.Empty
    Public Property Flag As String
        Get
            Return _Flag
        End Get
        Set(value As String)
            PropertyValueChanged(_Flag, value, SegmentChanged, "Y", "N")
            _Flag = value
            OnPropertyChanged("Flag")
        End Set
    End Property

#End Region

End Class

''' <summary>
''' One commodity row, built the same way as SegmentDetail: exchange, item and flag all pass this
''' row's CommodityChanged.
''' </summary>
Public Class CommodityDetail
    Inherits RequestStructBase

    Public Property CommodityChanged As String = "N"

#Region "Commodity Data Entry"

    Private _CommExchange As String = String.Empty
    Public Property CommExchange As String
        Get
            Return _CommExchange
        End Get
        Set(value As String)
            PropertyValueChanged(_CommExchange, value, CommodityChanged, "Y", "N")
            _CommExchange = value
            OnPropertyChanged("CommExchange")
        End Set
    End Property

    Private _CommodityItem As String = String.Empty
    Public Property CommodityItem As String
        Get
            Return _CommodityItem
        End Get
        Set(value As String)
            PropertyValueChanged(_CommodityItem, value, CommodityChanged, "Y", "N")
            _CommodityItem = value
            OnPropertyChanged("CommodityItem")
        End Set
    End Property

    Private _CommFlag As String = String.Empty
    Public Property CommFlag As String
        Get
            Return _CommFlag
        End Get
        Set(value As String)
            ' Follows the same order as the other setters: PropertyValueChanged with the old
            ' value, then store, then notify.
            PropertyValueChanged(_CommFlag, value, CommodityChanged, "Y", "N")
            _CommFlag = value
            OnPropertyChanged("CommFlag")
        End Set
    End Property

#End Region

End Class
