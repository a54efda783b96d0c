' Lets a user edit nominee and guardian details for two account sections of one client request:
' the first tab (UcNomineeRequest1) holds the DP fields and the second tab (UcNomineeRequest2)
' holds the trading fields. Both tabs are data-bound to one shared NomineeRequest object that is
' created before any binding is made. LoadRequestData runs the query from GetDisplayQuery and
' hands the rows to that object. It also stores the two nomination flags, both locally and on
' FrmDalvezoPCR. ValidForSave then uses those flags to choose which tab's required fields to
' check, stopping at the first failure. The flags are only set by LoadRequestData, so it must run
' before ValidForSave.
Option Compare Text
Imports CCMService.Entity
Public Class UCNomineeTradingDPRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations

    ''' <summary>
    ''' The single entity shared by every binding on both tabs and returned by Entity. The bindings
    ''' keep the reference they were given in AddDataBinding, so replacing this field afterwards
    ''' would leave the controls bound to the old object.
    ''' </summary>
    Private NomineeStruct As NomineeRequest = Nothing
    ''' <summary>
    ''' Reused for both minor-checkbox bindings. Each binding is added to its checkbox before the
    ''' field is reassigned, so both stay live, and afterwards this field refers to the trading one.
    ''' </summary>
    Dim Bind As Binding = Nothing
    ''' <summary>
    ''' The DP nomination flag as read by LoadRequestData. ValidateOnSave checks the first tab only
    ''' when this flag reads "Y". LoadRequestData resets it before querying, so a load that returns
    ''' no rows leaves the DP checks switched off.
    ''' </summary>
    Public dpnom As Char = ""
    ''' <summary>
    ''' The trading nomination flag. It follows the same reset and load rules as dpnom and gates the
    ''' second tab's validation.
    ''' </summary>
    Public nom As Char = ""
    ''' <summary>
    ''' InitializeComponent must run first, because it creates the child controls whose DataBindings
    ''' OnInitilise fills.
    ''' </summary>
    Sub New()
        InitializeComponent()
        OnInitilise()
    End Sub

    ''' <summary>
    ''' Returns the same object the controls are bound to, so a caller sees the on-screen edits and
    ''' the loaded values.
    ''' </summary>
    Public Overrides ReadOnly Property Entity As RequestStructBase

        Get

            Return NomineeStruct

        End Get

    End Property

    ''' <summary>
    ''' A fixed value of 1; nothing in this class varies it.
    ''' </summary>
    Public Overrides ReadOnly Property RequestType() As Integer

        Get

            Return 1

        End Get

    End Property

    ''' <summary>
    ''' A fixed count of 1, supplied to the base class.
    ''' </summary>
    Public Overrides Readonly Property NoofImageTab as Integer

        Get

            Return 1

        End Get

    End Property

    ''' <summary>
    ''' Creates the entity before AddDataBinding runs. Binding to a Nothing data source would leave
    ''' the controls with nothing to read or write.
    ''' </summary>
    Private Sub OnInitilise()

        NomineeStruct = New NomineeRequest()
        AddDataBinding()

    End Sub

    ''' <summary>
    ''' Counts completed years. It subtracts the calendar years, then takes one off if the birthday
    ''' in the current year is still after today. Example: a person born 18 years ago tomorrow gets
    ''' 18 from the subtraction, but AddYears(18) lands on tomorrow, which is after Now.Date, so the
    ''' result is 17. AddYears maps a leap-day birth to the last day of February in non-leap years.
    ''' </summary>
    Private Function AgeInYears(ByVal pDob As Date) As Integer
        Dim years As Integer = Now.Year - pDob.Year
        If pDob.AddYears(years) > Now.Date Then years -= 1
        Return years
    End Function

    ''' <summary>
    ''' A Format handler, so it runs only when a value is pushed from the entity to the checkbox.
    ''' The numeric minor flag becomes Checked only when it equals 1; 0 or any other number leaves
    ''' the box unchecked.
    ''' </summary>
    Private Sub ConvertNumToBool(ByVal sender As Object, ByVal e As ConvertEventArgs)
        e.Value = IIf(e.Value = 1, True, False)
    End Sub

    ''' <summary>
    ''' Binds the first tab to the Dp-prefixed properties and the second tab to the unprefixed ones.
    ''' These property names are the same as the column aliases in GetDisplayQuery. Date pickers
    ''' bind through EditValue rather than Text.
    ''' </summary>
    Private Sub AddDataBinding()

        'DP SECTION
        UcNomineeRequest1.ctxtNomName.DataBindings.Add("Text", NomineeStruct, "DpNomineeName")
        UcNomineeRequest1.ctxtNomPan.DataBindings.Add("Text", NomineeStruct, "DpNomPanNo")
        UcNomineeRequest1.ctxtNomRelation.DataBindings.Add("Text", NomineeStruct, "DpNomRelation")
        UcNomineeRequest1.dteNomDOB.DataBindings.Add("EditValue", NomineeStruct, "DpNomDOB")

        ' The binding is built explicitly, rather than through the string overload, so the Format
        ' handler can be attached before it goes live.
        Bind = New Binding("Checked", NomineeStruct, "DpIsMinor")
        AddHandler Bind.Format, AddressOf ConvertNumToBool

        UcNomineeRequest1.chkIsMinor.DataBindings.Add(Bind)
        UcNomineeRequest1.ctxtNomAdd1.DataBindings.Add("Text", NomineeStruct, "DpNomAdd1")
        UcNomineeRequest1.ctxtNomAdd2.DataBindings.Add("Text", NomineeStruct, "DpNomAdd2")
        UcNomineeRequest1.ctxtNomAdd3.DataBindings.Add("Text", NomineeStruct, "DpNomAdd3")
        UcNomineeRequest1.LocComboNominee.TxtEditCountry.DataBindings.Add("Text", NomineeStruct, "DpNomCountry")
        UcNomineeRequest1.LocComboNominee.TxtEditState.DataBindings.Add("Text", NomineeStruct, "DpNomState")
        UcNomineeRequest1.LocComboNominee.TxtEditCity.DataBindings.Add("Text", NomineeStruct, "DpNomCity")

        UcNomineeRequest1.ntxtNomPinCode.DataBindings.Add("Text", NomineeStruct, "DpNomPinCode")
        UcNomineeRequest1.ntxtNomResNo.DataBindings.Add("Text", NomineeStruct, "DpNomResNo")
        UcNomineeRequest1.cTxtNomineeFax.DataBindings.Add("Text", NomineeStruct, "DpNomineeFaxNo")
        UcNomineeRequest1.ntxtNomMobNo.DataBindings.Add("Text", NomineeStruct, "DpNomineeMobNo")
        UcNomineeRequest1.ctxtNomEmail.DataBindings.Add("Text", NomineeStruct, "DpNomEmail")
        UcNomineeRequest1.ctxtGuarName.DataBindings.Add("Text", NomineeStruct, "DpGuardianName")
        UcNomineeRequest1.ctxtGuarPan.DataBindings.Add("Text", NomineeStruct, "DpGuarPanNo")
        UcNomineeRequest1.ctxtGuarRelation.DataBindings.Add("Text", NomineeStruct, "DpGuarRelation")
        UcNomineeRequest1.dteGuarDOB.DataBindings.Add("EditValue", NomineeStruct, "DpGuarDOB")
        UcNomineeRequest1.ctxtGuarAdd1.DataBindings.Add("Text", NomineeStruct, "DpGuarAdd1")
        UcNomineeRequest1.ctxtGuarAdd2.DataBindings.Add("Text", NomineeStruct, "DpGuarAdd2")
        UcNomineeRequest1.ctxtGuarAdd3.DataBindings.Add("Text", NomineeStruct, "DpGuarAdd3")
        UcNomineeRequest1.LocComboGuardian.TxtEditCountry.DataBindings.Add("Text", NomineeStruct, "DpGuarCountry")
        UcNomineeRequest1.LocComboGuardian.TxtEditState.DataBindings.Add("Text", NomineeStruct, "DpGuarState")
        UcNomineeRequest1.LocComboGuardian.TxtEditCity.DataBindings.Add("Text", NomineeStruct, "DpGuarCity")

        UcNomineeRequest1.ntxtGuarPinCode.DataBindings.Add("Text", NomineeStruct, "DpGuarPinCode")
        UcNomineeRequest1.ntxtGuarResNo.DataBindings.Add("Text", NomineeStruct, "DpGuarResNo")
        UcNomineeRequest1.ntxtGuarFaxNo.DataBindings.Add("Text", NomineeStruct, "DpGuarFaxNo")
        UcNomineeRequest1.ntxtGuarMobNo.DataBindings.Add("Text", NomineeStruct, "DpGuarMobNo")

        'TRADING SECTION
        UcNomineeRequest2.ctxtNomName.DataBindings.Add("Text", NomineeStruct, "NomineeName")
        UcNomineeRequest2.ctxtNomPan.DataBindings.Add("Text", NomineeStruct, "NomPanNo")
        UcNomineeRequest2.ctxtNomRelation.DataBindings.Add("Text", NomineeStruct, "NomRelation")
        UcNomineeRequest2.dteNomDOB.DataBindings.Add("EditValue", NomineeStruct, "NomDOB")

        ' Reassigning Bind does not affect the DP checkbox binding, which was already added to
        ' that control's collection.
        Bind = New Binding("Checked", NomineeStruct, "IsMinor")
        AddHandler Bind.Format, AddressOf ConvertNumToBool

        UcNomineeRequest2.chkIsMinor.DataBindings.Add(Bind)
        UcNomineeRequest2.ctxtNomAdd1.DataBindings.Add("Text", NomineeStruct, "NomAdd1")
        UcNomineeRequest2.ctxtNomAdd2.DataBindings.Add("Text", NomineeStruct, "NomAdd2")
        UcNomineeRequest2.ctxtNomAdd3.DataBindings.Add("Text", NomineeStruct, "NomAdd3")
        UcNomineeRequest2.LocComboNominee.TxtEditCountry.DataBindings.Add("Text", NomineeStruct, "NomCountry")
        UcNomineeRequest2.LocComboNominee.TxtEditState.DataBindings.Add("Text", NomineeStruct, "NomState")
        UcNomineeRequest2.LocComboNominee.TxtEditCity.DataBindings.Add("Text", NomineeStruct, "NomCity")

        UcNomineeRequest2.ntxtNomPinCode.DataBindings.Add("Text", NomineeStruct, "NomPinCode")
        UcNomineeRequest2.ntxtNomResNo.DataBindings.Add("Text", NomineeStruct, "NomResNo")
        UcNomineeRequest2.cTxtNomineeFax.DataBindings.Add("Text", NomineeStruct, "NomFaxNo")
        UcNomineeRequest2.ntxtNomMobNo.DataBindings.Add("Text", NomineeStruct, "NomMobNo")
        UcNomineeRequest2.ctxtNomEmail.DataBindings.Add("Text", NomineeStruct, "NomEmail")
        UcNomineeRequest2.ctxtGuarName.DataBindings.Add("Text", NomineeStruct, "GuardianName")
        UcNomineeRequest2.ctxtGuarPan.DataBindings.Add("Text", NomineeStruct, "GuarPanNo")
        UcNomineeRequest2.ctxtGuarRelation.DataBindings.Add("Text", NomineeStruct, "GuarRelation")
        UcNomineeRequest2.dteGuarDOB.DataBindings.Add("EditValue", NomineeStruct, "GuarDOB")
        UcNomineeRequest2.ctxtGuarAdd1.DataBindings.Add("Text", NomineeStruct, "GuarAdd1")
        UcNomineeRequest2.ctxtGuarAdd2.DataBindings.Add("Text", NomineeStruct, "GuarAdd2")
        UcNomineeRequest2.ctxtGuarAdd3.DataBindings.Add("Text", NomineeStruct, "GuarAdd3")
        UcNomineeRequest2.LocComboGuardian.TxtEditCountry.DataBindings.Add("Text", NomineeStruct, "GuarCountry")
        UcNomineeRequest2.LocComboGuardian.TxtEditState.DataBindings.Add("Text", NomineeStruct, "GuarState")
        UcNomineeRequest2.LocComboGuardian.TxtEditCity.DataBindings.Add("Text", NomineeStruct, "GuarCity")

        UcNomineeRequest2.ntxtGuarPinCode.DataBindings.Add("Text", NomineeStruct, "GuarPinCode")
        UcNomineeRequest2.ntxtGuarResNo.DataBindings.Add("Text", NomineeStruct, "GuarResNo")
        UcNomineeRequest2.ntxtGuarFaxNo.DataBindings.Add("Text", NomineeStruct, "GuarFaxNo")
        UcNomineeRequest2.ntxtGuarMobNo.DataBindings.Add("Text", NomineeStruct, "GuarMobNo")
    End Sub

    ''' <summary>
    ''' Returns True, meaning the field passes, whenever the field's account type is out of scope
    ''' for the current mode. OnlyTrading checks only Trading fields, OnlyDP checks only Dp fields,
    ''' and with neither set every field is checked. If both flags are set, a field of either
    ''' matching type is checked. Ctrl is typed Object, so Text is resolved at run time, and any
    ''' control passed in must expose a Text member.
    ''' </summary>
    Private Function ValidateOnSave_Common(Ctrl As Object, pMsg As String, pAccountType As AccountType, pnTabIndex As Integer) As Boolean

        Dim MyValidationCondition As Boolean = False
        'If Me is used in Trading , only trading details are to be validated and if used in DP , pnly dp details are to be validated , If used in common account module , all details need to be validation

        If (OnlyTrading AndAlso (pAccountType = AccountType.Trading)) Then
            MyValidationCondition = True
        ElseIf (OnlyDP AndAlso (pAccountType = AccountType.Dp)) Then
            MyValidationCondition = True
        ElseIf (Not OnlyDP AndAlso Not OnlyTrading) Then
            MyValidationCondition = True
        End If

        If MyValidationCondition Then

            ' Only Nothing or an empty string fails; text made only of spaces passes this check.
            If String.IsNullOrEmpty(Ctrl.Text) Then
                XtraTabControl1.SelectedTabPageIndex = pnTabIndex
                ' Before showing the tooltip, the failing field's tab is brought to the front so
                ' the tooltip appears next to a visible control.
                moCcmTooltip.ShowToolTip(Ctrl, pMsg, Nothing, , True) 'To show the blank control"s tooltip
                Return False
            End If

        End If

        Return True

    End Function


    ''' <summary>
    ''' Runs the required-field checks in a fixed order and returns False at the first failure, so
    ''' only one message is shown per save attempt. DP failures select tab 0 and trading failures
    ''' select tab 1. The DP tab is checked completely before the trading tab.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean


        'Validation Details
        Dim myage As Double

        ' Under Option Compare Text this comparison ignores case, so a lowercase "y" also turns
        ' the DP checks on.
        If (CType(dpnom, String) = "Y") Then

            If (Not ValidateOnSave_Common(UcNomineeRequest1.ctxtNomName, "Nominee Name cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest1.ctxtNomRelation, "Nominee Relation cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest1.ctxtNomAdd1, "Nominee Address1 cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest1.LocComboNominee.TxtEditCountry, "Nominee Country cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest1.LocComboNominee.TxtEditState, "Nominee state cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest1.LocComboNominee.TxtEditCity, "Nominee city cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest1.ntxtNomPinCode, "Nominee Pincode cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            ' Guardian fields are required only while the minor box is ticked. The box's state
            ' comes either from the bound DpIsMinor value or from the user.
            If UcNomineeRequest1.chkIsMinor.Checked Then

                If (Not ValidateOnSave_Common(UcNomineeRequest1.ctxtGuarName, "Nominee's Guardian Name cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest1.ctxtGuarPan, "Nominee's Guardian Pan cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest1.ctxtGuarRelation, "Nominee's Guardian Relation cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

                ' The guardian's age in completed years must be at least 18. This check runs before
                ' the guardian address checks, so an underage guardian is reported first. It is
                ' skipped in Trading-only mode, where DP details are not validated.
                If (Not OnlyTrading) Then
                    ' A guardian date that is Nothing or DBNull gives an age of 0, so a blank date
                    ' always fails the minimum-age test rather than being skipped.
                    myage = If(IsNothing(UcNomineeRequest1.dteGuarDOB.EditValue) OrElse IsDBNull(UcNomineeRequest1.dteGuarDOB.EditValue), 0, AgeInYears(CDate(UcNomineeRequest1.dteGuarDOB.EditValue)))

                    If (myage < 18) Then
                        XtraTabControl1.SelectedTabPageIndex = 0
                        ' Unlike the blank-field tooltips, this one carries an information icon
                        ' and passes False in the last argument.
                        moCcmTooltip.ShowToolTip(UcNomineeRequest1.dteGuarDOB, "Guardian cannot minor. ", SystemIcons.Information.ToBitmap, , False)
                        Return False
                    End If
                End If

                ' The guardian address checks run only after the age test has passed, or after it
                ' was skipped in Trading-only mode.
                If (Not ValidateOnSave_Common(UcNomineeRequest1.ctxtGuarAdd1, "Nominee's Guardian Address1 cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest1.LocComboGuardian.TxtEditCountry, "Nominee's Guardian Country cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest1.LocComboGuardian.TxtEditState, "Nominee's Guardian state cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest1.LocComboGuardian.TxtEditCity, "Nominee's Guardian city cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest1.ntxtGuarPinCode, "Nominee's Guardian Pincode cannot be left Blank.", UcNomineeRequest1.AccountType, 0)) Then Return False

            End If

        End If

        ' The same sequence for the trading tab, using index 1 so failures bring the second tab
        ' forward. It runs even when the DP tab passed, so both tabs must pass for the method to
        ' return True.
        If (CType(nom, String) = "Y") Then

            If (Not ValidateOnSave_Common(UcNomineeRequest2.ctxtNomName, "Nominee Name cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest2.ctxtNomRelation, "Nominee Relation cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest2.ctxtNomAdd1, "Nominee Address1 cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest2.LocComboNominee.TxtEditCountry, "Nominee Country cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest2.LocComboNominee.TxtEditState, "Nominee state cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest2.LocComboNominee.TxtEditCity, "Nominee city cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

            If (Not ValidateOnSave_Common(UcNomineeRequest2.ntxtNomPinCode, "Nominee Pincode cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

            If UcNomineeRequest2.chkIsMinor.Checked Then

                If (Not ValidateOnSave_Common(UcNomineeRequest2.ctxtGuarName, "Nominee's Guardian Name cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest2.ctxtGuarPan, "Nominee's Guardian Pan cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest2.ctxtGuarRelation, "Nominee's Guardian Relation cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

                ' Same age rule as the DP tab: completed years must be at least 18; an empty date fails.
                Dim age As Double = If(IsNothing(UcNomineeRequest2.dteGuarDOB.EditValue) OrElse IsDBNull(UcNomineeRequest2.dteGuarDOB.EditValue), 0, AgeInYears(CDate(UcNomineeRequest2.dteGuarDOB.EditValue)))

                ' The age is always computed, but the check is skipped in DP-only mode. On the DP
                ' tab the gate is OnlyTrading instead, so each tab's age rule is dropped only in
                ' the other account's exclusive mode.
                If (Not OnlyDP) AndAlso (age < 18) Then
                    XtraTabControl1.SelectedTabPageIndex = 1
                    moCcmTooltip.ShowToolTip(UcNomineeRequest2.dteGuarDOB, "Guardian cannot minor. ", SystemIcons.Information.ToBitmap, , False)
                    Return False
                End If

                ' As on the DP tab, the address fields are reached only after the age rule passes
                ' or is skipped.
                If (Not ValidateOnSave_Common(UcNomineeRequest2.ctxtGuarAdd1, "Nominee's Guardian Address1 cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest2.LocComboGuardian.TxtEditCountry, "Nominee's Guardian Country cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest2.LocComboGuardian.TxtEditState, "Nominee's Guardian state cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest2.LocComboGuardian.TxtEditCity, "Nominee's Guardian city cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False

                If (Not ValidateOnSave_Common(UcNomineeRequest2.ntxtGuarPinCode, "Nominee's Guardian Pincode cannot be left Blank.", UcNomineeRequest2.AccountType, 1)) Then Return False


            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Builds a single SELECT that joins the updated-nominee detail table to the update header on
    ''' client number, firm number and transaction number. The filter values come from
    ''' FrmDalvezoPCR's current client, transaction and firm, plus CurrentStatus. Every alias
    ''' matches a NomineeRequest property name used in AddDataBinding, which the loaded values
    ''' depend on. The optional queryType argument is not read.
    ''' </summary>
    Public Function GetDisplayQuery(Optional queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery

        ' Each fragment supplies its own leading space, so the concatenated pieces never run
        ' together. CurrentStatus is placed straight after "in", so it must already be a
        ' parenthesised list. The firm number is quoted with embedded single quotes doubled, while
        ' the client and transaction numbers are inserted unquoted as numbers.
        GetDisplayQuery = " select cldetail.ntrannumber        as ""TransNumber"", " +
"       clmain.cclientcode           as ""ClientCode"", " +
"       clmain.cfirmnumber           as ""FirmNumber"", " +
"       cldetail.ncommonclientnumber as ""CommonClientNumber"", " +
"       cldetail.cnomineeflag        as ""NomChanged"", " +
"       cldetail.cnomineename        as ""NomineeName"", " +
"       cldetail.cnmrelationship     as ""NomRelation"", " +
"       cldetail.cnmpannumber        as ""NomPanNo"", " +
"       cldetail.dnmdateofbirth      as ""NomDOB"", " +
"       cldetail.cnmaddress1         as ""NomAdd1"", " +
"       cldetail.cnmaddress2         as ""NomAdd2"", " +
"       cldetail.cnmaddress3         as ""NomAdd3"", " +
"       cldetail.cnmcity             as ""NomCity"", " +
"       cldetail.cnmstate            as ""NomState"", " +
"       cldetail.nnmpincode          as ""NomPinCode"", " +
"       cldetail.cnmcountry          as ""NomCountry"", " +
"       cldetail.cnmtelephone1       as ""NomResNo"", " +
"       cldetail.cnmfaxnumber        as ""NomFaxNo"", " +
"       cldetail.cnmmobile           as ""NomMobNo"", " +
"       cldetail.nminorflag          as ""IsMinor"", " +
"       cldetail.cnomineeemail       as ""NomEmail"", " +
"       cldetail.cguardianflag       as ""GuarChanged"", " +
"       cldetail.cguardianname       as ""GuardianName"", " +
"       cldetail.cgurrelationship    as ""GuarRelation"", " +
"       cldetail.cgurpannumber       as ""GuarPanNo"", " +
"       cldetail.dgurdateofbirth     as ""GuarDOB"", " +
"       cldetail.cguraddress1        as ""GuarAdd1"", " +
"       cldetail.cguraddress2        as ""GuarAdd2"", " +
"       cldetail.cguraddress3        as ""GuarAdd3"", " +
"       cldetail.cgurcity            as ""GuarCity"", " +
"       cldetail.cgurstate           as ""GuarState"", " +
"       cldetail.ngurpincode         as ""GuarPinCode"", " +
"       cldetail.cgurcountry         as ""GuarCountry"", " +
"       cldetail.cgurtelephone1      as ""GuarResNo"", " +
"       cldetail.cgurfaxnumber       as ""GuarFaxNo"", " +
"       cldetail.cgurmobile          as ""GuarMobNo"", " +
"       cldetail.cdpgurmobile        as ""DpGuarMobNo"", " +
"      cldetail.cdpnomineename      as ""DpNomineeName"", " +
"      cldetail.cdpnmrelationship   as ""DpNomRelation"", " +
"      cldetail.cdpnmpannumber      as ""DpNomPanNo"", " +
"      cldetail.ddpnmdateofbirth    as ""DpNomDOB"", " +
"      cldetail.cdpnmaddress1       as ""DpNomAdd1"", " +
"      cldetail.cdpnmaddress2       as ""DpNomAdd2"", " +
"      cldetail.cdpnmaddress3       as ""DpNomAdd3"", " +
"      cldetail.cdpnmcity           as ""DpNomCity"", " +
"      cldetail.cdpnmstate          as ""DpNomState"", " +
"      cldetail.ndpnmpincode        as ""DpNomPinCode"", " +
"      cldetail.cdpnmcountry        as ""DpNomCountry"", " +
"      cldetail.cdpnmtelephone1     as ""DpNomResNo"", " +
"      cldetail.cdpnmfaxnumber      as ""DpNomineeFaxNo"", " +
"      cldetail.cdpnmmobile         as ""DpNomineeMobNo"", " +
"      cldetail.ndpminorflag        as ""DpIsMinor"", " +
"      cldetail.cdpnomineeemail     as ""DpNomEmail"", " +
"      cldetail.cdpguardianflag     as ""DpGuarChanged"", " +
"      cldetail.cdpguardianname     as ""DpGuardianName"", " +
"      cldetail.cdpgurrelationship  as ""DpGuarRelation"", " +
"      cldetail.cdpgurpannumber     as ""DpGuarPanNo"", " +
"      cldetail.ddpgurdateofbirth   as ""DpGuarDOB"", " +
"      cldetail.cdpguraddress1      as ""DpGuarAdd1"", " +
"      cldetail.cdpguraddress2      as ""DpGuarAdd2"", " +
"      cldetail.cdpguraddress3      as ""DpGuarAdd3"", " +
"      cldetail.cdpgurcity          as ""DpGuarCity"", " +
"      cldetail.cdpgurstate         as ""DpGuarState"", " +
"      cldetail.ndpgurpincode       as ""DpGuarPinCode"", " +
"      cldetail.cdpgurcountry       as ""DpGuarCountry"", " +
"      cldetail.cdpgurtelephone1    as ""DpGuarResNo"", " +
"      cldetail.cdpgurfaxnumber     as ""DpGuarFaxNo"", " +
"      cldetail.cdpnomineeflag     as  ""DpNominationFlag"" , " +
"      clmain.cnominationflag       as  ""NominationFlag""  " +
"   from tblclnomineeupdated cldetail   " +
"   inner join tblclupdate clmain on cldetail.ncommonclientnumber = " +
"                                  clmain.ncommonclientnumber    " +
"   and cldetail.cfirmnumber           = clmain.cfirmnumber    " +
"   and cldetail.ntrannumber           = clmain.ntrannumber     " +
"  where cldetail.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber & "" +
" and clmain.cstatusflag in " & CurrentStatus & "   " +
"   and clmain.ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber & "   " +
"   and clmain.cfirmnumber = '" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") & "'"

    End Function

    ''' <summary>
    ''' Passes a fixed list string to the shared GetDocImgQueryCommon helper.
    ''' </summary>
    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        GetDocumentImageQuery = GetDocImgQueryCommon("12,20")
    End Function

    ''' <summary>
    ''' Returns True when the query finds no rows, and False after data has been loaded. Both flags
    ''' are cleared first, so an empty result never leaves flags from an earlier request behind.
    ''' </summary>
    Public Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData

        dpnom = ""
        nom = ""
        Dim myNomineeData As DataTable = generalmodule.GetDataTable(GetDisplayQuery())
        If (myNomineeData.Rows.Count = 0) Then

            Return True
        Else
            ' AssignValue receives the whole table; the two flags below are read from the first
            ' row only.
            NomineeStruct.AssignValue(Of NomineeRequest)(myNomineeData, NomineeStruct)

            ' Each flag keeps only the first character of the trimmed column text. That character
            ' is what ValidateOnSave compares with "Y".
            dpnom = CType(myNomineeData.Rows(0)("DpNominationFlag").ToString().Trim, Char)
            nom = CType(myNomineeData.Rows(0)("NominationFlag").ToString().Trim, Char)

            ' The same two flags are also copied onto FrmDalvezoPCR, so code outside this control
            ' can read them.
            FrmDalvezoPCR.CDPNOMINEEFLAG = dpnom
            FrmDalvezoPCR.CNOMINEEFLAG = nom

            myNomineeData.Dispose()
            Return False
        End If


    End Function

    ''' <summary>
    ''' Delegates to ValidateOnSave. Its result depends on the dpnom and nom values left by the last
    ''' LoadRequestData call.
    ''' </summary>
    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave

        Return ValidateOnSave()

    End Function

End Class
