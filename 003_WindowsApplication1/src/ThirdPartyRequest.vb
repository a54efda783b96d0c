''' <summary>
''' Holds the values of a third-party request as bindable properties, with a list of PoaDetail
''' entries kept in an ObservableCollection. Every property with a backing field follows the same
''' setter pattern. The setter passes the old value, the new value and a String flag to the
''' inherited PropertyValueChanged, then stores the value, then raises OnPropertyChanged with the
''' property's own name. Flags are shared by group: ThirdPartyAuth covers the five third-party
''' fields, and AuthorisationDetails covers the type and the authorization date. TradingACClosureDT,
''' DPACClosureDT, DormACActivate, NewPanNo and PoaDetails each have a flag of their own.
''' </summary>
Public Class ThirdPartyRequest
    Inherits RequestStructBase

    ''' <summary>
    ''' Seeds backing fields directly rather than through the properties, so construction makes no
    ''' PropertyValueChanged calls and raises no change notifications. Every flag starts as "Y".
    ''' </summary>
    Public Sub New()
        ThirdPartyAuth = "Y"
        _ThirdPartyName = String.Empty
        _ThirdPartyMobile = String.Empty
        _ThirdPartyPhone = String.Empty
        _ThirdPartyRelation = String.Empty
        _ThirdPartyPan = String.Empty
        AuthorisationDetails = "Y"
        _AuthorizationType = String.Empty
        _AuthorizationDate = Date.MinValue
        TradingACClosureDTChanged = "Y"
        ' New Date is the same value as Date.MinValue, so both closure dates start equal.
        _TradingACClosureDT = New Date
        DPACClosureDTChanged = "Y"
        _DPACClosureDT = Date.MinValue
        DormACActivateChanged = "Y"
        _DormACActivate = "Y"
        NewPanNoChanged = "Y"
        _NewPanNo = String.Empty
        ' Only the flag is set here; _PoaDetails stays Nothing until a collection is assigned, so
        ' callers reading PoaDetails on a new instance must handle Nothing.
        PoaChanged = "Y"
    End Sub

    ''' <summary>
    ''' Auto-property, so changing it raises no notification. The same flag is handed to all five
    ''' third-party setters below.
    ''' </summary>
    Public Property ThirdPartyAuth As String
    Public Property ThirdPartyName As String
        Get
            Return _ThirdPartyName
        End Get
        Set(value As String)
            ' PropertyValueChanged runs before the field is overwritten so it receives the
            ' previous value. Swapping these two lines would hand it the new value twice.
            PropertyValueChanged(_ThirdPartyName, value, ThirdPartyAuth)
            _ThirdPartyName = value
            OnPropertyChanged("ThirdPartyName")
        End Set
    End Property
    Dim _ThirdPartyName As String
    Public Property ThirdPartyMobile As String
        Get
            Return _ThirdPartyMobile
        End Get
        Set(value As String)
            PropertyValueChanged(_ThirdPartyMobile, value, ThirdPartyAuth)
            _ThirdPartyMobile = value
            OnPropertyChanged("ThirdPartyMobile")
        End Set
    End Property
    Dim _ThirdPartyMobile As String

    Public Property ThirdPartyPhone As String
        Get
            Return _ThirdPartyPhone
        End Get
        Set(value As String)
            PropertyValueChanged(_ThirdPartyPhone, value, ThirdPartyAuth)
            _ThirdPartyPhone = value
            OnPropertyChanged("ThirdPartyPhone")
        End Set
    End Property
    Dim _ThirdPartyPhone As String

    Public Property ThirdPartyRelation As String
        Get
            Return _ThirdPartyRelation
        End Get
        Set(value As String)
            PropertyValueChanged(_ThirdPartyRelation, value, ThirdPartyAuth)
            _ThirdPartyRelation = value
            OnPropertyChanged("ThirdPartyRelation")
        End Set
    End Property
    Dim _ThirdPartyRelation As String

    Public Property ThirdPartyPan As String
        Get
            Return _ThirdPartyPan
        End Get
        Set(value As String)
            PropertyValueChanged(_ThirdPartyPan, value, ThirdPartyAuth)
            _ThirdPartyPan = value
            OnPropertyChanged("ThirdPartyPan")
        End Set
    End Property
    Dim _ThirdPartyPan As String

    ''' <summary>
    ''' Flag shared by the AuthorizationType and AuthorizationDate setters; like the other flags it
    ''' is a plain auto-property.
    ''' </summary>
    Public Property AuthorisationDetails As String

    Public Property AuthorizationType As String
        Get
            Return _AuthorizationType
        End Get
        Set(value As String)
            PropertyValueChanged(_AuthorizationType, value, AuthorisationDetails)
            _AuthorizationType = value
            OnPropertyChanged("AuthorizationType")
        End Set
    End Property
    Dim _AuthorizationType As String

    Public Property AuthorizationDate As Date
        Get
            Return _AuthorizationDate
        End Get
        Set(value As Date)
            PropertyValueChanged(_AuthorizationDate, value, AuthorisationDetails)
            _AuthorizationDate = value
            OnPropertyChanged("AuthorizationDate")
        End Set
    End Property
    Dim _AuthorizationDate As Date

    ''' <summary>
    ''' From here on each date or value is paired with a flag used by that property's setter alone.
    ''' </summary>
    Public Property TradingACClosureDTChanged As String
    Public Property TradingACClosureDT As Date
        Get
            Return _TradingACClosureDT
        End Get
        Set(value As Date)
            PropertyValueChanged(_TradingACClosureDT, value, TradingACClosureDTChanged)
            _TradingACClosureDT = value
            OnPropertyChanged("TradingACClosureDT")
        End Set
    End Property
    Dim _TradingACClosureDT As Date

    Public Property DPACClosureDTChanged As String
    Public Property DPACClosureDT As Date
        Get
            Return _DPACClosureDT
        End Get
        Set(value As Date)
            PropertyValueChanged(_DPACClosureDT, value, DPACClosureDTChanged)
            _DPACClosureDT = value
            OnPropertyChanged("DPACClosureDT")
        End Set
    End Property
    Dim _DPACClosureDT As Date

    Public Property DormACActivateChanged As String
    Public Property DormACActivate As String
        Get
            Return _DormACActivate
        End Get
        Set(value As String)
            PropertyValueChanged(_DormACActivate, value, DormACActivateChanged)
            _DormACActivate = value
            OnPropertyChanged("DormACActivate")
        End Set
    End Property
    Dim _DormACActivate As String

    Public Property NewPanNoChanged As String
    Public Property NewPanNo As String
        Get
            Return _NewPanNo
        End Get
        Set(value As String)
            PropertyValueChanged(_NewPanNo, value, NewPanNoChanged)
            _NewPanNo = value
            OnPropertyChanged("NewPanNo")
        End Set
    End Property
    Dim _NewPanNo As String

    Public Property PoaChanged As String
    ''' <summary>
    ''' The setter runs only when the whole collection reference is replaced. Adding, removing or
    ''' editing PoaDetail items goes through the collection's own events and each item's setters,
    ''' not through PropertyValueChanged here.
    ''' </summary>
    Public Property PoaDetails As ObjectModel.ObservableCollection(Of PoaDetail)
        Get
            Return _PoaDetails
        End Get
        Set(value As ObjectModel.ObservableCollection(Of PoaDetail))
            PropertyValueChanged(_PoaDetails, value, PoaChanged)
            _PoaDetails = value
            OnPropertyChanged("PoaDetails")
        End Set
    End Property
    Dim _PoaDetails As ObjectModel.ObservableCollection(Of PoaDetail)
End Class

''' <summary>
''' One power-of-attorney entry, a bindable item of ThirdPartyRequest.PoaDetails. All eight of its
''' setters pass the same PoaChanged flag to PropertyValueChanged before storing and notifying.
''' </summary>
Public Class PoaDetail
    Inherits RequestStructBase

    ''' <summary>
    ''' Defaults are written to backing fields, so a fresh entry has not passed through
    ''' PropertyValueChanged. It starts with holder 1, type "SOLE", activation today, deactivation
    ''' at Date.MinValue, and status "A" with delete flag "Y".
    ''' </summary>
    Public Sub New()
        PoaChanged = "Y"
        _Holder = 1
        _PoaType = "SOLE"
        _PoaId = String.Empty
        ' Today already has a zero time part, so .Date leaves it unchanged; ActivationDt holds
        ' midnight of the current day.
        _ActivationDt = Today.Date
        _DeActivationDt = Date.MinValue
        _StatusFlag = "A"
        _DeleteFlag = "Y"
        _PoaOptionType = String.Empty
    End Sub
    ''' <summary>
    ''' Separate from ThirdPartyRequest.PoaChanged; setting a field on an item passes this item's
    ''' flag, not the parent's.
    ''' </summary>
    Public Property PoaChanged As String
    Public Property Holder As Short
        Get
            Return _Holder
        End Get
        Set(value As Short)
            ' Holder is a Short, so values outside -32768 to 32767 cannot reach this setter
            ' without a conversion error at the caller.
            PropertyValueChanged(_Holder, value, PoaChanged)
            _Holder = value
            OnPropertyChanged("Holder")
        End Set
    End Property
    Dim _Holder As Short
    Public Property PoaType As String
        Get
            Return _PoaType
        End Get
        Set(value As String)
            PropertyValueChanged(_PoaType, value, PoaChanged)
            _PoaType = value
            OnPropertyChanged("PoaType")
        End Set
    End Property
    Dim _PoaType As String
    Public Property PoaId As String
        Get
            Return _PoaId
        End Get
        Set(value As String)
            PropertyValueChanged(_PoaId, value, PoaChanged)
            _PoaId = value
            OnPropertyChanged("PoaId")
        End Set
    End Property
    Dim _PoaId As String
    Public Property ActivationDt As Date
        Get
            Return _ActivationDt
        End Get
        Set(value As Date)
            PropertyValueChanged(_ActivationDt, value, PoaChanged)
            _ActivationDt = value
            OnPropertyChanged("ActivationDt")
        End Set
    End Property
    Dim _ActivationDt As Date
    Public Property DeActivationDt As Date
        Get
            Return _DeActivationDt
        End Get
        Set(value As Date)
            PropertyValueChanged(_DeActivationDt, value, PoaChanged)
            _DeActivationDt = value
            OnPropertyChanged("DeActivationDt")
        End Set
    End Property
    Dim _DeActivationDt As Date
    Public Property StatusFlag As String
        Get
            Return _StatusFlag
        End Get
        Set(value As String)
            ' Same order as every setter: compare-and-flag step first, then store, then notify
            ' under the name "StatusFlag".
            PropertyValueChanged(_StatusFlag, value, PoaChanged)
            _StatusFlag = value
            OnPropertyChanged("StatusFlag")
        End Set
    End Property
    Dim _StatusFlag As String
    Public Property DeleteFlag As String
        Get
            Return _DeleteFlag
        End Get
        Set(value As String)
            PropertyValueChanged(_DeleteFlag, value, PoaChanged)
            _DeleteFlag = value
            OnPropertyChanged("DeleteFlag")
        End Set
    End Property
    Dim _DeleteFlag As String
    Public Property PoaOptionType As String
        Get
            Return _PoaOptionType
        End Get
        Set(value As String)
            PropertyValueChanged(_PoaOptionType, value, PoaChanged)
            _PoaOptionType = value
            OnPropertyChanged("PoaOptionType")
        End Set
    End Property
    Dim _PoaOptionType As String
End Class
