' Edits an address-and-contact change request of type 2 through one AddressContRequest object, to
' which the constructor binds fields of the permanent address, correspondence address, contact, ID
' proof and KRA sub-controls. LoadRequestData fills that object from two queries built by
' GetDisplayQuery, then ticks sub-contact items from a stored separated string. The "same as"
' checkbox of each address control calls back here to copy the other address's control values into
' the object. Entity hands that same object to the base class. Option Compare Text makes plain =
' and <> string comparisons in this file ignore case.
Option Compare Text
Imports WindowsApplication1.FrmDalvezoPCR
Imports DevExpress.XtraEditors.LookUpEdit
Imports DevExpress.XtraEditors.CheckedComboBoxEdit
Public Class UCAddressContactRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations
    ''' <summary>
    ''' Runs after the constructor has already bound every control, and only changes visibility: one
    ''' layout item of the correspondence control and one layout group of the permanent control are
    ''' hidden.
    ''' </summary>
    Private Sub UCAddressContactRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ucCorrAddress.LayoutControlItem13.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ucPermAddress.LayoutControlGroup2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    End Sub
    ''' <summary>
    ''' The single instance every binding points at; assigning a new object after AddDataBinding
    ''' would leave the controls bound to the old one.
    ''' </summary>
    Dim AddressContStruct As AddressContRequest

    ''' <summary>
    ''' Returns the bound instance itself, so what the base class reads is whatever the user has
    ''' typed into the bound controls.
    ''' </summary>
    Public Overrides ReadOnly Property Entity() As RequestStructBase
        Get
            Return AddressContStruct
        End Get
    End Property

    ''' <summary>
    ''' Constant for every instance of this control.
    ''' </summary>
    Public Overrides ReadOnly Property RequestType As Integer
        Get
            Return 2
        End Get
    End Property
    Public Overrides ReadOnly Property NoofImageTab As Integer
        Get
            Return 2
        End Get
    End Property
    ''' <summary>
    ''' InitializeComponent must come first because OnInitialise reaches into the designer-created
    ''' sub-controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        OnInitialise()
    End Sub

    Private Sub OnInitialise()
        ' The wiring is crossed: the correspondence control's checkbox fills correspondence fields
        ' from the permanent controls, and the permanent control's checkbox does the reverse.
        ucCorrAddress.chkSameas_Action = AddressOf SameAsPermanent
        ucPermAddress.chkSameas_Action = AddressOf SameAsCorrepondence
        ' Must precede AddDataBinding, since each binding captures this instance as its data
        ' source.
        AddressContStruct = New AddressContRequest
        AddDataBinding()
    End Sub
    Private Sub AddDataBinding()
        ' Each call binds a control property to the AddressContRequest property of the given name.
        ' WinForms rejects a second binding to the same control property, so this method may run
        ' only once per control.
        ucPermAddress.ctxtAdd1.DataBindings.Add("Text", AddressContStruct, "PermAddress1")
        ucPermAddress.ctxtAdd2.DataBindings.Add("Text", AddressContStruct, "PermAddress2")
        ucPermAddress.ctxtAdd3.DataBindings.Add("Text", AddressContStruct, "PermAddress3")
        ucPermAddress.LocationCombo.TxtEditCountry.DataBindings.Add("Text", AddressContStruct, "PermCountry")
        ucPermAddress.LocationCombo.TxtEditState.DataBindings.Add("Text", AddressContStruct, "PermState")
        ucPermAddress.LocationCombo.TxtEditCity.DataBindings.Add("Text", AddressContStruct, "PermCity")
        ucPermAddress.ntxtPinCode.DataBindings.Add("Text", AddressContStruct, "PermPinCode")
        ' The preference flag is bound only on the permanent address control.
        ucPermAddress.chkpreferenceflag.DataBindings.Add("EditValue", AddressContStruct, "AddressPreferenceFlag")
        ucPermAddress.leAddDocProof.DataBindings.Add("EditValue", AddressContStruct, "PermProofCode")
        ucPermAddress.ctxtProofId.DataBindings.Add("Text", AddressContStruct, "PermProofId")
        ucPermAddress.dteProofIssueDt.DataBindings.Add("EditValue", AddressContStruct, "PermProofDateOfIssue")
        ucPermAddress.dteProofExpiryDt.DataBindings.Add("EditValue", AddressContStruct, "PermProofDateOfExpiry")
        ucCorrAddress.ctxtAdd1.DataBindings.Add("Text", AddressContStruct, "CorrAddress1")
        ucCorrAddress.ctxtAdd2.DataBindings.Add("Text", AddressContStruct, "CorrAddress2")
        ucCorrAddress.ctxtAdd3.DataBindings.Add("Text", AddressContStruct, "CorrAddress3")
        ucCorrAddress.LocationCombo.TxtEditCountry.DataBindings.Add("Text", AddressContStruct, "CorrCountry")
        ucCorrAddress.LocationCombo.TxtEditState.DataBindings.Add("Text", AddressContStruct, "CorrState")
        ucCorrAddress.LocationCombo.TxtEditCity.DataBindings.Add("Text", AddressContStruct, "CorrCity")
        ucCorrAddress.ntxtPinCode.DataBindings.Add("Text", AddressContStruct, "CorrPinCode")
        ucCorrAddress.leAddDocProof.DataBindings.Add("EditValue", AddressContStruct, "CorrProofCode")
        ucCorrAddress.ctxtProofId.DataBindings.Add("Text", AddressContStruct, "CorrProofId")
        ucCorrAddress.dteProofIssueDt.DataBindings.Add("EditValue", AddressContStruct, "CorrProofDateOfIssue")
        ucCorrAddress.dteProofExpiryDt.DataBindings.Add("EditValue", AddressContStruct, "CorrProofDateOfExpiry")
        ' GST number and service state exist only on the correspondence side, and neither "same
        ' as" routine copies them.
        ucCorrAddress.ctxtgstno.DataBindings.Add("Text", AddressContStruct, "Corrgstcode")
        ucCorrAddress.leservicestate.DataBindings.Add("EditValue", AddressContStruct, "CorrServicestate")
        ucContact.ntxtResNo.DataBindings.Add("Text", AddressContStruct, "ResNo")
        ucContact.ntxtOffNo.DataBindings.Add("Text", AddressContStruct, "OfficeNo")
        ucContact.ntxtMobNo.DataBindings.Add("Text", AddressContStruct, "MobileNo")
        ucContact.ntxtFaxNo.DataBindings.Add("Text", AddressContStruct, "FaxNo")
        ucContact.ctxtEmail.DataBindings.Add("Text", AddressContStruct, "EmailId")
        ucContact.ctxtEmailCC.DataBindings.Add("Text", AddressContStruct, "EmailIdCC")
        ucContact.ntxtMobNo1.DataBindings.Add("Text", AddressContStruct, "MobileNo1")
        ucContact.cTxtStdCode.DataBindings.Add("Text", AddressContStruct, "ISDCode")
        ucContact.leMobileRelation.DataBindings.Add("EditValue", AddressContStruct, "MobileRelation")
        ucContact.leEmailRelation.DataBindings.Add("EditValue", AddressContStruct, "EmailRelation")
        ucContact.chkMobile.DataBindings.Add("EditValue", AddressContStruct, "NoMobile")
        ucContact.chkEmail.DataBindings.Add("EditValue", AddressContStruct, "NoEmail")
        ' Bound through Text of a checked combo; LoadRequestData additionally sets the item check
        ' states from the stored string.
        ucContact.ctxtSubContactDetails.DataBindings.Add("Text", AddressContStruct, "SubContactDetails")

        UcidProofRequest1.leIdDocProof.DataBindings.Add("EditValue", AddressContStruct, "ProofType")
        UcidProofRequest1.ctxtIdNo.DataBindings.Add("Text", AddressContStruct, "ProofId")
        UcidProofRequest1.ctxtPlaceofIssue.DataBindings.Add("Text", AddressContStruct, "ProofPlaceofIssue")
        ' These two dates bind through Text, so the property exchanges the editor's display
        ' string, whereas the address proof dates bind through EditValue.
        UcidProofRequest1.dteDateofIssue.DataBindings.Add("Text", AddressContStruct, "ProofDateofIssue")
        UcidProofRequest1.dteDateofExpiry.DataBindings.Add("Text", AddressContStruct, "ProofDateofExpiry")
        uckradetails.ctxtFatherName.DataBindings.Add("Text", AddressContStruct, "Krafathername")
        uckradetails.leGender.DataBindings.Add("EditValue", AddressContStruct, "KraGender")
        uckradetails.leMaritalStatus.DataBindings.Add("EditValue", AddressContStruct, "KraMarital")
        ' The query converts the stored date of birth with to_Date before it reaches this binding.
        uckradetails.ddpDob.DataBindings.Add("EditValue", AddressContStruct, "KraDob")
        uckradetails.leNationalityCode.DataBindings.Add("EditValue", AddressContStruct, "KraNationalityCode")
        uckradetails.leNationalityother.DataBindings.Add("EditValue", AddressContStruct, "KraNationalityOther")
        uckradetails.leOccupationCode.DataBindings.Add("EditValue", AddressContStruct, "KraOccupationcode")
        uckradetails.ctxtOccupationOther.DataBindings.Add("Text", AddressContStruct, "KraOccupationOther")
        uckradetails.leDocsub.DataBindings.Add("EditValue", AddressContStruct, "KraDocProof")
        uckradetails.ctxtIPVName.DataBindings.Add("Text", AddressContStruct, "KraIPVPersonName")
        uckradetails.ctxtIPVDesignation.DataBindings.Add("Text", AddressContStruct, "KraIpvDesignation")
        uckradetails.ctxtIPVOrganization.DataBindings.Add("Text", AddressContStruct, "KraIpvOrganization")
    End Sub

    ''' <summary>
    ''' Writes Perm* properties on the object from the correspondence controls rather than writing
    ''' the permanent controls directly; the permanent controls show the change only when the
    ''' binding pushes it back from the data source. The preference flag is left untouched.
    ''' </summary>
    Private Sub SameAsCorrepondence()
        AddressContStruct.PermAddress1 = ucCorrAddress.ctxtAdd1.Text
        AddressContStruct.PermAddress2 = ucCorrAddress.ctxtAdd2.Text
        AddressContStruct.PermAddress3 = ucCorrAddress.ctxtAdd3.Text
        AddressContStruct.PermCountry = ucCorrAddress.LocationCombo.TxtEditCountry.Text
        AddressContStruct.PermState = ucCorrAddress.LocationCombo.TxtEditState.Text
        AddressContStruct.PermCity = ucCorrAddress.LocationCombo.TxtEditCity.Text
        AddressContStruct.PermPinCode = ucCorrAddress.ntxtPinCode.Text
        ' EditValue is copied as an object, so a lookup with no selection passes its empty value
        ' through unchanged.
        AddressContStruct.PermProofCode = ucCorrAddress.leAddDocProof.EditValue
        AddressContStruct.PermProofId = ucCorrAddress.ctxtProofId.Text
        ' Blank or whitespace-only text, e.g. "  ", trims to "" and stores Nothing; any other text
        ' is assigned as the string shown and converted to the property's type.
        If ucCorrAddress.dteProofIssueDt.Text.Trim() = "" Then AddressContStruct.PermProofDateOfIssue = Nothing Else AddressContStruct.PermProofDateOfIssue = ucCorrAddress.dteProofIssueDt.Text
        If ucCorrAddress.dteProofExpiryDt.Text.Trim() = "" Then AddressContStruct.PermProofDateOfExpiry = Nothing Else AddressContStruct.PermProofDateOfExpiry = ucCorrAddress.dteProofExpiryDt.Text
    End Sub

    ''' <summary>
    ''' Mirror of SameAsCorrepondence: fills the Corr* properties from the permanent controls, with
    ''' the same blank-date rule.
    ''' </summary>
    Private Sub SameAsPermanent()
        AddressContStruct.CorrAddress1 = ucPermAddress.ctxtAdd1.Text
        AddressContStruct.CorrAddress2 = ucPermAddress.ctxtAdd2.Text
        AddressContStruct.CorrAddress3 = ucPermAddress.ctxtAdd3.Text
        AddressContStruct.CorrCountry = ucPermAddress.LocationCombo.TxtEditCountry.Text
        AddressContStruct.CorrState = ucPermAddress.LocationCombo.TxtEditState.Text
        AddressContStruct.CorrCity = ucPermAddress.LocationCombo.TxtEditCity.Text
        AddressContStruct.CorrPinCode = ucPermAddress.ntxtPinCode.Text
        AddressContStruct.CorrProofCode = ucPermAddress.leAddDocProof.EditValue
        AddressContStruct.CorrProofId = ucPermAddress.ctxtProofId.Text
        If ucPermAddress.dteProofIssueDt.Text.Trim() = "" Then AddressContStruct.CorrProofDateOfIssue = Nothing Else AddressContStruct.CorrProofDateOfIssue = ucPermAddress.dteProofIssueDt.Text
        If ucPermAddress.dteProofExpiryDt.Text.Trim() = "" Then AddressContStruct.CorrProofDateOfExpiry = Nothing Else AddressContStruct.CorrProofDateOfExpiry = ucPermAddress.dteProofExpiryDt.Text
    End Sub
    Private Sub UCAddressContactRequest_HandleDestroyed(sender As Object, e As EventArgs) Handles MyBase.HandleDestroyed
        ' HandleDestroyed also fires when WinForms rebuilds the handle after certain property
        ' changes; the guard limits the call to a final destruction.
        If Not Me.RecreatingHandle Then Finalize()
    End Sub

    ''' <summary>
    ''' The default -1 builds the address, contact and KRA query, and 0 builds the ID proof query.
    ''' Any other value reaches End Function without a Return and yields Nothing.
    ''' </summary>
    Public Function GetDisplayQuery(Optional queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery
        If queryType = -1 Then
            ' Column aliases match the property names used in AddDataBinding. CommonClientNumber
            ' and TransNumber are concatenated unquoted, and CurrentStatus is inserted verbatim
            ' after "in", so it must already be a parenthesised list. In the firm number each
            ' quote is doubled, e.g. A'B becomes 'A''B'.
            Return "select cldetail.ntrannumber         as ""TransNumber"", " & _
       "       clmain.cclientcode           as ""ClientCode"", " & _
       "       cldetail.ncommonclientnumber as ""CommonClientNumber"", " & _
       "       cldetail.CADDRESSUPDATE      as ""AddressChanged"", " & _
       "       cldetail.ccorrosaddressflag  as ""CorrAddressChanged"", " & _
       "       cldetail.ccorrosaddress1     as ""CorrAddress1"", " & _
       "       cldetail.ccorrosaddress2     as ""CorrAddress2"", " & _
       "       cldetail.ccorrosaddress3     as ""CorrAddress3"", " & _
       "       cldetail.ccorroscountry      as ""CorrCountry"", " & _
       "       cldetail.ccorrosstate        as ""CorrState"", " & _
       "       cldetail.ccorroscity         as ""CorrCity"", " & _
       "       cldetail.ccorrospin          as ""CorrPinCode"", " & _
       "       cldetail.ccorrosproofcode    as ""CorrProofCode"", " & _
       "       cldetail.ccorrosproofrefid   as ""CorrProofId"", " & _
       "       cldetail.dcorrosproofdate    as ""CorrProofDateOfIssue"", " & _
       "       cldetail.dcorrosexpirydate   as ""CorrProofDateOfExpiry"", " & _
       "       cldetail.cpermaddressflag    as ""PermAddressChanged"", " & _
       "       cldetail.cpermaddress1       as ""PermAddress1"", " & _
       "       cldetail.cpermaddress2       as ""PermAddress2"", " & _
       "       cldetail.cpermaddress3       as ""PermAddress3"", " & _
       "       cldetail.cpermcountry        as ""PermCountry"", " & _
       "       cldetail.cpermstate          as ""PermState"", " & _
       "       cldetail.cpermcity           as ""PermCity"", " & _
       "       cldetail.cpermpin            as ""PermPinCode"", " & _
       "       cldetail.caddresspreferenceflag  as ""AddressPreferenceFlag"", " & _
       "       cldetail.cpermproofcode      as ""PermProofCode"", " & _
       "       cldetail.cpermproofrefid     as ""PermProofId"", " & _
       "       cldetail.dpermproofdate      as ""PermProofDateOfIssue"", " & _
       "       cldetail.dpermexpirydate     as ""PermProofDateOfExpiry"", " & _
       "       cldetail.ccontactupdate      as ""ContactChanged"", " & _
       "       cldetail.cmobilenumber       as ""MobileNo"", " & _
       "       cldetail.cofficenumber       as ""OfficeNo"", " & _
       "       cldetail.cresnumber          as ""ResNo"", " & _
       "       cldetail.cfaxnumber          as ""FaxNo"", " & _
       "       cldetail.cemailaddress       as ""EmailId"", " & _
       "       cldetail.CMOBILENUMBER1      as ""MobileNo1"", " & _
       "       cldetail.CEMAILADDRESSCC     as ""EmailIdCC"",  " & _
         "     cldetail.CISDCODE            as ""ISDCode"" ,  " & _
  " cldetail.cfatherhusbandname as ""Krafathername"" , " & _
  " cldetail.cgendercode as ""KraGender"", " & _
  " cldetail.cmaritalstatuscode as ""KraMarital"", " & _
  " to_Date(cldetail.ddateofbirth,'dd/MM/yyyy') as ""KraDob"", " & _
  " cldetail.cnationalitycode as ""KraNationalityCode"", " & _
  " cldetail.cnationalityothers as ""KraNationalityOther"" , " & _
  " cldetail.coccupationcode as ""KraOccupationcode"" , " & _
  " cldetail.coccupationothers as ""KraOccupationOther"" , " & _
  " cldetail.cdocsubmissioncode as ""KraDocProof"", " & _
  " cldetail.cnameofpersondoingipv as ""KraIPVPersonName"", " & _
  " cldetail.cipvpersondesignation as ""KraIpvDesignation"", " & _
  " cldetail.corgpersonipv as ""KraIpvOrganization"", " & _
  " to_char(cldetail.cmobilerelation) as ""MobileRelation"" ," & _
  " to_char(cldetail.cemailrelation) as ""EmailRelation"" ," & _
  " cldetail.cnomobile as ""NoMobile"", " & _
" cldetail.cnoemail as ""NoEmail"" ," & _
" clmain.csubcontactdetails as ""SubContactDetails"", " & _
" cldetail.CGSTNO as ""Corrgstcode"" , trim(cldetail.CSERVICESTATE) as ""CorrServicestate""  " & _
  " from tblcladdressupdated cldetail  " & _
  " inner join tblclupdate clmain on cldetail.ncommonclientnumber = " & _
  "                                    clmain.ncommonclientnumber  " & _
  " and cldetail.cfirmnumber           = clmain.cfirmnumber  " & _
  " and cldetail.ntrannumber           = clmain.ntrannumber " & _
 " where cldetail.ncommonclientnumber = " & CurrentCommonClientNumber & " " & _
 "and clmain.cstatusflag in " & CurrentStatus & " " & _
 "and clmain.ntrannumber = " & CurrentTransNumber & " " & _
 "and clmain.cfirmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "'"

        ElseIf queryType = 0 Then

            ' Same join and filters as the default query, but against the details table, returning
            ' only the proof type, id, place and dates.
            Return "select cldetail.ntrannumber         as ""TransNumber"", " & _
      "       clmain.cclientcode           as ""ClientCode"", " & _
      "       cldetail.ncommonclientnumber as ""CommonClientNumber"", " & _
       "       cldetail.cprooftype          as ""ProofType"", " & _
       "       cldetail.cproofid            as ""ProofId"", " & _
       "       cldetail.cproofplaceofissue  as ""ProofPlaceofIssue"", " & _
       "       cldetail.DPROOFDATEOFISSUE   as ""ProofDateofIssue"", " & _
       "       cldetail.DPROOFDATEOFExpiry  as ""ProofDateofExpiry""  " & _
 " from tblcldetailsupdated cldetail " & _
 " inner join tblclupdate clmain on cldetail.ncommonclientnumber = " & _
  "                                  clmain.ncommonclientnumber " & _
  "                              and cldetail.cfirmnumber = clmain.cfirmnumber " & _
  "                              and cldetail.ntrannumber = clmain.ntrannumber " & _
 " where cldetail.ncommonclientnumber = " & CurrentCommonClientNumber & " " & _
 "and clmain.cstatusflag in " & CurrentStatus & " " & _
 "and clmain.ntrannumber = " & CurrentTransNumber & " " & _
 "and clmain.cfirmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "'"

        End If
    End Function

    Public Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData
        ' The first pass loads the address, contact and KRA columns into the bound object.
        Dim dt As DataTable = GetDataTable(Me.GetDisplayQuery())
        AddressContStruct.AssignValue(dt, AddressContStruct)
        Dim strmain As String = "", strtmp As String = ""
        ' Rows(0) requires at least one row, so an empty result raises an exception here. A DBNull
        ' value becomes "" through ToString, and then no item matches.
        strmain = dt.Rows(0).Item("SubContactDetails").ToString
        ' Items are only ever checked, never cleared, so any item already checked stays checked.
        ' For example, with separator "," the stored text "Mobile, Email" splits into "Mobile" and
        ' " Email", which trim to match two items.
        For i As Integer = 0 To ucContact.ctxtSubContactDetails.Properties.Items.Count - 1
            strtmp = ucContact.ctxtSubContactDetails.Properties.Items(i).ToString
            ' Matching is by whole item and ignores case, so "Mobile No1" does not also check
            ' "Mobile No".
            If Array.Exists(Split(strmain, ucContact.ctxtSubContactDetails.Properties.SeparatorChar), Function(p) StrComp(Trim(p), strtmp, CompareMethod.Text) = 0) Then
                ucContact.ctxtSubContactDetails.Properties.Items(i).CheckState = CheckState.Checked
            End If
        Next
        ' The second pass fills the proof fields into the same object. It runs after the
        ' sub-contact loop, so that loop still reads the first table's SubContactDetails column.
        dt = GetDataTable(Me.GetDisplayQuery(0))
        AddressContStruct.AssignValue(dt, AddressContStruct)

        ' Only the table from the second query reaches this Dispose.
        dt.Dispose()
        ' Every path that gets past the queries reports success.
        Return True
    End Function
    ''' <summary>
    ''' Always accepts, so no field-level check blocks saving from this control.
    ''' </summary>
    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        Return True
    End Function
    ''' <summary>
    ''' The document type list is passed to GetDocImgQueryCommon as a single comma-separated string.
    ''' </summary>
    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        Return GetDocImgQueryCommon("3,4,19")
    End Function
End Class
