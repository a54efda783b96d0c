''' <summary>
''' Holds a request's permanent and correspondence addresses, contact details, proof-of-identity
''' fields and Kra details as change-tracked properties on top of RequestStructBase. Every setter
''' runs the same three steps in the same order. First it passes the current backing value and the
''' incoming value to the inherited PropertyValueChanged, together with one or two flag properties
''' and two fixed string-table entries. Then it stores the value, and then it calls
''' OnPropertyChanged with a string-table key. Fields fall into groups by the flag they pass:
''' permanent-address setters pass PermAddressChanged, and correspondence setters pass
''' CorrAddressChanged. Both address groups also pass the shared AddressChanged, while contact,
''' proof and Kra setters pass only their own group flag.
''' </summary>
Public Class AddressContRequest
    Inherits RequestStructBase

    ''' <summary>
    ''' AddressChanged is the one flag shared across groups. Every permanent-address and
    ''' correspondence-address setter passes it, and no contact, proof or Kra setter does. It starts
    ''' at string-table entry 2134, the same entry each PropertyValueChanged call in this class
    ''' gives as its last argument.
    ''' </summary>
    Public Property AddressChanged As String = Encoded.StringTable.GetString(2134)
    ''' <summary>
    ''' PermAddressChanged is passed only by the permanent-address setters, PermAddress1 through
    ''' AddressPreferenceFlag. This keeps permanent edits apart from correspondence edits, which the
    ''' two groups report together only through AddressChanged.
    ''' </summary>
    Public Property PermAddressChanged As String = Encoded.StringTable.GetString(2134)
    ''' <summary>
    ''' String backing fields start as String.Empty rather than Nothing. A getter read before any
    ''' set therefore returns an empty string, and the first PropertyValueChanged call for the field
    ''' compares the incoming value against that empty string.
    ''' </summary>
    Private perm1 As String = String.Empty
    Public Property PermAddress1 As String
        Get
            Return perm1
        End Get
        Set(value As String)
            ' The field still holds the previous value here, because the assignment comes two
            ' lines later. This order lets the inherited method see the old and new values side by
            ' side; moving the assignment above these calls would hand it two equal values.
            PropertyValueChanged(perm1, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            ' The same old/new pair is reported a second time, now against the shared
            ' AddressChanged flag, so one edit reaches both the group flag and the cross-group
            ' flag. Without this line, AddressChanged would not hear of PermAddress1 edits.
            PropertyValueChanged(perm1, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            perm1 = value
            ' Notification is raised only after the field has been stored, so a handler that reads
            ' PermAddress1 sees the new value. Each property in this class raises its own distinct
            ' string-table key.
            OnPropertyChanged(Encoded.StringTable.GetString(1269372))
        End Set
    End Property
    Private perm2 As String = String.Empty
    ''' <summary>
    ''' PermAddress2 repeats the PermAddress1 pattern exactly: report to PermAddressChanged, report
    ''' to AddressChanged, store, notify. Only the backing field and the notification key differ.
    ''' </summary>
    Public Property PermAddress2 As String
        Get
            Return perm2
        End Get
        Set(value As String)
            ' Both report calls must stay ahead of the assignment on the next-but-one line; the
            ' same ordering rule holds in every setter below.
            PropertyValueChanged(perm2, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(perm2, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            perm2 = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269397))
        End Set
    End Property
    Private perm3 As String = String.Empty
    Public Property PermAddress3 As String
        Get
            Return perm3
        End Get
        Set(value As String)
            PropertyValueChanged(perm3, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(perm3, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            perm3 = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269422))
        End Set
    End Property
    Private permcntr As String = String.Empty
    ''' <summary>
    ''' Country, state and city are free strings. This class neither checks them against each other
    ''' nor looks them up, so any combination the caller assigns is stored unchanged.
    ''' </summary>
    Public Property PermCountry As String
        Get
            Return permcntr
        End Get
        Set(value As String)
            PropertyValueChanged(permcntr, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permcntr, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permcntr = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269447))
        End Set
    End Property
    Private permstat As String = String.Empty
    Public Property PermState As String
        Get
            Return permstat
        End Get
        Set(value As String)
            PropertyValueChanged(permstat, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permstat, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permstat = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269470))
        End Set
    End Property
    Private permcty As String = String.Empty
    Public Property PermCity As String
        Get
            Return permcty
        End Get
        Set(value As String)
            PropertyValueChanged(permcty, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permcty, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permcty = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269489))
        End Set
    End Property
    Private permpin As String = String.Empty
    ''' <summary>
    ''' The PIN code is kept as a String, not a number, so leading zeros and any other characters
    ''' survive as given; nothing here parses or checks its format.
    ''' </summary>
    Public Property PermPinCode As String
        Get
            Return permpin
        End Get
        Set(value As String)
            PropertyValueChanged(permpin, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permpin, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permpin = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269506))
        End Set
    End Property
    Private permproofc As String = String.Empty
    ''' <summary>
    ''' The permanent proof code and proof id sit in the permanent group and report to
    ''' PermAddressChanged and AddressChanged. They are separate from ProofType and ProofId further
    ''' down, which report to ProofIDChanged.
    ''' </summary>
    Public Property PermProofCode As String
        Get
            Return permproofc
        End Get
        Set(value As String)
            PropertyValueChanged(permproofc, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permproofc, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permproofc = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269572))
        End Set
    End Property
    Private permproofidval As String = String.Empty
    Public Property PermProofId As String
        Get
            Return permproofidval
        End Get
        Set(value As String)
            PropertyValueChanged(permproofidval, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permproofidval, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permproofidval = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269599))
        End Set
    End Property
    ''' <summary>
    ''' Date is a value type, so an unset date is held as Date.MinValue rather than Nothing. A
    ''' reader cannot tell a date that was never set from one explicitly assigned Date.MinValue.
    ''' </summary>
    Private permproofdate As Date = Date.MinValue
    Public Property PermProofDateOfIssue As Date
        Get
            Return permproofdate
        End Get
        Set(value As Date)
            ' Date setters use the same call shape as the string setters: old field value, new
            ' value, the two flags, and the same two fixed table entries.
            PropertyValueChanged(permproofdate, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permproofdate, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permproofdate = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269622))
        End Set
    End Property
    Private permproofexpiry As Date = Date.MinValue
    ''' <summary>
    ''' Issue and expiry dates are set independently. This setter does not compare the expiry with
    ''' permproofdate, so their order is left to the caller.
    ''' </summary>
    Public Property PermProofDateOfExpiry As Date
        Get
            Return permproofexpiry
        End Get
        Set(value As Date)
            PropertyValueChanged(permproofexpiry, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(permproofexpiry, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            permproofexpiry = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269663))
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other permanent-group fields, addpref starts at string-table entry 2134 instead
    ''' of String.Empty. It therefore begins with the same value that the change flags start with.
    ''' </summary>
    Private addpref As String = Encoded.StringTable.GetString(2134)
    Public Property AddressPreferenceFlag As String
        Get
            Return addpref
        End Get
        Set(value As String)
            ' Although it is a preference rather than a line of the address, changing this flag
            ' still reports to PermAddressChanged and AddressChanged, so a preference-only edit
            ' marks the address as changed.
            PropertyValueChanged(addpref, value, PermAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(addpref, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            addpref = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269529))
        End Set
    End Property

    ''' <summary>
    ''' CorrAddressChanged is the correspondence group's flag. It starts at entry 2134 and is passed
    ''' by every setter from CorrAddress1 through CorrServicestate.
    ''' </summary>
    Public Property CorrAddressChanged As String = Encoded.StringTable.GetString(2134)
    Private corr1 As String = String.Empty
    ''' <summary>
    ''' The correspondence fields mirror the permanent ones field for field, but report to
    ''' CorrAddressChanged instead of PermAddressChanged. An edit on this side reaches
    ''' AddressChanged without touching PermAddressChanged.
    ''' </summary>
    Public Property CorrAddress1 As String
        Get
            Return corr1
        End Get
        Set(value As String)
            PropertyValueChanged(corr1, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            ' This second call is what ties correspondence edits to the shared AddressChanged
            ' flag, in the same way the permanent setters' second call does.
            PropertyValueChanged(corr1, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corr1 = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269706))
        End Set
    End Property
    Private corr2 As String = String.Empty
    Public Property CorrAddress2 As String
        Get
            Return corr2
        End Get
        Set(value As String)
            PropertyValueChanged(corr2, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corr2, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corr2 = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269731))
        End Set
    End Property
    Private corr3 As String = String.Empty
    Public Property CorrAddress3 As String
        Get
            Return corr3
        End Get
        Set(value As String)
            PropertyValueChanged(corr3, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corr3, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corr3 = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269756))
        End Set
    End Property
    Private corrcntr As String = String.Empty
    Public Property CorrCountry As String
        Get
            Return corrcntr
        End Get
        Set(value As String)
            PropertyValueChanged(corrcntr, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrcntr, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrcntr = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269781))
        End Set
    End Property
    Private corrstat As String = String.Empty
    Public Property CorrState As String
        Get
            Return corrstat
        End Get
        Set(value As String)
            PropertyValueChanged(corrstat, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrstat, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrstat = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269804))
        End Set
    End Property
    Private corrcty As String = String.Empty
    Public Property CorrCity As String
        Get
            Return corrcty
        End Get
        Set(value As String)
            PropertyValueChanged(corrcty, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrcty, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrcty = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269823))
        End Set
    End Property
    Private corrpin As String = String.Empty
    ''' <summary>
    ''' Like the permanent PIN, the correspondence PIN stays a raw string with no format check.
    ''' </summary>
    Public Property CorrPinCode As String
        Get
            Return corrpin
        End Get
        Set(value As String)
            PropertyValueChanged(corrpin, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrpin, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrpin = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269840))
        End Set
    End Property
    Private corrproofc As String = String.Empty
    Public Property CorrProofCode As String
        Get
            Return corrproofc
        End Get
        Set(value As String)
            PropertyValueChanged(corrproofc, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrproofc, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrproofc = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269863))
        End Set
    End Property
    Private corrproofidval As String = String.Empty
    Public Property CorrProofId As String
        Get
            Return corrproofidval
        End Get
        Set(value As String)
            PropertyValueChanged(corrproofidval, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrproofidval, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrproofidval = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269890))
        End Set
    End Property
    Private corrproofdate As Date = Date.MinValue
    ''' <summary>
    ''' The correspondence proof dates start at Date.MinValue, like the permanent ones, and are
    ''' likewise not compared with each other.
    ''' </summary>
    Public Property CorrProofDateOfIssue As Date
        Get
            Return corrproofdate
        End Get
        Set(value As Date)
            PropertyValueChanged(corrproofdate, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrproofdate, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrproofdate = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269913))
        End Set
    End Property
    Private corrproofexpiry As Date = Date.MinValue
    Public Property CorrProofDateOfExpiry As Date
        Get
            Return corrproofexpiry
        End Get
        Set(value As Date)
            PropertyValueChanged(corrproofexpiry, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corrproofexpiry, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corrproofexpiry = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269954))
        End Set
    End Property
    ''' <summary>
    ''' corradpref starts at entry 2134, like addpref, rather than String.Empty.
    ''' </summary>
    Private corradpref As String = Encoded.StringTable.GetString(2134)
    ''' <summary>
    ''' Visual Basic names are case-insensitive, so Visual Basic callers can write
    ''' CorrAddressPreferenceFlag even though the declaration begins in lower case.
    ''' </summary>
    Public Property corrAddressPreferenceFlag As String
        Get
            Return corradpref
        End Get
        Set(value As String)
            PropertyValueChanged(corradpref, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(corradpref, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            corradpref = value
            OnPropertyChanged(Encoded.StringTable.GetString(1279622))
        End Set
    End Property
    Private gstcode As String = String.Empty
    ''' <summary>
    ''' Although its backing field has no Corr prefix, this property belongs to the correspondence
    ''' group: its setter reports to CorrAddressChanged and to AddressChanged.
    ''' </summary>
    Public Property Corrgstcode As String
        Get
            Return gstcode
        End Get
        Set(value As String)
            PropertyValueChanged(gstcode, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(gstcode, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            gstcode = value
            OnPropertyChanged(Encoded.StringTable.GetString(1269997))
        End Set
    End Property
    Private servicestate As String = String.Empty
    ''' <summary>
    ''' CorrServicestate is also in the correspondence group, so setting it marks both
    ''' CorrAddressChanged and AddressChanged paths. It is stored separately from CorrState, and
    ''' nothing here keeps the two in step.
    ''' </summary>
    Public Property CorrServicestate As String
        Get
            Return servicestate
        End Get
        Set(value As String)
            PropertyValueChanged(servicestate, value, CorrAddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            PropertyValueChanged(servicestate, value, AddressChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            servicestate = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270020))
        End Set
    End Property


    ''' <summary>
    ''' ContactChanged is the contact group's only flag. Contact setters make a single
    ''' PropertyValueChanged call and never pass AddressChanged, so a contact edit does not reach
    ''' the address flags.
    ''' </summary>
    Public Property ContactChanged As String = Encoded.StringTable.GetString(2134)
    Private mobile As String = String.Empty
    Public Property MobileNo As String
        Get
            Return mobile
        End Get
        Set(value As String)
            ' There is only one report call here, against ContactChanged, before the field is
            ' stored; the old-then-new order matches the address setters.
            PropertyValueChanged(mobile, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            mobile = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270081))
        End Set
    End Property
    Private offi As String = String.Empty
    ''' <summary>
    ''' Office, residence and fax numbers are plain strings with no format checks in this class;
    ''' each reports to ContactChanged on its own.
    ''' </summary>
    Public Property OfficeNo As String
        Get
            Return offi
        End Get
        Set(value As String)
            PropertyValueChanged(offi, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            offi = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270064))
        End Set
    End Property
    Private res As String = String.Empty
    Public Property ResNo As String
        Get
            Return res
        End Get
        Set(value As String)
            PropertyValueChanged(res, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            res = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270053))
        End Set
    End Property
    Private fax As String = String.Empty
    Public Property FaxNo As String
        Get
            Return fax
        End Get
        Set(value As String)
            PropertyValueChanged(fax, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            fax = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270098))
        End Set
    End Property
    Private eml As String = String.Empty
    ''' <summary>
    ''' The primary email and the CC email have separate fields and separate keys, and neither
    ''' setter reads the other.
    ''' </summary>
    Public Property EmailId As String
        Get
            Return eml
        End Get
        Set(value As String)
            PropertyValueChanged(eml, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            eml = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270109))
        End Set
    End Property
    Private emlcc As String = String.Empty
    Public Property EmailIdCC As String
        Get
            Return emlcc
        End Get
        Set(value As String)
            PropertyValueChanged(emlcc, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            emlcc = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270124))
        End Set
    End Property
    Private mobile1 As String = String.Empty
    ''' <summary>
    ''' MobileNo1 is independent of MobileNo; setting one neither copies to nor clears the other.
    ''' </summary>
    Public Property MobileNo1 As String
        Get
            Return mobile1
        End Get
        Set(value As String)
            PropertyValueChanged(mobile1, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            mobile1 = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270143))
        End Set
    End Property
    Private isd As String = String.Empty
    ''' <summary>
    ''' The ISD code is stored apart from the mobile numbers, and nothing in this class joins it to
    ''' them.
    ''' </summary>
    Public Property IsdCode As String
        Get
            Return isd
        End Get
        Set(value As String)
            PropertyValueChanged(isd, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            isd = value
            OnPropertyChanged(Encoded.StringTable.GetString(1279673))
        End Set
    End Property
    Private mobrelation As String = String.Empty
    ''' <summary>
    ''' The mobile and email relation fields are stored as given and report only to ContactChanged.
    ''' </summary>
    Public Property MobileRelation As String
        Get
            Return mobrelation
        End Get
        Set(value As String)
            PropertyValueChanged(mobrelation, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            mobrelation = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270177))
        End Set
    End Property
    Private emlrelation As String = String.Empty
    Public Property EmailRelation As String
        Get
            Return emlrelation
        End Get
        Set(value As String)
            PropertyValueChanged(emlrelation, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            emlrelation = value
            OnPropertyChanged(Encoded.StringTable.GetString(1244072))
        End Set
    End Property
    ''' <summary>
    ''' nomob starts at entry 2134 rather than String.Empty, like noeml below. This class never sets
    ''' it from MobileNo or checks it against MobileNo, so the two can disagree.
    ''' </summary>
    Private nomob As String = Encoded.StringTable.GetString(2134)
    Public Property NoMobile As String
        Get
            Return nomob
        End Get
        Set(value As String)
            PropertyValueChanged(nomob, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            nomob = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270206))
        End Set
    End Property
    Private noeml As String = Encoded.StringTable.GetString(2134)
    ''' <summary>
    ''' NoEmail is likewise set only by its caller. It is not derived from EmailId, and EmailId is
    ''' not cleared when NoEmail changes.
    ''' </summary>
    Public Property NoEmail As String
        Get
            Return noeml
        End Get
        Set(value As String)
            PropertyValueChanged(noeml, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            noeml = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270223))
        End Set
    End Property
    ''' <summary>
    ''' contactdetailsub is the one field in this class whose starting value comes from entry 5403
    ''' instead of 2134 or String.Empty.
    ''' </summary>
    Private contactdetailsub As String = Encoded.StringTable.GetString(5403)
    Public Property SubContactDetails As String
        Get
            Return contactdetailsub
        End Get
        Set(value As String)
            PropertyValueChanged(contactdetailsub, value, ContactChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            contactdetailsub = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270238))
        End Set
    End Property

    ''' <summary>
    ''' ProofIDChanged is the proof group's flag. Only ProofType, ProofId, ProofPlaceofIssue and the
    ''' two proof dates pass it.
    ''' </summary>
    Public Property ProofIDChanged As String = Encoded.StringTable.GetString(2134)
    Private prooftyp As String = String.Empty
    Public Property ProofType As String
        Get
            Return prooftyp
        End Get
        Set(value As String)
            PropertyValueChanged(prooftyp, value, ProofIDChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            prooftyp = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270273))
        End Set
    End Property

    Private proofidval As String = String.Empty
    ''' <summary>
    ''' ProofId is stored without reference to ProofType; the two are set and reported separately.
    ''' </summary>
    Public Property ProofId As String
        Get
            Return proofidval
        End Get
        Set(value As String)
            PropertyValueChanged(proofidval, value, ProofIDChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            proofidval = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270292))
        End Set
    End Property

    Private proofplace As String = String.Empty
    Public Property ProofPlaceofIssue As String
        Get
            Return proofplace
        End Get
        Set(value As String)
            PropertyValueChanged(proofplace, value, ProofIDChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            proofplace = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270307))
        End Set
    End Property

    Private prooftissue As Date = Date.MinValue
    ''' <summary>
    ''' The proof issue and expiry dates start at Date.MinValue, and this class does not compare
    ''' them.
    ''' </summary>
    Public Property ProofDateofIssue As Date
        Get
            Return prooftissue
        End Get
        Set(value As Date)
            PropertyValueChanged(prooftissue, value, ProofIDChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            prooftissue = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270342))
        End Set
    End Property

    Private proofexpiry As Date = Date.MinValue
    Public Property ProofDateofExpiry As Date
        Get
            Return proofexpiry
        End Get
        Set(value As Date)
            PropertyValueChanged(proofexpiry, value, ProofIDChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            proofexpiry = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270375))
        End Set
    End Property

    ''' <summary>
    ''' KraDetailsChanged is the Kra group's flag. It starts at entry 2134 and is passed by every
    ''' setter from Krafathername through Kradateofincorporation.
    ''' </summary>
    Public Property KraDetailsChanged As String = Encoded.StringTable.GetString(2134)
    Private fathername As String = String.Empty
    Public Property Krafathername As String
        Get
            Return fathername
        End Get
        Set(value As String)
            PropertyValueChanged(fathername, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            fathername = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270410))
        End Set
    End Property

    Private gender As String = String.Empty
    ''' <summary>
    ''' Gender and marital status are kept as strings, so no value list is enforced here.
    ''' </summary>
    Public Property KraGender As String
        Get
            Return gender
        End Get
        Set(value As String)
            PropertyValueChanged(gender, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            gender = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270437))
        End Set
    End Property

    Private marriage As String = String.Empty
    Public Property KraMarital As String
        Get
            Return marriage
        End Get
        Set(value As String)
            PropertyValueChanged(marriage, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            marriage = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270456))
        End Set
    End Property

    Private dob As Date = Date.MinValue
    ''' <summary>
    ''' KraDob starts at Date.MinValue until set.
    ''' </summary>
    Public Property KraDob As Date
        Get
            Return dob
        End Get
        Set(value As Date)
            PropertyValueChanged(dob, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            dob = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270477))
        End Set
    End Property

    Private nationality As String = String.Empty
    ''' <summary>
    ''' The nationality code and the nationality free text are independent fields. Setting the code
    ''' does not clear the free text, and setting the free text does not clear the code.
    ''' </summary>
    Public Property KraNationalityCode As String
        Get
            Return nationality
        End Get
        Set(value As String)
            PropertyValueChanged(nationality, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            nationality = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270490))
        End Set
    End Property

    Private natiother As String = String.Empty
    Public Property KraNationalityOther As String
        Get
            Return natiother
        End Get
        Set(value As String)
            PropertyValueChanged(natiother, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            natiother = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270527))
        End Set
    End Property

    Private occupation As String = String.Empty
    ''' <summary>
    ''' Occupation code and occupation free text follow the same pairing: stored and reported
    ''' separately, with no rule linking them here.
    ''' </summary>
    Public Property KraOccupationcode As String
        Get
            Return occupation
        End Get
        Set(value As String)
            PropertyValueChanged(occupation, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            occupation = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270566))
        End Set
    End Property

    Private occup As String = String.Empty
    Public Property KraOccupationOther As String
        Get
            Return occup
        End Get
        Set(value As String)
            PropertyValueChanged(occup, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            occup = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270601))
        End Set
    End Property

    Private docprf As String = String.Empty
    ''' <summary>
    ''' The document-proof string in the Kra group is separate from the proof group's
    ''' ProofType/ProofId. It reports to KraDetailsChanged, not ProofIDChanged.
    ''' </summary>
    Public Property KraDocProof As String
        Get
            Return docprf
        End Get
        Set(value As String)
            PropertyValueChanged(docprf, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            docprf = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270638))
        End Set
    End Property
    Private ipvpersonname As String = String.Empty
    ''' <summary>
    ''' The three IPV fields, name, designation and organisation, are set one at a time, and each
    ''' reports to KraDetailsChanged on its own.
    ''' </summary>
    Public Property KraIPVPersonName As String
        Get
            Return ipvpersonname
        End Get
        Set(value As String)
            PropertyValueChanged(ipvpersonname, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            ipvpersonname = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270661))
        End Set
    End Property
    Private ipvdesg As String = String.Empty
    Public Property KraIpvDesignation As String
        Get
            Return ipvdesg
        End Get
        Set(value As String)
            PropertyValueChanged(ipvdesg, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            ipvdesg = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270694))
        End Set
    End Property
    Private ipvorg As String = String.Empty
    Public Property KraIpvOrganization As String
        Get
            Return ipvorg
        End Get
        Set(value As String)
            PropertyValueChanged(ipvorg, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            ipvorg = value
            OnPropertyChanged(Encoded.StringTable.GetString(1270729))
        End Set
    End Property

    Private placeofincorp As String = String.Empty
    ''' <summary>
    ''' The place of incorporation is a plain string in the Kra group, stored as given.
    ''' </summary>
    Public Property Kraplaceofincorporation As String
        Get
            Return placeofincorp
        End Get
        Set(value As String)
            PropertyValueChanged(placeofincorp, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            placeofincorp = value
            OnPropertyChanged(Encoded.StringTable.GetString(1279688))
        End Set
    End Property

    ''' <summary>
    ''' Assigning Nothing to a Date gives the type's default value, which is Date.MinValue, so doi
    ''' starts out equal to the other date fields despite the different initializer.
    ''' </summary>
    Private doi As Date = Nothing
    Public Property Kradateofincorporation As Date
        Get
            Return doi
        End Get
        Set(value As Date)
            ' Incorporation-date edits report only to KraDetailsChanged, so they never reach
            ' AddressChanged or ProofIDChanged.
            PropertyValueChanged(doi, value, KraDetailsChanged, Encoded.StringTable.GetString(2193), Encoded.StringTable.GetString(2134))
            doi = value
            OnPropertyChanged(Encoded.StringTable.GetString(1279735))
        End Set
    End Property
End Class
