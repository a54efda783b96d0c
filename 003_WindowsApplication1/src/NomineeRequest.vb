''' <summary>
''' Holds the editable fields of a nominee request in four parallel groups (nominee, DP nominee,
''' guardian and DP guardian), each with its own flag property, plus the shared change markers
''' NomChanged and GuarChanged. Every data setter follows one fixed order: it calls the inherited
''' PropertyValueChanged twice while its backing field still holds the old value, once with the
''' group's shared marker and once with the group's own flag, then stores the new value, then calls
''' OnPropertyChanged with a literal property name. Nominee and DP nominee setters share NomChanged,
''' while guardian and DP guardian setters share GuarChanged. The marker and flag properties are
''' plain get/set pairs that start at the inherited DefaultValue and raise no notification of their
''' own.
''' </summary>
Public Class NomineeRequest
    Inherits RequestStructBase

    ''' <summary>
    ''' Shared marker passed as the third argument to PropertyValueChanged by every nominee and DP
    ''' nominee setter. It starts at DefaultValue rather than String.Empty, so its starting value is
    ''' whatever the base class defines, not the empty text the data fields start with.
    ''' </summary>
    Private _nomChanged As String = DefaultValue
    ''' <summary>
    ''' Plain property with no OnPropertyChanged call, so writes to it are not announced. The
    ''' setters pass this property and not _nomChanged; if PropertyValueChanged takes that argument
    ''' ByRef, VB reads it through Get before the call and writes any result back through this Set
    ''' afterwards.
    ''' </summary>
    Public Property NomChanged() As String
        Get
            Return _nomChanged
        End Get
        Set(ByVal value As String)
            _nomChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Marker shared by the guardian and DP guardian setters in the same way NomChanged is shared
    ''' on the nominee side. Those setters still pass the text "NomChanged" as the name argument,
    ''' because NameOf(NomChanged) yields that string whatever flag sits beside it.
    ''' </summary>
    Private _guarChanged As String = DefaultValue
    ''' <summary>
    ''' Like NomChanged, this has no change notification, so a UI bound to it is not refreshed by
    ''' setter calls alone.
    ''' </summary>
    Public Property GuarChanged() As String
        Get
            Return _guarChanged
        End Get
        Set(ByVal value As String)
            _guarChanged = value
        End Set
    End Property


    ''' <summary>
    ''' Data fields start at String.Empty while flags start at DefaultValue, so a fresh request
    ''' holds empty text in every string field of all four groups.
    ''' </summary>
    Private _nomineeName As String = String.Empty
    Public Property NomineeName() As String
        Get
            Return _nomineeName
        End Get
        Set(ByVal value As String)
            ' The change checks run before the field is overwritten, so PropertyValueChanged
            ' receives the old and new value side by side. Example: on a fresh object, setting
            ' NomineeName to "A" passes ("", "A", NomChanged, "NomChanged", DefaultValue) here and
            ' then the same pair with NomineeFlag on the next line. Setting "" on a fresh object
            ' passes "" twice.
            Me.PropertyValueChanged(Of String, String)(_nomineeName, value, NomChanged, NameOf(NomChanged), DefaultValue)
            ' This second call also sees the old _nomineeName, because the assignment comes only
            ' after it; moving the assignment between the two calls would hand this call identical
            ' old and new values.
            Me.PropertyValueChanged(Of String, String)(_nomineeName, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            ' Stored only after both flag calls, which keeps every setter in the class on the same
            ' compare-then-store order.
            _nomineeName = value
            ' Raised after the store, so anything this triggers that reads NomineeName gets the
            ' new value rather than the old one. The name is a literal string, so renaming the
            ' property without updating it breaks name-matched listeners.
            Me.OnPropertyChanged("NomineeName")
        End Set
    End Property

    ''' <summary>
    ''' Relation text for the nominee group; same empty starting value and same two-call pattern as
    ''' NomineeName.
    ''' </summary>
    Private _nomRelation As String = String.Empty
    Public Property NomRelation() As String
        Get
            Return _nomRelation
        End Get
        Set(ByVal value As String)
            ' Shared marker first, group flag second; every setter in the class keeps this order,
            ' so changing it here alone would make this property behave differently from its
            ' siblings.
            Me.PropertyValueChanged(Of String, String)(_nomRelation, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomRelation, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomRelation = value
            Me.OnPropertyChanged("NomRelation")
        End Set
    End Property

    ''' <summary>
    ''' Held as free text: nothing in this class checks its length or format before it reaches
    ''' PropertyValueChanged and the field.
    ''' </summary>
    Private _nomPanNo As String = String.Empty
    Public Property NomPanNo() As String
        Get
            Return _nomPanNo
        End Get
        Set(ByVal value As String)
            ' An empty value on a fresh object compares "" against "", so only a setter call with
            ' non-empty text gives PropertyValueChanged two different strings.
            Me.PropertyValueChanged(Of String, String)(_nomPanNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomPanNo, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomPanNo = value
            Me.OnPropertyChanged("NomPanNo")
        End Set
    End Property

    ''' <summary>
    ''' DateTime fields start at DateTime.MinValue, so a value of DateTime.MinValue written by a
    ''' caller is indistinguishable from the untouched starting state.
    ''' </summary>
    Private _nomDOB As DateTime = DateTime.MinValue
    Public Property NomDOB() As DateTime
        Get
            Return _nomDOB
        End Get
        Set(ByVal value As DateTime)
            ' The generic type arguments are (DateTime, String): the first matches the field and
            ' value, the second matches the marker, DefaultValue and the name argument.
            Me.PropertyValueChanged(Of DateTime, String)(_nomDOB, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of DateTime, String)(_nomDOB, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomDOB = value
            Me.OnPropertyChanged("NomDOB")
        End Set
    End Property

    ''' <summary>
    ''' Held as a Short starting at 0; the setter passes any Short on unchanged, so no restriction
    ''' to particular values is applied in this class.
    ''' </summary>
    Private _isMinor As Short = 0
    Public Property IsMinor() As Short
        Get
            Return _isMinor
        End Get
        Set(ByVal value As Short)
            ' Uses Of Short, String so the compared pair keeps its numeric type; 0 against 1 is
            ' passed as two Short values, not as text.
            Me.PropertyValueChanged(Of Short, String)(_isMinor, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Short, String)(_isMinor, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _isMinor = value
            Me.OnPropertyChanged("IsMinor")
        End Set
    End Property

    ''' <summary>
    ''' First of three address lines; each line has its own field, setter and notification, so the
    ''' three are never validated or combined together here.
    ''' </summary>
    Private _nomAdd1 As String = String.Empty
    Public Property NomAdd1() As String
        Get
            Return _nomAdd1
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store pattern; a change to one address line reaches
            ' PropertyValueChanged independently of the other two lines.
            Me.PropertyValueChanged(Of String, String)(_nomAdd1, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomAdd1, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomAdd1 = value
            Me.OnPropertyChanged("NomAdd1")
        End Set
    End Property

    ''' <summary>
    ''' Second address line, starting empty like the first.
    ''' </summary>
    Private _nomAdd2 As String = String.Empty
    Public Property NomAdd2() As String
        Get
            Return _nomAdd2
        End Get
        Set(ByVal value As String)
            ' Passes NomineeFlag as the group flag, as all nominee-group setters do; the DP
            ' nominee fields further down pass DPNomineeFlag instead.
            Me.PropertyValueChanged(Of String, String)(_nomAdd2, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomAdd2, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomAdd2 = value
            Me.OnPropertyChanged("NomAdd2")
        End Set
    End Property

    ''' <summary>
    ''' Third address line for the nominee group.
    ''' </summary>
    Private _nomAdd3 As String = String.Empty
    Public Property NomAdd3() As String
        Get
            Return _nomAdd3
        End Get
        Set(ByVal value As String)
            ' Old value is read from _nomAdd3 before the assignment below, so the check never
            ' compares the new value with itself.
            Me.PropertyValueChanged(Of String, String)(_nomAdd3, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomAdd3, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomAdd3 = value
            Me.OnPropertyChanged("NomAdd3")
        End Set
    End Property

    ''' <summary>
    ''' Country is held as plain text, not as a code or lookup key in this class.
    ''' </summary>
    Private _nomCountry As String = String.Empty
    Public Property NomCountry() As String
        Get
            Return _nomCountry
        End Get
        Set(ByVal value As String)
            ' Same two-call order as the other location fields, sharing NomChanged with them.
            Me.PropertyValueChanged(Of String, String)(_nomCountry, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomCountry, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomCountry = value
            Me.OnPropertyChanged("NomCountry")
        End Set
    End Property

    ''' <summary>
    ''' State text for the nominee group; starts as String.Empty.
    ''' </summary>
    Private _nomState As String = String.Empty
    Public Property NomState() As String
        Get
            Return _nomState
        End Get
        Set(ByVal value As String)
            ' Both checks see the same old state text, since _nomState is still unchanged at this
            ' point.
            Me.PropertyValueChanged(Of String, String)(_nomState, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomState, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomState = value
            Me.OnPropertyChanged("NomState")
        End Set
    End Property

    ''' <summary>
    ''' City text for the nominee group; starts as String.Empty.
    ''' </summary>
    Private _nomCity As String = String.Empty
    Public Property NomCity() As String
        Get
            Return _nomCity
        End Get
        Set(ByVal value As String)
            ' Shared marker call for the city; the nominee flag call follows on the next line.
            Me.PropertyValueChanged(Of String, String)(_nomCity, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomCity, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomCity = value
            Me.OnPropertyChanged("NomCity")
        End Set
    End Property

    ''' <summary>
    ''' Stored as Int32 starting at 0, so any leading zeros are lost: text such as "012345"
    ''' converted by a caller arrives as 12345, and values above Int32.MaxValue cannot be held.
    ''' </summary>
    Private _nomPinCode As Int32 = 0
    Public Property NomPinCode() As Int32
        Get
            Return _nomPinCode
        End Get
        Set(ByVal value As Int32)
            ' Uses Of Int32, String; 0 is both the starting value and a possible caller value, so
            ' the two cannot be told apart from the field alone.
            Me.PropertyValueChanged(Of Int32, String)(_nomPinCode, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int32, String)(_nomPinCode, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomPinCode = value
            Me.OnPropertyChanged("NomPinCode")
        End Set
    End Property

    ''' <summary>
    ''' Contact number stored as text, so leading zeros and separators survive unchanged.
    ''' </summary>
    Private _nomResNo As String = String.Empty
    Public Property NomResNo() As String
        Get
            Return _nomResNo
        End Get
        Set(ByVal value As String)
            ' Same paired calls as the other contact fields; the field is written only after both.
            Me.PropertyValueChanged(Of String, String)(_nomResNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomResNo, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomResNo = value
            Me.OnPropertyChanged("NomResNo")
        End Set
    End Property

    ''' <summary>
    ''' Fax number text, kept as String like the other contact numbers.
    ''' </summary>
    Private _nomFaxNo As String = String.Empty
    Public Property NomFaxNo() As String
        Get
            Return _nomFaxNo
        End Get
        Set(ByVal value As String)
            ' Compares the old fax text with the new before the store.
            Me.PropertyValueChanged(Of String, String)(_nomFaxNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomFaxNo, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomFaxNo = value
            Me.OnPropertyChanged("NomFaxNo")
        End Set
    End Property

    ''' <summary>
    ''' Mobile number text; no format check is made in this class.
    ''' </summary>
    Private _nomMobNo As String = String.Empty
    Public Property NomMobNo() As String
        Get
            Return _nomMobNo
        End Get
        Set(ByVal value As String)
            ' Marker call for the mobile field, followed by the nominee flag call.
            Me.PropertyValueChanged(Of String, String)(_nomMobNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomMobNo, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomMobNo = value
            Me.OnPropertyChanged("NomMobNo")
        End Set
    End Property

    ''' <summary>
    ''' Email text; stored as given, with no format check here.
    ''' </summary>
    Private _nomEmail As String = String.Empty
    Public Property NomEmail() As String
        Get
            Return _nomEmail
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store order as the other contact fields.
            Me.PropertyValueChanged(Of String, String)(_nomEmail, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomEmail, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomEmail = value
            Me.OnPropertyChanged("NomEmail")
        End Set
    End Property

    ''' <summary>
    ''' Prefix text for the nominee group; starts as String.Empty.
    ''' </summary>
    Private _nomPrefix As String = String.Empty
    Public Property NomPrefix() As String
        Get
            Return _nomPrefix
        End Get
        Set(ByVal value As String)
            ' Both calls pass the old _nomPrefix, then the field is replaced.
            Me.PropertyValueChanged(Of String, String)(_nomPrefix, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomPrefix, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomPrefix = value
            Me.OnPropertyChanged("NomPrefix")
        End Set
    End Property

    ''' <summary>
    ''' Int64 starting at 0, unlike the String-typed NomVid below; a caller must convert text to a
    ''' number before setting it.
    ''' </summary>
    Private _nomUid As Int64 = 0
    Public Property NomUid() As Int64
        Get
            Return _nomUid
        End Get
        Set(ByVal value As Int64)
            ' Uses Of Int64, String, so the compared pair is passed as 64-bit integers.
            Me.PropertyValueChanged(Of Int64, String)(_nomUid, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int64, String)(_nomUid, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomUid = value
            Me.OnPropertyChanged("NomUid")
        End Set
    End Property

    ''' <summary>
    ''' Stored as String even though the neighbouring NomUid is numeric.
    ''' </summary>
    Private _nomVid As String = String.Empty
    Public Property NomVid() As String
        Get
            Return _nomVid
        End Get
        Set(ByVal value As String)
            ' Same two-call pattern feeding NomChanged and NomineeFlag.
            Me.PropertyValueChanged(Of String, String)(_nomVid, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomVid, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomVid = value
            Me.OnPropertyChanged("NomVid")
        End Set
    End Property

    ''' <summary>
    ''' Held as String, so no numeric range or sum across nominees is checked in this class.
    ''' </summary>
    Private _nomShareper As String = String.Empty
    Public Property NomShareper() As String
        Get
            Return _nomShareper
        End Get
        Set(ByVal value As String)
            ' Compares the old and new text before storing; "10" and "10.0" are different strings
            ' here.
            Me.PropertyValueChanged(Of String, String)(_nomShareper, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomShareper, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomShareper = value
            Me.OnPropertyChanged("NomShareper")
        End Set
    End Property

    ''' <summary>
    ''' Text field; starts as String.Empty like the other identity fields.
    ''' </summary>
    Private _nomDrivingLic As String = String.Empty
    Public Property NomDrivingLic() As String
        Get
            Return _nomDrivingLic
        End Get
        Set(ByVal value As String)
            ' Marker call for this field; the flag call follows.
            Me.PropertyValueChanged(Of String, String)(_nomDrivingLic, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomDrivingLic, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomDrivingLic = value
            Me.OnPropertyChanged("NomDrivingLic")
        End Set
    End Property

    ''' <summary>
    ''' Last data field of the nominee group; starts as String.Empty.
    ''' </summary>
    Private _nomPassNo As String = String.Empty
    Public Property NomPassNo() As String
        Get
            Return _nomPassNo
        End Get
        Set(ByVal value As String)
            ' Same ordering as every other nominee-group setter: marker, flag, store, notify.
            Me.PropertyValueChanged(Of String, String)(_nomPassNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_nomPassNo, value, NomineeFlag, NameOf(NomChanged), DefaultValue)
            _nomPassNo = value
            Me.OnPropertyChanged("NomPassNo")
        End Set
    End Property


    ''' <summary>
    ''' Flag passed by every nominee-group setter as the second PropertyValueChanged call; like
    ''' NomChanged it starts at DefaultValue and raises no notification.
    ''' </summary>
    Private _nomineeFlag As String = DefaultValue
    Public Property NomineeFlag() As String
        Get
            Return _nomineeFlag
        End Get
        Set(ByVal value As String)
            _nomineeFlag = value
        End Set
    End Property

    ''' <summary>
    ''' DP nominee group starts here: these setters pass DPNomineeFlag as their group flag but still
    ''' share NomChanged with the nominee group.
    ''' </summary>
    Private _dpNomineeName As String = String.Empty
    Public Property DpNomineeName() As String
        Get
            Return _dpNomineeName
        End Get
        Set(ByVal value As String)
            ' Because NomChanged is shared, a change here goes to the same marker as a change to
            ' NomineeName.
            Me.PropertyValueChanged(Of String, String)(_dpNomineeName, value, NomChanged, NameOf(NomChanged), DefaultValue)
            ' Group flag call uses DPNomineeFlag, keeping DP nominee changes separate from
            ' NomineeFlag.
            Me.PropertyValueChanged(Of String, String)(_dpNomineeName, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomineeName = value
            Me.OnPropertyChanged("DpNomineeName")
        End Set
    End Property

    ''' <summary>
    ''' DP nominee relation text; starts as String.Empty.
    ''' </summary>
    Private _dpNomRelation As String = String.Empty
    Public Property DpNomRelation() As String
        Get
            Return _dpNomRelation
        End Get
        Set(ByVal value As String)
            ' Marker call shared with the nominee group.
            Me.PropertyValueChanged(Of String, String)(_dpNomRelation, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomRelation, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomRelation = value
            Me.OnPropertyChanged("DpNomRelation")
        End Set
    End Property

    ''' <summary>
    ''' Property is spelled DpnomPanNo while the notification below passes "DpNomPanNo", so a
    ''' listener that matches by name must use the notified spelling.
    ''' </summary>
    Private _dpNomPanNo As String = String.Empty
    Public Property DpnomPanNo() As String
        Get
            Return _dpNomPanNo
        End Get
        Set(ByVal value As String)
            ' Same two-call order; the old value is still in _dpNomPanNo here.
            Me.PropertyValueChanged(Of String, String)(_dpNomPanNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomPanNo, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomPanNo = value
            ' Notification name differs in case from the property name DpnomPanNo; listeners see
            ' this exact string.
            Me.OnPropertyChanged("DpNomPanNo")
        End Set
    End Property

    ''' <summary>
    ''' Starts at DateTime.MinValue, like NomDOB.
    ''' </summary>
    Private _dpNomDOB As DateTime = DateTime.MinValue
    Public Property DpNomDOB() As DateTime
        Get
            Return _dpNomDOB
        End Get
        Set(ByVal value As DateTime)
            ' Uses Of DateTime, String, matching the nominee-side date setter.
            Me.PropertyValueChanged(Of DateTime, String)(_dpNomDOB, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of DateTime, String)(_dpNomDOB, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomDOB = value
            Me.OnPropertyChanged("DpNomDOB")
        End Set
    End Property

    ''' <summary>
    ''' Short starting at 0, parallel to IsMinor in the nominee group.
    ''' </summary>
    Private _dpIsMinor As Short = 0
    Public Property DpIsMinor() As Short
        Get
            Return _dpIsMinor
        End Get
        Set(ByVal value As Short)
            ' Passes Short values unchanged; any Short is accepted.
            Me.PropertyValueChanged(Of Short, String)(_dpIsMinor, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Short, String)(_dpIsMinor, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpIsMinor = value
            Me.OnPropertyChanged("DpIsMinor")
        End Set
    End Property

    ''' <summary>
    ''' First DP nominee address line.
    ''' </summary>
    Private _dpNomAdd1 As String = String.Empty
    Public Property DpNomAdd1() As String
        Get
            Return _dpNomAdd1
        End Get
        Set(ByVal value As String)
            ' Marker call for the address line, sharing NomChanged.
            Me.PropertyValueChanged(Of String, String)(_dpNomAdd1, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomAdd1, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomAdd1 = value
            Me.OnPropertyChanged("DpNomAdd1")
        End Set
    End Property

    ''' <summary>
    ''' Second DP nominee address line.
    ''' </summary>
    Private _dpNomAdd2 As String = String.Empty
    Public Property DpNomAdd2() As String
        Get
            Return _dpNomAdd2
        End Get
        Set(ByVal value As String)
            ' Compare-then-store order matches the nominee-side address setters.
            Me.PropertyValueChanged(Of String, String)(_dpNomAdd2, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomAdd2, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomAdd2 = value
            Me.OnPropertyChanged("DpNomAdd2")
        End Set
    End Property

    ''' <summary>
    ''' Third DP nominee address line.
    ''' </summary>
    Private _dpNomAdd3 As String = String.Empty
    Public Property DpNomAdd3() As String
        Get
            Return _dpNomAdd3
        End Get
        Set(ByVal value As String)
            ' Old value passed before the assignment on the following lines.
            Me.PropertyValueChanged(Of String, String)(_dpNomAdd3, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomAdd3, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomAdd3 = value
            Me.OnPropertyChanged("DpNomAdd3")
        End Set
    End Property

    ''' <summary>
    ''' Country text for the DP nominee group.
    ''' </summary>
    Private _dpNomCountry As String = String.Empty
    Public Property DpNomCountry() As String
        Get
            Return _dpNomCountry
        End Get
        Set(ByVal value As String)
            ' Both checks run before _dpNomCountry changes.
            Me.PropertyValueChanged(Of String, String)(_dpNomCountry, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomCountry, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomCountry = value
            Me.OnPropertyChanged("DpNomCountry")
        End Set
    End Property

    ''' <summary>
    ''' State text for the DP nominee group.
    ''' </summary>
    Private _dpNomState As String = String.Empty
    Public Property DpNomState() As String
        Get
            Return _dpNomState
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpNomState, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomState, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomState = value
            Me.OnPropertyChanged("DpNomState")
        End Set
    End Property

    ''' <summary>
    ''' City text for the DP nominee group.
    ''' </summary>
    Private _dpNomCity As String = String.Empty
    Public Property DpNomCity() As String
        Get
            Return _dpNomCity
        End Get
        Set(ByVal value As String)
            ' Marker call shared with the nominee group.
            Me.PropertyValueChanged(Of String, String)(_dpNomCity, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomCity, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomCity = value
            Me.OnPropertyChanged("DpNomCity")
        End Set
    End Property

    ''' <summary>
    ''' Int32 starting at 0; leading zeros are lost just as for NomPinCode.
    ''' </summary>
    Private _dpNomPinCode As Int32 = 0
    Public Property DpNomPinCode() As Int32
        Get
            Return _dpNomPinCode
        End Get
        Set(ByVal value As Int32)
            ' Uses Of Int32, String for both calls.
            Me.PropertyValueChanged(Of Int32, String)(_dpNomPinCode, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int32, String)(_dpNomPinCode, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomPinCode = value
            Me.OnPropertyChanged("DpNomPinCode")
        End Set
    End Property

    ''' <summary>
    ''' Contact number kept as text.
    ''' </summary>
    Private _dpNomResNo As String = String.Empty
    Public Property DpNomResNo() As String
        Get
            Return _dpNomResNo
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpNomResNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomResNo, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomResNo = value
            Me.OnPropertyChanged("DpNomResNo")
        End Set
    End Property

    ''' <summary>
    ''' Fax number for the DP nominee group; the field name uses Nominee in full, unlike most of its
    ''' neighbours.
    ''' </summary>
    Private _dpNomineeFaxNo As String = String.Empty
    Public Property DpNomineeFaxNo() As String
        Get
            Return _dpNomineeFaxNo
        End Get
        Set(ByVal value As String)
            ' Compare-then-store, sharing NomChanged.
            Me.PropertyValueChanged(Of String, String)(_dpNomineeFaxNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomineeFaxNo, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomineeFaxNo = value
            Me.OnPropertyChanged("DpNomineeFaxNo")
        End Set
    End Property

    ''' <summary>
    ''' Mobile number text for the DP nominee group.
    ''' </summary>
    Private _dpNomineeMobNo As String = String.Empty
    Public Property DpNomineeMobNo() As String
        Get
            Return _dpNomineeMobNo
        End Get
        Set(ByVal value As String)
            ' Old value still in _dpNomineeMobNo for both calls.
            Me.PropertyValueChanged(Of String, String)(_dpNomineeMobNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomineeMobNo, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomineeMobNo = value
            Me.OnPropertyChanged("DpNomineeMobNo")
        End Set
    End Property

    ''' <summary>
    ''' Email text for the DP nominee group.
    ''' </summary>
    Private _dpNomEmail As String = String.Empty
    Public Property DpNomEmail() As String
        Get
            Return _dpNomEmail
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpNomEmail, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomEmail, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomEmail = value
            Me.OnPropertyChanged("DpNomEmail")
        End Set
    End Property

    ''' <summary>
    ''' Prefix text for the DP nominee group.
    ''' </summary>
    Private _dpNomPrefix As String = String.Empty
    Public Property DpNomPrefix() As String
        Get
            Return _dpNomPrefix
        End Get
        Set(ByVal value As String)
            ' Marker call, then the DP nominee flag call.
            Me.PropertyValueChanged(Of String, String)(_dpNomPrefix, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomPrefix, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomPrefix = value
            Me.OnPropertyChanged("DpNomPrefix")
        End Set
    End Property

    ''' <summary>
    ''' Int64 starting at 0; the property is spelled DpNomUID and the notification below uses that
    ''' same spelling.
    ''' </summary>
    Private _dpNomUid As Int64 = 0
    Public Property DpNomUID() As Int64
        Get
            Return _dpNomUid
        End Get
        Set(ByVal value As Int64)
            ' Uses Of Int64, String.
            Me.PropertyValueChanged(Of Int64, String)(_dpNomUid, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int64, String)(_dpNomUid, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomUid = value
            Me.OnPropertyChanged("DpNomUID")
        End Set
    End Property

    ''' <summary>
    ''' Text field paired with the numeric DpNomUID.
    ''' </summary>
    Private _dpNomVid As String = String.Empty
    Public Property DpNomVid() As String
        Get
            Return _dpNomVid
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store order.
            Me.PropertyValueChanged(Of String, String)(_dpNomVid, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomVid, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomVid = value
            Me.OnPropertyChanged("DpNomVid")
        End Set
    End Property

    ''' <summary>
    ''' Held as text, parallel to NomShareper.
    ''' </summary>
    Private _dpNomShareper As String = String.Empty
    Public Property DpNomShareper() As String
        Get
            Return _dpNomShareper
        End Get
        Set(ByVal value As String)
            ' String comparison of old and new values, so formatting differences count as
            ' different values.
            Me.PropertyValueChanged(Of String, String)(_dpNomShareper, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomShareper, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomShareper = value
            Me.OnPropertyChanged("DpNomShareper")
        End Set
    End Property

    ''' <summary>
    ''' Text field for the DP nominee group.
    ''' </summary>
    Private _dpNomDrivingLic As String = String.Empty
    Public Property DpNomDrivingLic() As String
        Get
            Return _dpNomDrivingLic
        End Get
        Set(ByVal value As String)
            ' Marker call shared with the nominee group.
            Me.PropertyValueChanged(Of String, String)(_dpNomDrivingLic, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomDrivingLic, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomDrivingLic = value
            Me.OnPropertyChanged("DpNomDrivingLic")
        End Set
    End Property

    ''' <summary>
    ''' Text field for the DP nominee group.
    ''' </summary>
    Private _dpNomPassNo As String = String.Empty
    Public Property DpNomPassNo() As String
        Get
            Return _dpNomPassNo
        End Get
        Set(ByVal value As String)
            ' Same two-call order as its siblings.
            Me.PropertyValueChanged(Of String, String)(_dpNomPassNo, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomPassNo, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomPassNo = value
            Me.OnPropertyChanged("DpNomPassNo")
        End Set
    End Property

    ''' <summary>
    ''' Present only in the DP nominee group; no nominee-side property with this name exists in this
    ''' class.
    ''' </summary>
    Private _dpNomAuthMode As String = String.Empty
    Public Property DpNomAuthMode() As String
        Get
            Return _dpNomAuthMode
        End Get
        Set(ByVal value As String)
            ' Tracked through NomChanged and DPNomineeFlag like the other DP nominee fields.
            Me.PropertyValueChanged(Of String, String)(_dpNomAuthMode, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomAuthMode, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomAuthMode = value
            Me.OnPropertyChanged("DpNomAuthMode")
        End Set
    End Property

    ''' <summary>
    ''' Also present only in the DP nominee group; held as String starting empty.
    ''' </summary>
    Private _dpNomStmtFlag As String = String.Empty
    Public Property DpNomStmtFlag() As String
        Get
            Return _dpNomStmtFlag
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store pattern.
            Me.PropertyValueChanged(Of String, String)(_dpNomStmtFlag, value, NomChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpNomStmtFlag, value, DPNomineeFlag, NameOf(NomChanged), DefaultValue)
            _dpNomStmtFlag = value
            Me.OnPropertyChanged("DpNomStmtFlag")
        End Set
    End Property

    ''' <summary>
    ''' Group flag for the DP nominee setters; starts at DefaultValue and raises no notification.
    ''' </summary>
    Private _dpNomineeFlag As String = DefaultValue
    Public Property DPNomineeFlag() As String
        Get
            Return _dpNomineeFlag
        End Get
        Set(ByVal value As String)
            _dpNomineeFlag = value
        End Set
    End Property

    ''' <summary>
    ''' Group flag passed by the guardian setters below; starts at DefaultValue and raises no
    ''' notification.
    ''' </summary>
    Private _guardianFlag As String = DefaultValue
    Public Property GuardianFlag() As String
        Get
            Return _guardianFlag
        End Get
        Set(ByVal value As String)
            _guardianFlag = value
        End Set
    End Property


    ''' <summary>
    ''' Guardian group starts here: its setters pass GuarChanged and GuardianFlag instead of the
    ''' nominee markers.
    ''' </summary>
    Private _guardianName As String = String.Empty
    Public Property GuardianName() As String
        Get
            Return _guardianName
        End Get
        Set(ByVal value As String)
            ' Marker call uses GuarChanged, so guardian changes do not go through NomChanged; the
            ' name argument is still "NomChanged".
            Me.PropertyValueChanged(Of String, String)(_guardianName, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            ' Group flag call uses GuardianFlag; both calls still see the old _guardianName.
            Me.PropertyValueChanged(Of String, String)(_guardianName, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guardianName = value
            Me.OnPropertyChanged("GuardianName")
        End Set
    End Property

    ''' <summary>
    ''' Guardian relation text; starts as String.Empty.
    ''' </summary>
    Private _guarRelation As String = String.Empty
    Public Property GuarRelation() As String
        Get
            Return _guarRelation
        End Get
        Set(ByVal value As String)
            ' Same marker, flag, store, notify order as the nominee side.
            Me.PropertyValueChanged(Of String, String)(_guarRelation, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarRelation, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarRelation = value
            Me.OnPropertyChanged("GuarRelation")
        End Set
    End Property

    ''' <summary>
    ''' Guardian text field; starts as String.Empty.
    ''' </summary>
    Private _guarPanNo As String = String.Empty
    Public Property GuarPanNo() As String
        Get
            Return _guarPanNo
        End Get
        Set(ByVal value As String)
            ' Old value still in _guarPanNo here.
            Me.PropertyValueChanged(Of String, String)(_guarPanNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarPanNo, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarPanNo = value
            Me.OnPropertyChanged("GuarPanNo")
        End Set
    End Property

    ''' <summary>
    ''' Starts at DateTime.MinValue like the other date fields.
    ''' </summary>
    Private _guarDOB As DateTime = DateTime.MinValue
    Public Property GuarDOB() As DateTime
        Get
            Return _guarDOB
        End Get
        Set(ByVal value As DateTime)
            ' Uses Of DateTime, String.
            Me.PropertyValueChanged(Of DateTime, String)(_guarDOB, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of DateTime, String)(_guarDOB, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarDOB = value
            Me.OnPropertyChanged("GuarDOB")
        End Set
    End Property

    ''' <summary>
    ''' First guardian address line.
    ''' </summary>
    Private _guarAdd1 As String = String.Empty
    Public Property GuarAdd1() As String
        Get
            Return _guarAdd1
        End Get
        Set(ByVal value As String)
            ' Marker call for the guardian address.
            Me.PropertyValueChanged(Of String, String)(_guarAdd1, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarAdd1, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarAdd1 = value
            Me.OnPropertyChanged("GuarAdd1")
        End Set
    End Property

    ''' <summary>
    ''' Second guardian address line.
    ''' </summary>
    Private _guarAdd2 As String = String.Empty
    Public Property GuarAdd2() As String
        Get
            Return _guarAdd2
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_guarAdd2, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarAdd2, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarAdd2 = value
            Me.OnPropertyChanged("GuarAdd2")
        End Set
    End Property

    ''' <summary>
    ''' Third guardian address line.
    ''' </summary>
    Private _guarAdd3 As String = String.Empty
    Public Property GuarAdd3() As String
        Get
            Return _guarAdd3
        End Get
        Set(ByVal value As String)
            ' Both calls precede the assignment.
            Me.PropertyValueChanged(Of String, String)(_guarAdd3, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarAdd3, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarAdd3 = value
            Me.OnPropertyChanged("GuarAdd3")
        End Set
    End Property

    ''' <summary>
    ''' Guardian country text.
    ''' </summary>
    Private _guarCountry As String = String.Empty
    Public Property GuarCountry() As String
        Get
            Return _guarCountry
        End Get
        Set(ByVal value As String)
            ' Compare-then-store with GuarChanged and GuardianFlag.
            Me.PropertyValueChanged(Of String, String)(_guarCountry, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarCountry, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarCountry = value
            Me.OnPropertyChanged("GuarCountry")
        End Set
    End Property

    ''' <summary>
    ''' Guardian state text.
    ''' </summary>
    Private _guarState As String = String.Empty
    Public Property GuarState() As String
        Get
            Return _guarState
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_guarState, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarState, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarState = value
            Me.OnPropertyChanged("GuarState")
        End Set
    End Property

    ''' <summary>
    ''' Guardian city text.
    ''' </summary>
    Private _guarCity As String = String.Empty
    Public Property GuarCity() As String
        Get
            Return _guarCity
        End Get
        Set(ByVal value As String)
            ' Old value still in _guarCity for both calls.
            Me.PropertyValueChanged(Of String, String)(_guarCity, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarCity, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarCity = value
            Me.OnPropertyChanged("GuarCity")
        End Set
    End Property

    ''' <summary>
    ''' Int32 starting at 0; leading zeros are lost as with the other pin code fields.
    ''' </summary>
    Private _guarPinCode As Int32 = 0
    Public Property GuarPinCode() As Int32
        Get
            Return _guarPinCode
        End Get
        Set(ByVal value As Int32)
            ' Uses Of Int32, String.
            Me.PropertyValueChanged(Of Int32, String)(_guarPinCode, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int32, String)(_guarPinCode, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarPinCode = value
            Me.OnPropertyChanged("GuarPinCode")
        End Set
    End Property

    ''' <summary>
    ''' Guardian contact number as text.
    ''' </summary>
    Private _guarResNo As String = String.Empty
    Public Property GuarResNo() As String
        Get
            Return _guarResNo
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_guarResNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarResNo, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarResNo = value
            Me.OnPropertyChanged("GuarResNo")
        End Set
    End Property

    ''' <summary>
    ''' Guardian fax number as text.
    ''' </summary>
    Private _guarFaxNo As String = String.Empty
    Public Property GuarFaxNo() As String
        Get
            Return _guarFaxNo
        End Get
        Set(ByVal value As String)
            ' Marker call, then GuardianFlag.
            Me.PropertyValueChanged(Of String, String)(_guarFaxNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarFaxNo, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarFaxNo = value
            Me.OnPropertyChanged("GuarFaxNo")
        End Set
    End Property

    ''' <summary>
    ''' Guardian mobile number as text.
    ''' </summary>
    Private _guarMobNo As String = String.Empty
    Public Property GuarMobNo() As String
        Get
            Return _guarMobNo
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store order.
            Me.PropertyValueChanged(Of String, String)(_guarMobNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarMobNo, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarMobNo = value
            Me.OnPropertyChanged("GuarMobNo")
        End Set
    End Property

    ''' <summary>
    ''' Guardian email text.
    ''' </summary>
    Private _guarEmail As String = String.Empty
    Public Property GuarEmail() As String
        Get
            Return _guarEmail
        End Get
        Set(ByVal value As String)
            ' Old value still held in _guarEmail here.
            Me.PropertyValueChanged(Of String, String)(_guarEmail, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarEmail, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarEmail = value
            Me.OnPropertyChanged("GuarEmail")
        End Set
    End Property

    ''' <summary>
    ''' Guardian prefix text.
    ''' </summary>
    Private _guarPrefix As String = String.Empty
    Public Property GuarPrefix() As String
        Get
            Return _guarPrefix
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_guarPrefix, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarPrefix, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarPrefix = value
            Me.OnPropertyChanged("GuarPrefix")
        End Set
    End Property

    ''' <summary>
    ''' Int64 starting at 0, parallel to NomUid.
    ''' </summary>
    Private _guarUid As Int64 = 0
    Public Property GuarUid() As Int64
        Get
            Return _guarUid
        End Get
        Set(ByVal value As Int64)
            ' Uses Of Int64, String.
            Me.PropertyValueChanged(Of Int64, String)(_guarUid, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int64, String)(_guarUid, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarUid = value
            Me.OnPropertyChanged("GuarUid")
        End Set
    End Property

    ''' <summary>
    ''' Text field paired with the numeric GuarUid.
    ''' </summary>
    Private _guarVid As String = String.Empty
    Public Property GuarVid() As String
        Get
            Return _guarVid
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store order.
            Me.PropertyValueChanged(Of String, String)(_guarVid, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarVid, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarVid = value
            Me.OnPropertyChanged("GuarVid")
        End Set
    End Property

    ''' <summary>
    ''' Held as text, like the nominee-side share fields.
    ''' </summary>
    Private _guarShareper As String = String.Empty
    Public Property GuarShareper() As String
        Get
            Return _guarShareper
        End Get
        Set(ByVal value As String)
            ' Last guardian-group setter; same order as the others.
            Me.PropertyValueChanged(Of String, String)(_guarShareper, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_guarShareper, value, GuardianFlag, NameOf(NomChanged), DefaultValue)
            _guarShareper = value
            Me.OnPropertyChanged("GuarShareper")
        End Set
    End Property

    ''' <summary>
    ''' Group flag passed by the DP guardian setters below; starts at DefaultValue and raises no
    ''' notification.
    ''' </summary>
    Private _dpGuardianFlag As String = DefaultValue
    Public Property DpGuardianFlag() As String
        Get
            Return _dpGuardianFlag
        End Get
        Set(ByVal value As String)
            _dpGuardianFlag = value
        End Set
    End Property

    ''' <summary>
    ''' DP guardian group starts here: its setters pass GuarChanged as the marker and DpGuardianFlag
    ''' as the group flag.
    ''' </summary>
    Private _dpGuarMobNo As String = String.Empty
    Public Property DpGuarMobNo() As String
        Get
            Return _dpGuarMobNo
        End Get
        Set(ByVal value As String)
            ' Shares GuarChanged with the guardian group, in the same way DP nominee fields share
            ' NomChanged.
            Me.PropertyValueChanged(Of String, String)(_dpGuarMobNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            ' Group flag call uses DpGuardianFlag; the field is still unchanged at this point.
            Me.PropertyValueChanged(Of String, String)(_dpGuarMobNo, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarMobNo = value
            Me.OnPropertyChanged("DpGuarMobNo")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian fax number text.
    ''' </summary>
    Private _dpGuarFaxNo As String = String.Empty
    Public Property DpGuarFaxNo() As String
        Get
            Return _dpGuarFaxNo
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpGuarFaxNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarFaxNo, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarFaxNo = value
            Me.OnPropertyChanged("DpGuarFaxNo")
        End Set
    End Property


    ''' <summary>
    ''' DP guardian contact number text.
    ''' </summary>
    Private _dpGuarResNo As String = String.Empty
    Public Property DpGuarResNo() As String
        Get
            Return _dpGuarResNo
        End Get
        Set(ByVal value As String)
            ' Marker call shared with the guardian group.
            Me.PropertyValueChanged(Of String, String)(_dpGuarResNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarResNo, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarResNo = value
            Me.OnPropertyChanged("DpGuarResNo")
        End Set
    End Property

    ''' <summary>
    ''' Int32 starting at 0; leading zeros are lost.
    ''' </summary>
    Private _dpGuarPinCode As Int32 = 0
    Public Property DpGuarPinCode() As Int32
        Get
            Return _dpGuarPinCode
        End Get
        Set(ByVal value As Int32)
            ' Uses Of Int32, String.
            Me.PropertyValueChanged(Of Int32, String)(_dpGuarPinCode, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int32, String)(_dpGuarPinCode, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarPinCode = value
            Me.OnPropertyChanged("DpGuarPinCode")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian city text.
    ''' </summary>
    Private _dpGuarCity As String = String.Empty
    Public Property DpGuarCity() As String
        Get
            Return _dpGuarCity
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store order.
            Me.PropertyValueChanged(Of String, String)(_dpGuarCity, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarCity, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarCity = value
            Me.OnPropertyChanged("DpGuarCity")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian state text.
    ''' </summary>
    Private _dpGuarState As String = String.Empty
    Public Property DpGuarState() As String
        Get
            Return _dpGuarState
        End Get
        Set(ByVal value As String)
            ' Old value still in _dpGuarState for both calls.
            Me.PropertyValueChanged(Of String, String)(_dpGuarState, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarState, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarState = value
            Me.OnPropertyChanged("DpGuarState")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian country text.
    ''' </summary>
    Private _dpGuarCountry As String = String.Empty
    Public Property DpGuarCountry() As String
        Get
            Return _dpGuarCountry
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpGuarCountry, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarCountry, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarCountry = value
            Me.OnPropertyChanged("DpGuarCountry")
        End Set
    End Property

    ''' <summary>
    ''' Third DP guardian address line; declared before lines two and one, which has no effect on
    ''' behaviour.
    ''' </summary>
    Private _dpGuarAdd3 As String = String.Empty
    Public Property DpGuarAdd3() As String
        Get
            Return _dpGuarAdd3
        End Get
        Set(ByVal value As String)
            ' Marker call, then DpGuardianFlag.
            Me.PropertyValueChanged(Of String, String)(_dpGuarAdd3, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarAdd3, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarAdd3 = value
            Me.OnPropertyChanged("DpGuarAdd3")
        End Set
    End Property

    ''' <summary>
    ''' Second DP guardian address line.
    ''' </summary>
    Private _dpGuarAdd2 As String = String.Empty
    Public Property DpGuarAdd2() As String
        Get
            Return _dpGuarAdd2
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpGuarAdd2, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarAdd2, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarAdd2 = value
            Me.OnPropertyChanged("DpGuarAdd2")
        End Set
    End Property

    ''' <summary>
    ''' First DP guardian address line.
    ''' </summary>
    Private _dpGuarAdd1 As String = String.Empty
    Public Property DpGuarAdd1() As String
        Get
            Return _dpGuarAdd1
        End Get
        Set(ByVal value As String)
            ' Both calls precede the assignment.
            Me.PropertyValueChanged(Of String, String)(_dpGuarAdd1, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarAdd1, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarAdd1 = value
            Me.OnPropertyChanged("DpGuarAdd1")
        End Set
    End Property

    ''' <summary>
    ''' Starts at DateTime.MinValue like every other date field in the class.
    ''' </summary>
    Private _dpGuarDOB As DateTime = DateTime.MinValue
    Public Property DpGuarDOB() As DateTime
        Get
            Return _dpGuarDOB
        End Get
        Set(ByVal value As DateTime)
            ' Uses Of DateTime, String.
            Me.PropertyValueChanged(Of DateTime, String)(_dpGuarDOB, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of DateTime, String)(_dpGuarDOB, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarDOB = value
            Me.OnPropertyChanged("DpGuarDOB")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian text field; starts as String.Empty.
    ''' </summary>
    Private _dpGuarPanNo As String = String.Empty
    Public Property DpGuarPanNo() As String
        Get
            Return _dpGuarPanNo
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store order.
            Me.PropertyValueChanged(Of String, String)(_dpGuarPanNo, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarPanNo, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarPanNo = value
            Me.OnPropertyChanged("DpGuarPanNo")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian relation text.
    ''' </summary>
    Private _dpGuarRelation As String = String.Empty
    Public Property DpGuarRelation() As String
        Get
            Return _dpGuarRelation
        End Get
        Set(ByVal value As String)
            ' Marker call shared with the guardian group.
            Me.PropertyValueChanged(Of String, String)(_dpGuarRelation, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarRelation, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarRelation = value
            Me.OnPropertyChanged("DpGuarRelation")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian name text.
    ''' </summary>
    Private _dpGuardianName As String = String.Empty
    Public Property DpGuardianName() As String
        Get
            Return _dpGuardianName
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpGuardianName, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuardianName, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuardianName = value
            Me.OnPropertyChanged("DpGuardianName")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian email text.
    ''' </summary>
    Private _dpGuarEmail As String = String.Empty
    Public Property DpGuarEmail() As String
        Get
            Return _dpGuarEmail
        End Get
        Set(ByVal value As String)
            ' Old value still in _dpGuarEmail here.
            Me.PropertyValueChanged(Of String, String)(_dpGuarEmail, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarEmail, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarEmail = value
            Me.OnPropertyChanged("DpGuarEmail")
        End Set
    End Property

    ''' <summary>
    ''' DP guardian prefix text.
    ''' </summary>
    Private _dpGuarPrefix As String = String.Empty
    Public Property DpGuarPrefix() As String
        Get
            Return _dpGuarPrefix
        End Get
        Set(ByVal value As String)
            ' Same compare-then-store order.
            Me.PropertyValueChanged(Of String, String)(_dpGuarPrefix, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarPrefix, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarPrefix = value
            Me.OnPropertyChanged("DpGuarPrefix")
        End Set
    End Property

    ''' <summary>
    ''' Int64 starting at 0.
    ''' </summary>
    Private _dpGuarUid As Int64 = 0
    Public Property DpGuarUid() As Int64
        Get
            Return _dpGuarUid
        End Get
        Set(ByVal value As Int64)
            ' Uses Of Int64, String.
            Me.PropertyValueChanged(Of Int64, String)(_dpGuarUid, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of Int64, String)(_dpGuarUid, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarUid = value
            Me.OnPropertyChanged("DpGuarUid")
        End Set
    End Property

    ''' <summary>
    ''' Text field paired with the numeric DpGuarUid.
    ''' </summary>
    Private _dpGuarVid As String = String.Empty
    Public Property DpGuarVid() As String
        Get
            Return _dpGuarVid
        End Get
        Set(ByVal value As String)
            ' Same two-call order.
            Me.PropertyValueChanged(Of String, String)(_dpGuarVid, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarVid, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarVid = value
            Me.OnPropertyChanged("DpGuarVid")
        End Set
    End Property

    ''' <summary>
    ''' Held as text like the other share fields.
    ''' </summary>
    Private _dpGuarShareper As String = String.Empty
    Public Property DpGuarShareper() As String
        Get
            Return _dpGuarShareper
        End Get
        Set(ByVal value As String)
            ' Last DP guardian setter; same order as the rest.
            Me.PropertyValueChanged(Of String, String)(_dpGuarShareper, value, GuarChanged, NameOf(NomChanged), DefaultValue)
            Me.PropertyValueChanged(Of String, String)(_dpGuarShareper, value, DpGuardianFlag, NameOf(NomChanged), DefaultValue)
            _dpGuarShareper = value
            Me.OnPropertyChanged("DpGuarShareper")
        End Set
    End Property

    ''' <summary>
    ''' Plain marker starting at DefaultValue with no notification; the DP guardian setters above
    ''' pass GuarChanged, not this property.
    ''' </summary>
    Private _dpGuarChanged As String = DefaultValue
    Public Property DpGuarChanged() As String
        Get
            Return _dpGuarChanged
        End Get
        Set(ByVal value As String)
            _dpGuarChanged = value
        End Set
    End Property

End Class
