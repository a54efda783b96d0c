''' <summary>
''' Holds an edit request covering permanent and correspondence addresses, contact numbers and
''' emails, an identity proof, and a block of Kra-prefixed personal details, with its change helpers
''' inherited from RequestStructBase. Each group of properties has its own "Y"/"N" string flag.
''' Every setter passes the stored value, the incoming value and that flag to PropertyValueChanged
''' before overwriting its backing field, then calls OnPropertyChanged with the property's name.
''' Setters in both address groups also pass the shared AddressChanged flag, so that one flag spans
''' both address blocks. The contact, proof and Kra groups pass only their own flag.
''' </summary>
Public Class AddressContRequest
    Inherits RequestStructBase

    ''' <summary>
    ''' Summary flag for both address groups; every Perm* and Corr* setter, including the two
    ''' preference flags, Corrgstcode and CorrServicestate, hands it to PropertyValueChanged after
    ''' its own group flag. It starts at "N" and, as a public auto-property, can also be assigned
    ''' directly by callers.
    ''' </summary>
    Public Property AddressChanged As String = "N"

    ''' <summary>
    ''' Group flag for the permanent-address block, also starting at "N". Only the Perm* setters and
    ''' AddressPreferenceFlag pass it, so it and AddressChanged are driven by different sets of
    ''' setters.
    ''' </summary>
    Public Property PermAddressChanged As String = "N"
    ''' <summary>
    ''' Text backing fields start at String.Empty rather than Nothing, so the first
    ''' PropertyValueChanged call for a field receives an empty string as the old value, not a null
    ''' reference.
    ''' </summary>
    Private _PermAddress1 As String = String.Empty
    Public Property PermAddress1 As String
        Get
            Return _PermAddress1
        End Get
        Set(value As String)
            ' Call order matters: the helper runs while _PermAddress1 still holds the old value,
            ' and assigning first would hand it the same value twice. "Y" and "N" are the two
            ' values offered for the group flag.
            PropertyValueChanged(_PermAddress1, value, PermAddressChanged, "Y", "N")
            ' The same old/new pair is checked a second time against the shared flag. For example,
            ' changing "" to "A" hands PropertyValueChanged the pair ("", "A") twice, once with
            ' PermAddressChanged and once with AddressChanged.
            PropertyValueChanged(_PermAddress1, value, AddressChanged, "Y", "N")
            _PermAddress1 = value
            ' Raised only after the field is written, so a listener that reads PermAddress1 back
            ' gets the new value. The name string must match the property exactly, because the
            ' compiler does not check it.
            OnPropertyChanged("PermAddress1")
        End Set
    End Property
    Private _PermAddress2 As String = String.Empty
    Public Property PermAddress2 As String
        Get
            Return _PermAddress2
        End Get
        Set(value As String)
            PropertyValueChanged(_PermAddress2, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermAddress2, value, AddressChanged, "Y", "N")
            _PermAddress2 = value
            OnPropertyChanged("PermAddress2")
        End Set
    End Property
    Private _PermAddress3 As String = String.Empty
    Public Property PermAddress3 As String
        Get
            Return _PermAddress3
        End Get
        Set(value As String)
            PropertyValueChanged(_PermAddress3, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermAddress3, value, AddressChanged, "Y", "N")
            _PermAddress3 = value
            OnPropertyChanged("PermAddress3")
        End Set
    End Property
    Private _PermCountry As String = String.Empty
    Public Property PermCountry As String
        Get
            Return _PermCountry
        End Get
        Set(value As String)
            PropertyValueChanged(_PermCountry, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermCountry, value, AddressChanged, "Y", "N")
            _PermCountry = value
            OnPropertyChanged("PermCountry")
        End Set
    End Property
    Private _PermState As String = String.Empty
    Public Property PermState As String
        Get
            Return _PermState
        End Get
        Set(value As String)
            PropertyValueChanged(_PermState, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermState, value, AddressChanged, "Y", "N")
            _PermState = value
            OnPropertyChanged("PermState")
        End Set
    End Property
    Private _PermCity As String = String.Empty
    Public Property PermCity As String
        Get
            Return _PermCity
        End Get
        Set(value As String)
            PropertyValueChanged(_PermCity, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermCity, value, AddressChanged, "Y", "N")
            _PermCity = value
            OnPropertyChanged("PermCity")
        End Set
    End Property
    Private _PermPinCode As String = String.Empty
    Public Property PermPinCode As String
        Get
            Return _PermPinCode
        End Get
        Set(value As String)
            PropertyValueChanged(_PermPinCode, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermPinCode, value, AddressChanged, "Y", "N")
            _PermPinCode = value
            OnPropertyChanged("PermPinCode")
        End Set
    End Property
    Private _PermProofCode As String = String.Empty
    Public Property PermProofCode As String
        Get
            Return _PermProofCode
        End Get
        Set(value As String)
            ' The permanent address's proof code and id live in this block. A new document number
            ' here therefore goes to PermAddressChanged and AddressChanged, not to ProofIDChanged.
            PropertyValueChanged(_PermProofCode, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermProofCode, value, AddressChanged, "Y", "N")
            _PermProofCode = value
            OnPropertyChanged("PermProofCode")
        End Set
    End Property
    Private _PermProofId As String = String.Empty
    Public Property PermProofId As String
        Get
            Return _PermProofId
        End Get
        Set(value As String)
            PropertyValueChanged(_PermProofId, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermProofId, value, AddressChanged, "Y", "N")
            _PermProofId = value
            OnPropertyChanged("PermProofId")
        End Set
    End Property
    ''' <summary>
    ''' Dates default to Date.MinValue, which is also Date's own default value. An unassigned date
    ''' and one explicitly set to Date.MinValue are therefore indistinguishable here.
    ''' </summary>
    Private _PermProofDateOfIssue As Date = Date.MinValue
    Public Property PermProofDateOfIssue As Date
        Get
            Return _PermProofDateOfIssue
        End Get
        Set(value As Date)
            ' Date values go through the same PropertyValueChanged call as strings, so the helper
            ' accepts Date arguments as well as String ones.
            PropertyValueChanged(_PermProofDateOfIssue, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermProofDateOfIssue, value, AddressChanged, "Y", "N")
            _PermProofDateOfIssue = value
            OnPropertyChanged("PermProofDateOfIssue")
        End Set
    End Property
    Private _PermProofDateOfExpiry As Date = Date.MinValue
    Public Property PermProofDateOfExpiry As Date
        Get
            Return _PermProofDateOfExpiry
        End Get
        Set(value As Date)
            PropertyValueChanged(_PermProofDateOfExpiry, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_PermProofDateOfExpiry, value, AddressChanged, "Y", "N")
            _PermProofDateOfExpiry = value
            OnPropertyChanged("PermProofDateOfExpiry")
        End Set
    End Property
    ''' <summary>
    ''' Starts at "N" rather than String.Empty, unlike the address text fields. Assigning "N"
    ''' therefore matches its initial state, while assigning "" does not.
    ''' </summary>
    Private _AddressPreferenceFlag As String = "N"
    Public Property AddressPreferenceFlag As String
        Get
            Return _AddressPreferenceFlag
        End Get
        Set(value As String)
            ' Although it is a flag, it is tracked as part of the permanent block and is passed
            ' with PermAddressChanged and AddressChanged exactly like an address line.
            PropertyValueChanged(_AddressPreferenceFlag, value, PermAddressChanged, "Y", "N")
            PropertyValueChanged(_AddressPreferenceFlag, value, AddressChanged, "Y", "N")
            _AddressPreferenceFlag = value
            OnPropertyChanged("AddressPreferenceFlag")
        End Set
    End Property

    ''' <summary>
    ''' Group flag for the correspondence block, starting at "N". It is passed by every setter from
    ''' CorrAddress1 down to CorrServicestate.
    ''' </summary>
    Public Property CorrAddressChanged As String = "N"
    Private _CorrAddress1 As String = String.Empty
    Public Property CorrAddress1 As String
        Get
            Return _CorrAddress1
        End Get
        Set(value As String)
            ' Mirrors the permanent setters but passes CorrAddressChanged. No setter here names
            ' PermAddressChanged, so the two group flags are fed by disjoint setters while
            ' AddressChanged is fed by both.
            PropertyValueChanged(_CorrAddress1, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrAddress1, value, AddressChanged, "Y", "N")
            _CorrAddress1 = value
            OnPropertyChanged("CorrAddress1")
        End Set
    End Property
    Private _CorrAddress2 As String = String.Empty
    Public Property CorrAddress2 As String
        Get
            Return _CorrAddress2
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrAddress2, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrAddress2, value, AddressChanged, "Y", "N")
            _CorrAddress2 = value
            OnPropertyChanged("CorrAddress2")
        End Set
    End Property
    Private _CorrAddress3 As String = String.Empty
    Public Property CorrAddress3 As String
        Get
            Return _CorrAddress3
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrAddress3, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrAddress3, value, AddressChanged, "Y", "N")
            _CorrAddress3 = value
            OnPropertyChanged("CorrAddress3")
        End Set
    End Property
    Private _CorrCountry As String = String.Empty
    Public Property CorrCountry As String
        Get
            Return _CorrCountry
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrCountry, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrCountry, value, AddressChanged, "Y", "N")
            _CorrCountry = value
            OnPropertyChanged("CorrCountry")
        End Set
    End Property
    Private _CorrState As String = String.Empty
    Public Property CorrState As String
        Get
            Return _CorrState
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrState, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrState, value, AddressChanged, "Y", "N")
            _CorrState = value
            OnPropertyChanged("CorrState")
        End Set
    End Property
    Private _CorrCity As String = String.Empty
    Public Property CorrCity As String
        Get
            Return _CorrCity
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrCity, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrCity, value, AddressChanged, "Y", "N")
            _CorrCity = value
            OnPropertyChanged("CorrCity")
        End Set
    End Property
    Private _CorrPinCode As String = String.Empty
    Public Property CorrPinCode As String
        Get
            Return _CorrPinCode
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrPinCode, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrPinCode, value, AddressChanged, "Y", "N")
            _CorrPinCode = value
            OnPropertyChanged("CorrPinCode")
        End Set
    End Property
    Private _CorrProofCode As String = String.Empty
    Public Property CorrProofCode As String
        Get
            Return _CorrProofCode
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrProofCode, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrProofCode, value, AddressChanged, "Y", "N")
            _CorrProofCode = value
            OnPropertyChanged("CorrProofCode")
        End Set
    End Property
    Private _CorrProofId As String = String.Empty
    Public Property CorrProofId As String
        Get
            Return _CorrProofId
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrProofId, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrProofId, value, AddressChanged, "Y", "N")
            _CorrProofId = value
            OnPropertyChanged("CorrProofId")
        End Set
    End Property
    Private _CorrProofDateOfIssue As Date = Date.MinValue
    Public Property CorrProofDateOfIssue As Date
        Get
            Return _CorrProofDateOfIssue
        End Get
        Set(value As Date)
            ' Correspondence proof dates follow the same Date.MinValue default and the same
            ' two-flag sequence as the permanent proof dates.
            PropertyValueChanged(_CorrProofDateOfIssue, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrProofDateOfIssue, value, AddressChanged, "Y", "N")
            _CorrProofDateOfIssue = value
            OnPropertyChanged("CorrProofDateOfIssue")
        End Set
    End Property
    Private _CorrProofDateOfExpiry As Date = Date.MinValue
    Public Property CorrProofDateOfExpiry As Date
        Get
            Return _CorrProofDateOfExpiry
        End Get
        Set(value As Date)
            PropertyValueChanged(_CorrProofDateOfExpiry, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrProofDateOfExpiry, value, AddressChanged, "Y", "N")
            _CorrProofDateOfExpiry = value
            OnPropertyChanged("CorrProofDateOfExpiry")
        End Set
    End Property
    ''' <summary>
    ''' The leading letter is lower-case, unlike AddressPreferenceFlag. Code that binds to or
    ''' reflects on this property must use the exact spelling, as the string passed to
    ''' OnPropertyChanged does.
    ''' </summary>
    Private _corrAddressPreferenceFlag As String = "N"
    Public Property corrAddressPreferenceFlag As String
        Get
            Return _corrAddressPreferenceFlag
        End Get
        Set(value As String)
            PropertyValueChanged(_corrAddressPreferenceFlag, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_corrAddressPreferenceFlag, value, AddressChanged, "Y", "N")
            _corrAddressPreferenceFlag = value
            OnPropertyChanged("corrAddressPreferenceFlag")
        End Set
    End Property
    ''' <summary>
    ''' Corrgstcode and CorrServicestate exist only on the correspondence side; the permanent block
    ''' has no matching properties. Both still feed AddressChanged through their setters.
    ''' </summary>
    Private _Corrgstcode As String = String.Empty
    Public Property Corrgstcode As String
        Get
            Return _Corrgstcode
        End Get
        Set(value As String)
            PropertyValueChanged(_Corrgstcode, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_Corrgstcode, value, AddressChanged, "Y", "N")
            _Corrgstcode = value
            OnPropertyChanged("Corrgstcode")
        End Set
    End Property
    Private _CorrServicestate As String = String.Empty
    Public Property CorrServicestate As String
        Get
            Return _CorrServicestate
        End Get
        Set(value As String)
            PropertyValueChanged(_CorrServicestate, value, CorrAddressChanged, "Y", "N")
            PropertyValueChanged(_CorrServicestate, value, AddressChanged, "Y", "N")
            _CorrServicestate = value
            OnPropertyChanged("CorrServicestate")
        End Set
    End Property

    ''' <summary>
    ''' Flag for contact details. Setters in this group pass only ContactChanged, never
    ''' AddressChanged, so editing a phone number or email reaches no address flag.
    ''' </summary>
    Public Property ContactChanged As String = "N"
    Private _MobileNo As String = String.Empty
    Public Property MobileNo As String
        Get
            Return _MobileNo
        End Get
        Set(value As String)
            ' Each setter here makes one call, checking its field against a single flag, with the
            ' same call-before-assign order as the address setters.
            PropertyValueChanged(_MobileNo, value, ContactChanged, "Y", "N")
            _MobileNo = value
            OnPropertyChanged("MobileNo")
        End Set
    End Property
    Private _OfficeNo As String = String.Empty
    Public Property OfficeNo As String
        Get
            Return _OfficeNo
        End Get
        Set(value As String)
            PropertyValueChanged(_OfficeNo, value, ContactChanged, "Y", "N")
            _OfficeNo = value
            OnPropertyChanged("OfficeNo")
        End Set
    End Property
    Private _ResNo As String = String.Empty
    Public Property ResNo As String
        Get
            Return _ResNo
        End Get
        Set(value As String)
            PropertyValueChanged(_ResNo, value, ContactChanged, "Y", "N")
            _ResNo = value
            OnPropertyChanged("ResNo")
        End Set
    End Property
    Private _FaxNo As String = String.Empty
    Public Property FaxNo As String
        Get
            Return _FaxNo
        End Get
        Set(value As String)
            PropertyValueChanged(_FaxNo, value, ContactChanged, "Y", "N")
            _FaxNo = value
            OnPropertyChanged("FaxNo")
        End Set
    End Property
    Private _EmailId As String = String.Empty
    Public Property EmailId As String
        Get
            Return _EmailId
        End Get
        Set(value As String)
            PropertyValueChanged(_EmailId, value, ContactChanged, "Y", "N")
            _EmailId = value
            OnPropertyChanged("EmailId")
        End Set
    End Property
    Private _EmailIdCC As String = String.Empty
    Public Property EmailIdCC As String
        Get
            Return _EmailIdCC
        End Get
        Set(value As String)
            PropertyValueChanged(_EmailIdCC, value, ContactChanged, "Y", "N")
            _EmailIdCC = value
            OnPropertyChanged("EmailIdCC")
        End Set
    End Property
    Private _MobileNo1 As String = String.Empty
    Public Property MobileNo1 As String
        Get
            Return _MobileNo1
        End Get
        Set(value As String)
            PropertyValueChanged(_MobileNo1, value, ContactChanged, "Y", "N")
            _MobileNo1 = value
            OnPropertyChanged("MobileNo1")
        End Set
    End Property
    Private _IsdCode As String = String.Empty
    Public Property IsdCode As String
        Get
            Return _IsdCode
        End Get
        Set(value As String)
            PropertyValueChanged(_IsdCode, value, ContactChanged, "Y", "N")
            _IsdCode = value
            OnPropertyChanged("IsdCode")
        End Set
    End Property
    Private _MobileRelation As String = String.Empty
    Public Property MobileRelation As String
        Get
            Return _MobileRelation
        End Get
        Set(value As String)
            PropertyValueChanged(_MobileRelation, value, ContactChanged, "Y", "N")
            _MobileRelation = value
            OnPropertyChanged("MobileRelation")
        End Set
    End Property
    Private _EmailRelation As String = String.Empty
    Public Property EmailRelation As String
        Get
            Return _EmailRelation
        End Get
        Set(value As String)
            PropertyValueChanged(_EmailRelation, value, ContactChanged, "Y", "N")
            _EmailRelation = value
            OnPropertyChanged("EmailRelation")
        End Set
    End Property
    ''' <summary>
    ''' NoMobile and NoEmail start at "N", like the flags. On first assignment they are compared
    ''' against "N", not against an empty string.
    ''' </summary>
    Private _NoMobile As String = "N"
    Public Property NoMobile As String
        Get
            Return _NoMobile
        End Get
        Set(value As String)
            PropertyValueChanged(_NoMobile, value, ContactChanged, "Y", "N")
            _NoMobile = value
            OnPropertyChanged("NoMobile")
        End Set
    End Property
    Private _NoEmail As String = "N"
    Public Property NoEmail As String
        Get
            Return _NoEmail
        End Get
        Set(value As String)
            PropertyValueChanged(_NoEmail, value, ContactChanged, "Y", "N")
            _NoEmail = value
            OnPropertyChanged("NoEmail")
        End Set
    End Property
    ''' <summary>
    ''' Starts as a single space, not String.Empty. Assigning an empty string is therefore a
    ''' different value from the initial one, and a test for an empty value will not treat the
    ''' default as empty.
    ''' </summary>
    Private _SubContactDetails As String = " "
    Public Property SubContactDetails As String
        Get
            Return _SubContactDetails
        End Get
        Set(value As String)
            PropertyValueChanged(_SubContactDetails, value, ContactChanged, "Y", "N")
            _SubContactDetails = value
            OnPropertyChanged("SubContactDetails")
        End Set
    End Property


    ''' <summary>
    ''' Flag for the identity-proof block. ProofId, ProofDateofIssue and ProofDateofExpiry are
    ''' separate from the similarly named PermProofId, PermProofDateOfIssue and CorrProof*
    ''' properties, which feed the address flags instead.
    ''' </summary>
    Public Property ProofIDChanged As String = "N"
    Private _ProofType As String = String.Empty
    Public Property ProofType As String
        Get
            Return _ProofType
        End Get
        Set(value As String)
            ' Passes only ProofIDChanged, so changing the proof type reaches no address, contact
            ' or Kra flag.
            PropertyValueChanged(_ProofType, value, ProofIDChanged, "Y", "N")
            _ProofType = value
            OnPropertyChanged("ProofType")
        End Set
    End Property
    Private _ProofId As String = String.Empty
    Public Property ProofId As String
        Get
            Return _ProofId
        End Get
        Set(value As String)
            PropertyValueChanged(_ProofId, value, ProofIDChanged, "Y", "N")
            _ProofId = value
            OnPropertyChanged("ProofId")
        End Set
    End Property
    Private _ProofPlaceofIssue As String = String.Empty
    Public Property ProofPlaceofIssue As String
        Get
            Return _ProofPlaceofIssue
        End Get
        Set(value As String)
            PropertyValueChanged(_ProofPlaceofIssue, value, ProofIDChanged, "Y", "N")
            _ProofPlaceofIssue = value
            OnPropertyChanged("ProofPlaceofIssue")
        End Set
    End Property
    ''' <summary>
    ''' Spelled ProofDateofIssue with a lower-case "of", while the address blocks use DateOfIssue.
    ''' The string given to OnPropertyChanged follows each property's own spelling.
    ''' </summary>
    Private _ProofDateofIssue As Date = Date.MinValue
    Public Property ProofDateofIssue As Date
        Get
            Return _ProofDateofIssue
        End Get
        Set(value As Date)
            PropertyValueChanged(_ProofDateofIssue, value, ProofIDChanged, "Y", "N")
            _ProofDateofIssue = value
            OnPropertyChanged("ProofDateofIssue")
        End Set
    End Property
    Private _ProofDateofExpiry As Date = Date.MinValue
    Public Property ProofDateofExpiry As Date
        Get
            Return _ProofDateofExpiry
        End Get
        Set(value As Date)
            PropertyValueChanged(_ProofDateofExpiry, value, ProofIDChanged, "Y", "N")
            _ProofDateofExpiry = value
            OnPropertyChanged("ProofDateofExpiry")
        End Set
    End Property

    ''' <summary>
    ''' Flag for the Kra-prefixed block, starting at "N". Only the setters from Krafathername to
    ''' KraIpvOrganization pass it.
    ''' </summary>
    Public Property KraDetailsChanged As String = "N"
    Private _Krafathername As String = String.Empty
    Public Property Krafathername As String
        Get
            Return _Krafathername
        End Get
        Set(value As String)
            ' Same call-before-assign order as every other setter; this block passes no flag
            ' except KraDetailsChanged.
            PropertyValueChanged(_Krafathername, value, KraDetailsChanged, "Y", "N")
            _Krafathername = value
            OnPropertyChanged("Krafathername")
        End Set
    End Property
    Private _KraGender As String = String.Empty
    Public Property KraGender As String
        Get
            Return _KraGender
        End Get
        Set(value As String)
            PropertyValueChanged(_KraGender, value, KraDetailsChanged, "Y", "N")
            _KraGender = value
            OnPropertyChanged("KraGender")
        End Set
    End Property
    Private _KraMarital As String = String.Empty
    Public Property KraMarital As String
        Get
            Return _KraMarital
        End Get
        Set(value As String)
            PropertyValueChanged(_KraMarital, value, KraDetailsChanged, "Y", "N")
            _KraMarital = value
            OnPropertyChanged("KraMarital")
        End Set
    End Property
    ''' <summary>
    ''' KraDob is the only Date in this block and defaults to Date.MinValue. A request that never
    ''' sets it carries that value, not an empty marker.
    ''' </summary>
    Private _KraDob As Date = Date.MinValue
    Public Property KraDob As Date
        Get
            Return _KraDob
        End Get
        Set(value As Date)
            PropertyValueChanged(_KraDob, value, KraDetailsChanged, "Y", "N")
            _KraDob = value
            OnPropertyChanged("KraDob")
        End Set
    End Property
    Private _KraNationalityCode As String = String.Empty
    Public Property KraNationalityCode As String
        Get
            Return _KraNationalityCode
        End Get
        Set(value As String)
            PropertyValueChanged(_KraNationalityCode, value, KraDetailsChanged, "Y", "N")
            _KraNationalityCode = value
            OnPropertyChanged("KraNationalityCode")
        End Set
    End Property
    Private _KraNationalityOther As String = String.Empty
    Public Property KraNationalityOther As String
        Get
            Return _KraNationalityOther
        End Get
        Set(value As String)
            PropertyValueChanged(_KraNationalityOther, value, KraDetailsChanged, "Y", "N")
            _KraNationalityOther = value
            OnPropertyChanged("KraNationalityOther")
        End Set
    End Property
    Private _KraOccupationcode As String = String.Empty
    Public Property KraOccupationcode As String
        Get
            Return _KraOccupationcode
        End Get
        Set(value As String)
            PropertyValueChanged(_KraOccupationcode, value, KraDetailsChanged, "Y", "N")
            _KraOccupationcode = value
            OnPropertyChanged("KraOccupationcode")
        End Set
    End Property
    Private _KraOccupationOther As String = String.Empty
    Public Property KraOccupationOther As String
        Get
            Return _KraOccupationOther
        End Get
        Set(value As String)
            PropertyValueChanged(_KraOccupationOther, value, KraDetailsChanged, "Y", "N")
            _KraOccupationOther = value
            OnPropertyChanged("KraOccupationOther")
        End Set
    End Property
    Private _KraDocProof As String = String.Empty
    Public Property KraDocProof As String
        Get
            Return _KraDocProof
        End Get
        Set(value As String)
            PropertyValueChanged(_KraDocProof, value, KraDetailsChanged, "Y", "N")
            _KraDocProof = value
            OnPropertyChanged("KraDocProof")
        End Set
    End Property
    ''' <summary>
    ''' Property names in this block mix cases (KraIPVPersonName, KraIpvDesignation,
    ''' KraIpvOrganization). Each OnPropertyChanged string copies its own property's spelling, so
    ''' renaming one means updating that literal too.
    ''' </summary>
    Private _KraIPVPersonName As String = String.Empty
    Public Property KraIPVPersonName As String
        Get
            Return _KraIPVPersonName
        End Get
        Set(value As String)
            PropertyValueChanged(_KraIPVPersonName, value, KraDetailsChanged, "Y", "N")
            _KraIPVPersonName = value
            OnPropertyChanged("KraIPVPersonName")
        End Set
    End Property
    Private _KraIpvDesignation As String = String.Empty
    Public Property KraIpvDesignation As String
        Get
            Return _KraIpvDesignation
        End Get
        Set(value As String)
            PropertyValueChanged(_KraIpvDesignation, value, KraDetailsChanged, "Y", "N")
            _KraIpvDesignation = value
            OnPropertyChanged("KraIpvDesignation")
        End Set
    End Property
    Private _KraIpvOrganization As String = String.Empty
    Public Property KraIpvOrganization As String
        Get
            Return _KraIpvOrganization
        End Get
        Set(value As String)
            ' Last setter of the class. Like the rest, it hands the old value to
            ' PropertyValueChanged, stores the new one, then notifies under the name
            ' "KraIpvOrganization".
            PropertyValueChanged(_KraIpvOrganization, value, KraDetailsChanged, "Y", "N")
            _KraIpvOrganization = value
            OnPropertyChanged("KraIpvOrganization")
        End Set
    End Property
End Class
