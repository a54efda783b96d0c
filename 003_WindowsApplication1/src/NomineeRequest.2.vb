' Holds the nominee and guardian details of a request in four groups of fields: a nominee set, a
' Dp-prefixed nominee set, a guardian set and a Dp-prefixed guardian set. Each data setter passes
' the field's old value, the new value and two "Y"/"N" string flags to the PropertyValueChanged
' helper, then stores the value and raises OnPropertyChanged with the property's name. The first
' flag is shared by a pair of sets: NomChanged covers both nominee sets and GuarChanged covers
' both guardian sets. The second flag belongs to one set only, so a caller can tell that some
' nominee data moved and also which of the two sets it was. Every flag starts as "N", and the
' flags' own setters store whatever they are given without raising a notification. Option Compare
' Text only affects string comparisons written in this file, and the setters make none themselves.
Option Compare Text

Imports CCMService.Entity


''' <summary>
''' Neither PropertyValueChanged nor OnPropertyChanged is declared in this class. Every data setter
''' relies on both being reachable from here, and on PropertyValueChanged accepting old and new
''' values of String, Date, Short and Integer alike.
''' </summary>
Public Class NomineeRequest
    Inherits RequestStructBase
    ''' <summary>
    ''' Group marker for both nominee sets. Every nominee setter passes NomChanged to the helper,
    ''' whether it is setting a plain field or a Dp field, so this flag alone cannot show which set
    ''' was edited.
    ''' </summary>
    Private _NomChanged As String = "N"
    ''' <summary>
    ''' Group marker for both guardian sets. GuarChanged is the first flag passed by every guardian
    ''' setter, plain and Dp alike, so an edit to either set lands here.
    ''' </summary>
    Private _GuarChanged As String = "N"

    ''' <summary>
    ''' Text fields start as String.Empty rather than Nothing, so the first set compares against a
    ''' real empty string. For example, setting NomineeName to "A" on a new object passes "" and "A"
    ''' to the helper.
    ''' </summary>
    Private _NomineeName As String = String.Empty
    Private _NomRelation As String = String.Empty
    Private _NomPanNo As String = String.Empty
    ''' <summary>
    ''' DateTime.MinValue stands for "no date yet". The first real date assigned to NomDOB reaches
    ''' the helper with MinValue as its old value.
    ''' </summary>
    Private _NomDOB As DateTime = DateTime.MinValue
    ''' <summary>
    ''' Stored as a Short with a default of 0. The class places no range on it, so any Short value
    ''' is accepted and passed to the helper unchanged.
    ''' </summary>
    Private _IsMinor As Short = 0
    Private _NomAdd1 As String = String.Empty
    Private _NomAdd2 As String = String.Empty
    Private _NomAdd3 As String = String.Empty
    Private _NomCountry As String = String.Empty
    Private _NomState As String = String.Empty
    Private _NomCity As String = String.Empty
    ''' <summary>
    ''' Pin codes are held as Integer, so leading zeros cannot be kept and 0 marks an unset value.
    ''' On a new object, setting NomPinCode to 0 passes 0 and 0 to the helper.
    ''' </summary>
    Private _NomPinCode As Integer = 0
    Private _NomResNo As String = String.Empty
    Private _NomFaxNo As String = String.Empty
    Private _NomMobNo As String = String.Empty
    Private _NomEmail As String = String.Empty
   
    ''' <summary>
    ''' Per-set flag for the plain nominee fields only. The Dp nominee setters pass DPNomineeFlag
    ''' instead and never pass this one.
    ''' </summary>
    Private _NomineeFlag As String = "N"

    ''' <summary>
    ''' The Dp nominee fields mirror the plain nominee fields one for one, with the same types and
    ''' defaults. An edit to any of them goes through NomChanged and DPNomineeFlag.
    ''' </summary>
    Private _DpNomineeName As String = String.Empty
    Private _DpNomrelation As String = String.Empty
    Private _DPNomPanNo As String = String.Empty
    Private _DpNomDOB As DateTime = DateTime.MinValue
    Private _DpIsMinor As Short = 0
    Private _DpNomAdd1 As String = String.Empty
    Private _DpNomAdd2 As String = String.Empty
    Private _DpNomAdd3 As String = String.Empty
    Private _DpNomCountry As String = String.Empty
    Private _DpNomState As String = String.Empty
    Private _DpNomCity As String = String.Empty
    Private _DpNomPinCode As Integer = 0
    Private _DpNomResNo As String = String.Empty
    Private _DpNomineeFaxNo As String = String.Empty
    Private _DpNomineeMobNo As String = String.Empty
    Private _DpNomEmail As String = String.Empty
    
    ''' <summary>
    ''' Per-set flag for the Dp nominee fields. It is paired with the shared NomChanged in every Dp
    ''' nominee setter.
    ''' </summary>
    Private _DPNomineeFlag As String = "N"

    ''' <summary>
    ''' Per-set flag for the plain guardian fields. Unlike the nominee sets, the guardian set has no
    ''' email field and no minor indicator.
    ''' </summary>
    Private _GuardianFlag As String = "N"
    Private _GuardianName As String = String.Empty
    Private _GuarRelation As String = String.Empty
    Private _GuarPanNo As String = String.Empty
    Private _GuarDOB As DateTime = DateTime.MinValue
    Private _GuarAdd1 As String = String.Empty
    Private _GuarAdd2 As String = String.Empty
    Private _GuarAdd3 As String = String.Empty
    Private _GuarCountry As String = String.Empty
    Private _GuarState As String = String.Empty
    Private _GuarCity As String = String.Empty
    Private _GuarPinCode As Integer = 0
    Private _GuarResNo As String = String.Empty
    Private _GuarFaxNo As String = String.Empty
    Private _GuarMobNo As String = String.Empty

    ''' <summary>
    ''' The Dp guardian fields mirror the plain guardian fields, again with no email field. They are
    ''' declared in reverse order, which has no effect on behaviour. DpGuardianFlag is their per-set
    ''' flag.
    ''' </summary>
    Private _DpGuardianFlag As String = "N"
    Private _DpGuarMobNo As String = String.Empty
    Private _DpGuarFaxNo As String = String.Empty
    Private _DpGuarResNo As String = String.Empty
    Private _DpGuarPinCode As Integer = 0
    Private _DpGuarCity As String = String.Empty
    Private _DpGuarState As String = String.Empty
    Private _DpGuarCountry As String = String.Empty
    Private _DpGuarAdd3 As String = String.Empty
    Private _DpGuarAdd2 As String = String.Empty
    Private _DpGuarAdd1 As String = String.Empty
    Private _DpGuarDOB As DateTime = DateTime.MinValue
    Private _DpGuarPanNo As String = String.Empty
    Private _DpGuarRelation As String = String.Empty
    Private _DpGuardianName As String = String.Empty
    ''' <summary>
    ''' Defaults to "N". The Dp guardian setters pass GuarChanged to the helper, not this field, so
    ''' this value changes only through direct assignments to DpGuarChanged.
    ''' </summary>
    Private _DpGuarChanged As String = "N"

    ''' <summary>
    ''' Plain storage with no notification. Assigning "Y" or "N" here directly replaces whatever the
    ''' data setters' helper calls left in the flag.
    ''' </summary>
    Public Property NomChanged() As String
        Get
            Return _NomChanged
        End Get
        Set(ByVal value As String)
            _NomChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Same plain storage as NomChanged. The value here is the one read and passed by every
    ''' guardian and Dp guardian setter.
    ''' </summary>
    Public Property GuarChanged() As String
        Get
            Return _GuarChanged
        End Get
        Set(ByVal value As String)
            _GuarChanged = value
        End Set
    End Property

    ''' <summary>
    ''' This is the pattern every data setter in the class follows: two helper calls, then the
    ''' store, then the notification. Only the field and the two flags differ from one property to
    ''' the next.
    ''' </summary>
    Public Property NomineeName() As String
        Get
            Return _NomineeName
        End Get
        Set(ByVal value As String)
            ' The field is still unassigned at this point, so the helper receives the previous
            ' value. If the assignment were moved above this call, both arguments would be equal
            ' on every set.
            PropertyValueChanged(_NomineeName, value, NomChanged, "Y", "N")
            ' This is the same comparison again, now paired with the per-set flag. Both flags are
            ' passed as properties, so any value written back to them goes through their plain
            ' setters, which store it as given.
            PropertyValueChanged(_NomineeName, value, NomineeFlag, "Y", "N")
            ' The store comes only after both helper calls have seen the old value. This keeps the
            ' group flag and the per-set flag judged against the same pair of values.
            _NomineeName = value
            ' The notification is raised after the store, so a handler that reads NomineeName sees
            ' the new value. Nothing here compares the old and new values, so it fires on every
            ' set, even when the value is unchanged.
            OnPropertyChanged("NomineeName")
        End Set
    End Property
    Public Property NomRelation() As String
        Get
            Return _NomRelation
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomRelation, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomRelation, value, NomineeFlag, "Y", "N")
            _NomRelation = value
            OnPropertyChanged("NomRelation")
        End Set
    End Property
    Public Property NomPanNo() As String
        Get
            Return _NomPanNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomPanNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomPanNo, value, NomineeFlag, "Y", "N")
            _NomPanNo = value
            OnPropertyChanged("NomPanNo")
        End Set
    End Property
    ''' <summary>
    ''' A date property. Its unset state is MinValue, so the first real assignment always arrives at
    ''' the helper paired with MinValue.
    ''' </summary>
    Public Property NomDOB() As Date
        Get
            Return _NomDOB
        End Get
        Set(ByVal value As Date)
            ' Date values go to the same helper as the strings. How two Date values are judged as
            ' different is decided there, not in this setter.
            PropertyValueChanged(_NomDOB, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomDOB, value, NomineeFlag, "Y", "N")
            _NomDOB = value
            OnPropertyChanged("NomDOB")
        End Set
    End Property
    ''' <summary>
    ''' Setting IsMinor touches only the nominee flags. It does not mark GuarChanged or
    ''' GuardianFlag, even though the guardian fields sit alongside it.
    ''' </summary>
    Public Property IsMinor() As Short
        Get
            Return _IsMinor
        End Get
        Set(ByVal value As Short)
            PropertyValueChanged(_IsMinor, value, NomChanged, "Y", "N")
            PropertyValueChanged(_IsMinor, value, NomineeFlag, "Y", "N")
            _IsMinor = value
            OnPropertyChanged("IsMinor")
        End Set
    End Property
    Public Property NomAdd1() As String
        Get
            Return _NomAdd1
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomAdd1, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomAdd1, value, NomineeFlag, "Y", "N")
            _NomAdd1 = value
            OnPropertyChanged("NomAdd1")
        End Set
    End Property
    Public Property NomAdd2() As String
        Get
            Return _NomAdd2
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomAdd2, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomAdd2, value, NomineeFlag, "Y", "N")
            _NomAdd2 = value
            OnPropertyChanged("NomAdd2")
        End Set
    End Property
    Public Property NomAdd3() As String
        Get
            Return _NomAdd3
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomAdd3, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomAdd3, value, NomineeFlag, "Y", "N")
            _NomAdd3 = value
            OnPropertyChanged("NomAdd3")
        End Set
    End Property
    Public Property NomCountry() As String
        Get
            Return _NomCountry
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomCountry, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomCountry, value, NomineeFlag, "Y", "N")
            _NomCountry = value
            OnPropertyChanged("NomCountry")
        End Set
    End Property
    Public Property NomState() As String
        Get
            Return _NomState
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomState, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomState, value, NomineeFlag, "Y", "N")
            _NomState = value
            OnPropertyChanged("NomState")
        End Set
    End Property
    Public Property NomCity() As String
        Get
            Return _NomCity
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomCity, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomCity, value, NomineeFlag, "Y", "N")
            _NomCity = value
            OnPropertyChanged("NomCity")
        End Set
    End Property
    ''' <summary>
    ''' An Integer property. For example, setting NomPinCode to 400001 on a new object passes 0 and
    ''' 400001 to both helper calls before the field is stored.
    ''' </summary>
    Public Property NomPinCode() As Integer
        Get
            Return _NomPinCode
        End Get
        Set(ByVal value As Integer)
            PropertyValueChanged(_NomPinCode, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomPinCode, value, NomineeFlag, "Y", "N")
            _NomPinCode = value
            OnPropertyChanged("NomPinCode")
        End Set
    End Property
    Public Property NomResNo() As String
        Get
            Return _NomResNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomResNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomResNo, value, NomineeFlag, "Y", "N")
            _NomResNo = value
            OnPropertyChanged("NomResNo")
        End Set
    End Property
    Public Property NomFaxNo() As String
        Get
            Return _NomFaxNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomFaxNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomFaxNo, value, NomineeFlag, "Y", "N")
            _NomFaxNo = value
            OnPropertyChanged("NomFaxNo")
        End Set
    End Property
    Public Property NomMobNo() As String
        Get
            Return _NomMobNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomMobNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomMobNo, value, NomineeFlag, "Y", "N")
            _NomMobNo = value
            OnPropertyChanged("NomMobNo")
        End Set
    End Property
    Public Property NomEmail() As String
        Get
            Return _NomEmail
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_NomEmail, value, NomChanged, "Y", "N")
            PropertyValueChanged(_NomEmail, value, NomineeFlag, "Y", "N")
            _NomEmail = value
            OnPropertyChanged("NomEmail")
        End Set
    End Property
    ''' <summary>
    ''' A plain flag setter with no OnPropertyChanged call. A change made here is not announced to
    ''' listeners, unlike a change to any data field.
    ''' </summary>
    Public Property NomineeFlag() As String
        Get
            Return _NomineeFlag
        End Get
        Set(ByVal value As String)
            _NomineeFlag = value
        End Set
    End Property

    ''' <summary>
    ''' The first Dp nominee setter. It keeps NomChanged as the group flag but switches the per-set
    ''' flag to DPNomineeFlag. A change here and a change to NomineeName therefore look the same in
    ''' NomChanged and differ only in the per-set flags.
    ''' </summary>
    Public Property DpNomineeName() As String
        Get
            Return _DpNomineeName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomineeName, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomineeName, value, DPNomineeFlag, "Y", "N")
            _DpNomineeName = value
            OnPropertyChanged("DpNomineeName")
        End Set
    End Property
    Public Property DpNomRelation() As String
        Get
            Return _DpNomrelation
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomrelation, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomrelation, value, DPNomineeFlag, "Y", "N")
            _DpNomrelation = value
            OnPropertyChanged("DpNomRelation")
        End Set
    End Property
    Public Property DpnomPanNo() As String
        Get
            Return _DPNomPanNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DPNomPanNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DPNomPanNo, value, DPNomineeFlag, "Y", "N")
            _DPNomPanNo = value
            OnPropertyChanged("DpNomPanNo")
        End Set
    End Property
    ''' <summary>
    ''' The Dp nominee date defaults to MinValue, just as NomDOB does. A first real date is compared
    ''' against MinValue.
    ''' </summary>
    Public Property DpNomDOB() As Date
        Get
            Return _DpNomDOB
        End Get
        Set(ByVal value As Date)
            PropertyValueChanged(_DpNomDOB, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomDOB, value, DPNomineeFlag, "Y", "N")
            _DpNomDOB = value
            OnPropertyChanged("DpNomDOB")
        End Set
    End Property
    Public Property DpIsMinor() As Short
        Get
            Return _DpIsMinor
        End Get
        Set(ByVal value As Short)
            PropertyValueChanged(_DpIsMinor, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpIsMinor, value, DPNomineeFlag, "Y", "N")
            _DpIsMinor = value
            OnPropertyChanged("DpIsMinor")
        End Set
    End Property
    Public Property DpNomAdd1() As String
        Get
            Return _DpNomAdd1
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomAdd1, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomAdd1, value, DPNomineeFlag, "Y", "N")
            _DpNomAdd1 = value
            OnPropertyChanged("DpNomAdd1")
        End Set
    End Property
    Public Property DpNomAdd2() As String
        Get
            Return _DpNomAdd2
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomAdd2, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomAdd2, value, DPNomineeFlag, "Y", "N")
            _DpNomAdd2 = value
            OnPropertyChanged("DpNomAdd2")
        End Set
    End Property
    Public Property DpNomAdd3() As String
        Get
            Return _DpNomAdd3
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomAdd3, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomAdd3, value, DPNomineeFlag, "Y", "N")
            _DpNomAdd3 = value
            OnPropertyChanged("DpNomAdd3")
        End Set
    End Property
    Public Property DpNomCountry() As String
        Get
            Return _DpNomCountry
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomCountry, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomCountry, value, DPNomineeFlag, "Y", "N")
            _DpNomCountry = value
            OnPropertyChanged("DpNomCountry")
        End Set
    End Property
    Public Property DpNomState() As String
        Get
            Return _DpNomState
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomState, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomState, value, DPNomineeFlag, "Y", "N")
            _DpNomState = value
            OnPropertyChanged("DpNomState")
        End Set
    End Property
    Public Property DpNomCity() As String
        Get
            Return _DpNomCity
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomCity, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomCity, value, DPNomineeFlag, "Y", "N")
            _DpNomCity = value
            OnPropertyChanged("DpNomCity")
        End Set
    End Property
    ''' <summary>
    ''' The Dp nominee pin code is an Integer with a default of 0. Its raised name, "DpNomPincode",
    ''' matches the declared property name.
    ''' </summary>
    Public Property DpNomPincode() As Integer
        Get
            Return _DpNomPinCode
        End Get
        Set(ByVal value As Integer)
            PropertyValueChanged(_DpNomPinCode, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomPinCode, value, DPNomineeFlag, "Y", "N")
            _DpNomPinCode = value
            OnPropertyChanged("DpNomPincode")
        End Set
    End Property
    Public Property DpNomResNo() As String
        Get
            Return _DpNomResNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomResNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomResNo, value, DPNomineeFlag, "Y", "N")
            _DpNomResNo = value
            OnPropertyChanged("DpNomResNo")
        End Set
    End Property
    Public Property DpNomineeFaxNo() As String
        Get
            Return _DpNomineeFaxNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomineeFaxNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomineeFaxNo, value, DPNomineeFlag, "Y", "N")
            _DpNomineeFaxNo = value
            OnPropertyChanged("DpNomineeFaxNo")
        End Set
    End Property
    Public Property DpNomineeMobNo() As String
        Get
            Return _DpNomineeMobNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomineeMobNo, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomineeMobNo, value, DPNomineeFlag, "Y", "N")
            _DpNomineeMobNo = value
            OnPropertyChanged("DpNomineeMobNo")
        End Set
    End Property
    Public Property DpNomEmail() As String
        Get
            Return _DpNomEmail
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpNomEmail, value, NomChanged, "Y", "N")
            PropertyValueChanged(_DpNomEmail, value, DPNomineeFlag, "Y", "N")
            _DpNomEmail = value
            OnPropertyChanged("DpNomEmail")
        End Set
    End Property
    ''' <summary>
    ''' Per-set flag for the Dp nominee fields. It is stored directly without notification, like the
    ''' other flags.
    ''' </summary>
    Public Property DPNomineeFlag() As String
        Get
            Return _DPNomineeFlag
        End Get
        Set(ByVal value As String)
            _DPNomineeFlag = value
        End Set
    End Property

    ''' <summary>
    ''' Per-set flag for the plain guardian fields. Its setter is plain, so callers can set or clear
    ''' it without going through the helper.
    ''' </summary>
    Public Property GuardianFlag() As String
        Get
            Return _GuardianFlag
        End Get
        Set(ByVal value As String)
            _GuardianFlag = value
        End Set
    End Property

    ''' <summary>
    ''' The guardian pattern passes GuarChanged and GuardianFlag. It never passes NomChanged, so
    ''' editing a guardian field leaves the nominee flags as they were.
    ''' </summary>
    Public Property GuardianName() As String
        Get
            Return _GuardianName
        End Get
        Set(ByVal value As String)
            ' This call receives the previous _GuardianName because the assignment comes later.
            ' The shared GuarChanged also picks up Dp guardian edits.
            PropertyValueChanged(_GuardianName, value, GuarChanged, "Y", "N")
            ' This call passes the guardian's per-set flag with the same old and new values. It is
            ' what separates a plain guardian edit from a Dp guardian edit.
            PropertyValueChanged(_GuardianName, value, GuardianFlag, "Y", "N")
            _GuardianName = value
            OnPropertyChanged("GuardianName")
        End Set
    End Property
    Public Property GuarRelation() As String
        Get
            Return _GuarRelation
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarRelation, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarRelation, value, GuardianFlag, "Y", "N")
            _GuarRelation = value
            OnPropertyChanged("GuarRelation")
        End Set
    End Property
    Public Property GuarPanNo() As String
        Get
            Return _GuarPanNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarPanNo, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarPanNo, value, GuardianFlag, "Y", "N")
            _GuarPanNo = value
            OnPropertyChanged("GuarPanNo")
        End Set
    End Property
    ''' <summary>
    ''' The guardian date defaults to MinValue. The first real date assigned reaches the helper
    ''' paired with MinValue.
    ''' </summary>
    Public Property GuarDOB() As Date
        Get
            Return _GuarDOB
        End Get
        Set(ByVal value As Date)
            PropertyValueChanged(_GuarDOB, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarDOB, value, GuardianFlag, "Y", "N")
            _GuarDOB = value
            OnPropertyChanged("GuarDOB")
        End Set
    End Property
    Public Property GuarAdd1() As String
        Get
            Return _GuarAdd1
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarAdd1, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarAdd1, value, GuardianFlag, "Y", "N")
            _GuarAdd1 = value
            OnPropertyChanged("GuarAdd1")
        End Set
    End Property
    Public Property GuarAdd2() As String
        Get
            Return _GuarAdd2
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarAdd2, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarAdd2, value, GuardianFlag, "Y", "N")
            _GuarAdd2 = value
            OnPropertyChanged("GuarAdd2")
        End Set
    End Property
    Public Property GuarAdd3() As String
        Get
            Return _GuarAdd3
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarAdd3, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarAdd3, value, GuardianFlag, "Y", "N")
            _GuarAdd3 = value
            OnPropertyChanged("GuarAdd3")
        End Set
    End Property
    Public Property GuarCountry() As String
        Get
            Return _GuarCountry
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarCountry, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarCountry, value, GuardianFlag, "Y", "N")
            _GuarCountry = value
            OnPropertyChanged("GuarCountry")
        End Set
    End Property
    Public Property GuarState() As String
        Get
            Return _GuarState
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarState, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarState, value, GuardianFlag, "Y", "N")
            _GuarState = value
            OnPropertyChanged("GuarState")
        End Set
    End Property
    Public Property GuarCity() As String
        Get
            Return _GuarCity
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarCity, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarCity, value, GuardianFlag, "Y", "N")
            _GuarCity = value
            OnPropertyChanged("GuarCity")
        End Set
    End Property
    ''' <summary>
    ''' The guardian pin code is an Integer with a default of 0. Assigning 0 to a fresh object
    ''' passes two zeros to the helper.
    ''' </summary>
    Public Property GuarPinCode() As Integer
        Get
            Return _GuarPinCode
        End Get
        Set(ByVal value As Integer)
            PropertyValueChanged(_GuarPinCode, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarPinCode, value, GuardianFlag, "Y", "N")
            _GuarPinCode = value
            OnPropertyChanged("GuarPinCode")
        End Set
    End Property
    Public Property GuarResNo() As String
        Get
            Return _GuarResNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarResNo, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarResNo, value, GuardianFlag, "Y", "N")
            _GuarResNo = value
            OnPropertyChanged("GuarResNo")
        End Set
    End Property
    Public Property GuarFaxNo() As String
        Get
            Return _GuarFaxNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarFaxNo, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarFaxNo, value, GuardianFlag, "Y", "N")
            _GuarFaxNo = value
            OnPropertyChanged("GuarFaxNo")
        End Set
    End Property
    Public Property GuarMobNo() As String
        Get
            Return _GuarMobNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_GuarMobNo, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_GuarMobNo, value, GuardianFlag, "Y", "N")
            _GuarMobNo = value
            OnPropertyChanged("GuarMobNo")
        End Set
    End Property

    ''' <summary>
    ''' Per-set flag for the Dp guardian fields. Like the other flags, it is stored directly and
    ''' raises no notification.
    ''' </summary>
    Public Property DpGuardianFlag() As String
        Get
            Return _DpGuardianFlag
        End Get
        Set(ByVal value As String)
            _DpGuardianFlag = value
        End Set
    End Property
    ''' <summary>
    ''' Every Dp guardian setter pairs the shared GuarChanged with DpGuardianFlag. An edit here
    ''' therefore also shows in the flag that plain guardian edits use.
    ''' </summary>
    Public Property DpGuarMobNo() As String
        Get
            Return _DpGuarMobNo
        End Get
        Set(ByVal value As String)
            ' The old _DpGuarMobNo is passed before it is overwritten below. The group flag used
            ' here is GuarChanged.
            PropertyValueChanged(_DpGuarMobNo, value, GuarChanged, "Y", "N")
            ' This is the Dp guardian per-set flag, passed with the same old and new values as the
            ' previous call.
            PropertyValueChanged(_DpGuarMobNo, value, DpGuardianFlag, "Y", "N")
            _DpGuarMobNo = value
            OnPropertyChanged("DpGuarMobNo")
        End Set
    End Property
    Public Property DpGuarFaxNo() As String
        Get
            Return _DpGuarFaxNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarFaxNo, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarFaxNo, value, DpGuardianFlag, "Y", "N")
            _DpGuarFaxNo = value
            OnPropertyChanged("DpGuarFaxNo")
        End Set
    End Property
    Public Property DpGuarResNo() As String
        Get
            Return _DpGuarResNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarResNo, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarResNo, value, DpGuardianFlag, "Y", "N")
            _DpGuarResNo = value
            OnPropertyChanged("DpGuarResNo")
        End Set
    End Property
    Public Property DpGuarPinCode() As Integer
        Get
            Return _DpGuarPinCode
        End Get
        Set(ByVal value As Integer)
            PropertyValueChanged(_DpGuarPinCode, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarPinCode, value, DpGuardianFlag, "Y", "N")
            _DpGuarPinCode = value
            OnPropertyChanged("DpGuarPinCode")
        End Set
    End Property
    Public Property DpGuarCity() As String
        Get
            Return _DpGuarCity
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarCity, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarCity, value, DpGuardianFlag, "Y", "N")
            _DpGuarCity = value
            OnPropertyChanged("DpGuarCity")
        End Set
    End Property
    Public Property DpGuarState() As String
        Get
            Return _DpGuarState
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarState, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarState, value, DpGuardianFlag, "Y", "N")
            _DpGuarState = value
            OnPropertyChanged("DpGuarState")
        End Set
    End Property
    Public Property DpGuarCountry() As String
        Get
            Return _DpGuarCountry
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarCountry, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarCountry, value, DpGuardianFlag, "Y", "N")
            _DpGuarCountry = value
            OnPropertyChanged("DpGuarCountry")
        End Set
    End Property
    Public Property DpGuarAdd3() As String
        Get
            Return _DpGuarAdd3
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarAdd3, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarAdd3, value, DpGuardianFlag, "Y", "N")
            _DpGuarAdd3 = value
            OnPropertyChanged("DpGuarAdd3")
        End Set
    End Property
    Public Property DpGuarAdd2() As String
        Get
            Return _DpGuarAdd2
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarAdd2, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarAdd2, value, DpGuardianFlag, "Y", "N")
            _DpGuarAdd2 = value
            OnPropertyChanged("DpGuarAdd2")
        End Set
    End Property
    Public Property DpGuarAdd1() As String
        Get
            Return _DpGuarAdd1
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarAdd1, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarAdd1, value, DpGuardianFlag, "Y", "N")
            _DpGuarAdd1 = value
            OnPropertyChanged("DpGuarAdd1")
        End Set
    End Property
    ''' <summary>
    ''' The Dp guardian date defaults to MinValue, so a first real assignment is compared against
    ''' MinValue.
    ''' </summary>
    Public Property DpGuarDOB() As Date
        Get
            Return _DpGuarDOB
        End Get
        Set(ByVal value As Date)
            PropertyValueChanged(_DpGuarDOB, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarDOB, value, DpGuardianFlag, "Y", "N")
            _DpGuarDOB = value
            OnPropertyChanged("DpGuarDOB")
        End Set
    End Property
    Public Property DpGuarPanNo() As String
        Get
            Return _DpGuarPanNo
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarPanNo, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarPanNo, value, DpGuardianFlag, "Y", "N")
            _DpGuarPanNo = value
            OnPropertyChanged("DpGuarPanNo")
        End Set
    End Property
    Public Property DpGuarRelation() As String
        Get
            Return _DpGuarRelation
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuarRelation, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuarRelation, value, DpGuardianFlag, "Y", "N")
            _DpGuarRelation = value
            OnPropertyChanged("DpGuarRelation")
        End Set
    End Property
    ''' <summary>
    ''' The notification name matches the property, and it fires after the store on every set.
    ''' </summary>
    Public Property DpGuardianName() As String
        Get
            Return _DpGuardianName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpGuardianName, value, GuarChanged, "Y", "N")
            PropertyValueChanged(_DpGuardianName, value, DpGuardianFlag, "Y", "N")
            _DpGuardianName = value
            OnPropertyChanged("DpGuardianName")
        End Set
    End Property
    ''' <summary>
    ''' Plain storage with no notification. No setter in this class passes this property to the
    ''' helper.
    ''' </summary>
    Public Property DpGuarChanged() As String
        Get
            Return _DpGuarChanged
        End Get
        Set(ByVal value As String)
            _DpGuarChanged = value
        End Set
    End Property

End Class
