' Edits one nominee request record through two embedded nominee panels that are both bound to the
' same NomineeRequest instance, so they read and write the same entity properties. The constructor
' creates the entity and wires every binding once. LoadRequestData runs the display query, copies
' the first row into the entity and stores the demat and trading nominee flags in dpnom and nom.
' ValidForSave later uses those flags to decide which panel's required fields are checked. The
' flags are cleared at the start of every load, so until a load sets one to "Y" the matching panel
' is not validated.
Option Compare Text
Imports DevExpress.Spreadsheet
Imports System.Data
Imports DevExpress.XtraEditors
Imports CCMService
Imports CCMService.Common.Logger

''' <summary>
''' Joins the request-module framework in two ways: it overrides the base class properties, and it
''' answers the IDataOperations calls for loading, image queries and save checks.
''' </summary>
Public Class UCNomineeTradingDPRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations

    ''' <summary>
    ''' InitializeComponent must run first so the UcNomineeRequest1 and UcNomineeRequest2 panels
    ''' exist before InitializeRequestEntity binds their controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeRequestEntity()
    End Sub

    ''' <summary>
    ''' Hands the base class the bound FEntity instance, typed as the common request base.
    ''' </summary>
    Public Overrides ReadOnly Property Entity As RequestStructBase
        Get
            Return FEntity
        End Get
    End Property

    ''' <summary>
    ''' Constant request type reported to the base class for this module.
    ''' </summary>
    Public Overrides ReadOnly Property RequestType As Integer
        Get
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' Constant count of image tabs reported to the base class.
    ''' </summary>
    Public Overrides ReadOnly Property NoofImageTab As Integer
        Get
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' Every binding in both panels holds the object that was in this field when InitializeBindings
    ''' ran, so this instance must stay the one the panels edit.
    ''' </summary>
    Private FEntity As NomineeRequest = Nothing
    ''' <summary>
    ''' Keeps the minor-flag binding only so its Format handler can be attached before it is added.
    ''' After InitializeBindings it refers to the panel 2 binding, while the panel 1 binding stays
    ''' in its own control's DataBindings.
    ''' </summary>
    Private chkismino As Binding = Nothing

    ''' <summary>
    ''' The entity is created before the bindings because each Binding captures its data source
    ''' object when it is constructed.
    ''' </summary>
    Private Sub InitializeRequestEntity()

        FEntity = New NomineeRequest
        InitializeBindings()

    End Sub

    ''' <summary>
    ''' First decides whether the field applies to this panel's account type. The field applies for
    ''' a Trading panel when OnlyTrading is True, for a Dp panel when OnlyDP is True, or for any
    ''' panel when both flags are False. A field that does not apply returns True unchecked. For
    ''' example, with OnlyTrading True and a Dp panel, pblnret stays False and the method returns
    ''' True. A field that applies fails only when its EditValue is empty, in which case it also
    ''' moves to the tab and shows the message.
    ''' </summary>
    Private Function ValidateforSave(ByVal pobjControl As Object, ByVal pstrMsg As String, ByVal pAccountType As UCRequestModuleBase.AccountType, ByVal Pintrowindex As Integer) As Boolean
        Dim pblnret As Boolean = False
        If OnlyTrading = True AndAlso pAccountType = UCRequestModuleBase.AccountType.Trading Then
            pblnret = True
        ElseIf OnlyDP = True AndAlso pAccountType = UCRequestModuleBase.AccountType.Dp Then
            pblnret = True
        ElseIf OnlyTrading = False AndAlso OnlyDP = False Then
            pblnret = True
        End If
        If pblnret = True Then
            ' pobjControl is typed Object, so EditValue is read late-bound and converted to
            ' String. A Nothing or empty value fails the check.
            If String.IsNullOrEmpty(pobjControl.EditValue) = True Then
                ' Switches to the tab that hosts the panel so the tooltip points at a visible
                ' control. Index 0 is the demat panel and 1 is the trading panel, as passed by
                ' ValidateDatas.
                XtraTabControl1.SelectedTabPageIndex = Pintrowindex
                moCcmTooltip.ShowToolTip(pobjControl, pstrMsg, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            Else
                Return True
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Despite its name, maps the minor flag to the check box's Checked state: a value equal to 1
    ''' gives True and anything else gives False. No Parse handler is attached, so this mapping
    ''' applies only when the entity is shown and is not reversed when the check box writes back.
    ''' </summary>
    Private Sub DateValueformat(ByVal sender As Object, ByVal cevnt As System.Windows.Forms.ConvertEventArgs)
        cevnt.Value = IIf(cevnt.Value = 1, True, False)
    End Sub

    ''' <summary>
    ''' Binds the same entity members to both panels, so a value written through one panel is
    ''' written to the same property the other panel shows. Most controls bind EditValue. The minor
    ''' check box binds Checked through DateValueformat. Panel 1 also shows and binds the
    ''' holding-statement field, and panel 2 the authentication-mode field.
    ''' </summary>
    Private Sub InitializeBindings()
        Dim nomname As Binding = UcNomineeRequest1.ctxtNomName.DataBindings.Add("EditValue", FEntity, "CNOMINEEA1")
        Dim nompan As Binding = UcNomineeRequest1.ctxtNomPan.DataBindings.Add("EditValue", FEntity, "CNOMINEEPAN")
        Dim nomrelation As Binding = UcNomineeRequest1.ctxtNomRelation.DataBindings.Add("EditValue", FEntity, "CNOMINEERELATIONCODE")
        Dim nomdob As Binding = UcNomineeRequest1.dteNomDOB.DataBindings.Add("editvalue", FEntity, "DNOMINEEDOB")
        ' Built as a separate Binding rather than with DataBindings.Add so the Format handler is
        ' in place before the binding is attached and first formats the value.
        chkismino = New Binding("Checked", FEntity, "CNOMINEEMINORFLAG")
        AddHandler chkismino.Format, AddressOf DateValueformat
        UcNomineeRequest1.chkIsMinor.DataBindings.Add(chkismino)
        Dim nomadd1 As Binding = UcNomineeRequest1.ctxtNomAdd1.DataBindings.Add("EditValue", FEntity, "CNOMINEEA2")
        Dim nomadd2 As Binding = UcNomineeRequest1.ctxtNomAdd2.DataBindings.Add("EditValue", FEntity, "CNOMINEEA3")
        Dim nomadd3 As Binding = UcNomineeRequest1.ctxtNomAdd3.DataBindings.Add("EditValue", FEntity, "CNOMINEEA4")
        Dim nomcountry As Binding = UcNomineeRequest1.LocComboNominee.TxtEditCountry.DataBindings.Add("EditValue", FEntity, "CNOMINEECOUNTRY")
        Dim nomstate As Binding = UcNomineeRequest1.LocComboNominee.TxtEditState.DataBindings.Add("EditValue", FEntity, "CNOMINEESTATE")
        Dim nomcity As Binding = UcNomineeRequest1.LocComboNominee.TxtEditCity.DataBindings.Add("EditValue", FEntity, "CNOMINEECITY")
        Dim nompin As Binding = UcNomineeRequest1.ntxtNomPinCode.DataBindings.Add("EditValue", FEntity, "CNOMINEEPIN")
        Dim nomuid As Binding = UcNomineeRequest1.ntxtnomuid.DataBindings.Add("EditValue", FEntity, "CNOMINEEUID")
        Dim nomresno As Binding = UcNomineeRequest1.ntxtNomResNo.DataBindings.Add("EditValue", FEntity, "CNOMINEERESTELNO")
        Dim nomfax As Binding = UcNomineeRequest1.cTxtNomineeFax.DataBindings.Add("EditValue", FEntity, "CNOMINEEFAXNO")
        Dim nommob As Binding = UcNomineeRequest1.ntxtNomMobNo.DataBindings.Add("EditValue", FEntity, "CNOMINEEMOBNO")
        Dim nommail As Binding = UcNomineeRequest1.ctxtNomEmail.DataBindings.Add("EditValue", FEntity, "CNOMINEEEMAILADD")
        Dim nomprefix As Binding = UcNomineeRequest1.ctxtnomprefix.DataBindings.Add("EditValue", FEntity, "cnomprefix")
        Dim nomvid As Binding = UcNomineeRequest1.ctxtnomvid.DataBindings.Add("EditValue", FEntity, "cnomvid")
        Dim nomsharepersent As Binding = UcNomineeRequest1.ctxtnomsharepercent.DataBindings.Add("EditValue", FEntity, "cnomsharepercent")
        ' Makes the holding-statement row visible only on panel 1. Panel 2 shows the
        ' authentication-mode row instead.
        UcNomineeRequest1.lblholdingstmt.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        UcNomineeRequest1.LayoutCtrlHoldingstmt.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Dim nomdl As Binding = UcNomineeRequest1.ctxtnomdrivinglic.DataBindings.Add("EditValue", FEntity, "CNOMDRIVINGLIC")
        Dim nompassportno As Binding = UcNomineeRequest1.ntxtnompassportno.DataBindings.Add("EditValue", FEntity, "CNOMPASSPORTNO")

        ' Holding-statement flag, bound only on panel 1 to the cholding member.
        Dim nomdphldgstmtflag As Binding = UcNomineeRequest1.leNomStmtFlag.DataBindings.Add("editvalue", FEntity, "cholding")
        Dim Guarname As Binding = UcNomineeRequest1.ctxtGuarName.DataBindings.Add("EditValue", FEntity, "CGUARDIANA1")
        Dim Guardpan As Binding = UcNomineeRequest1.ctxtGuarPan.DataBindings.Add("EditValue", FEntity, "CGUARDIANPAN")
        Dim Guarrelation As Binding = UcNomineeRequest1.ctxtGuarRelation.DataBindings.Add("EditValue", FEntity, "CGUARDIANRELATIONCODE")
        Dim Guardob As Binding = UcNomineeRequest1.dteGuarDOB.DataBindings.Add("editvalue", FEntity, "DGUARDIANDOB")
        Dim Guaradd1 As Binding = UcNomineeRequest1.ctxtGuarAdd1.DataBindings.Add("EditValue", FEntity, "CGUARDIANA2")
        Dim Guaradd2 As Binding = UcNomineeRequest1.ctxtGuarAdd2.DataBindings.Add("EditValue", FEntity, "CGUARDIANA3")
        Dim Guaradd3 As Binding = UcNomineeRequest1.ctxtGuarAdd3.DataBindings.Add("EditValue", FEntity, "CGUARDIANA4")
        Dim Guarcountry As Binding = UcNomineeRequest1.LocComboGuardian.TxtEditCountry.DataBindings.Add("EditValue", FEntity, "CGUARDIANCOUNTRY")
        Dim Guarstate As Binding = UcNomineeRequest1.LocComboGuardian.TxtEditState.DataBindings.Add("EditValue", FEntity, "CGUARDIANSTATE")
        Dim Guarcity As Binding = UcNomineeRequest1.LocComboGuardian.TxtEditCity.DataBindings.Add("EditValue", FEntity, "CGUARDIANCITY")
        Dim Guarpin As Binding = UcNomineeRequest1.ntxtGuarPinCode.DataBindings.Add("EditValue", FEntity, "CGUARDIANPIN")
        Dim Guarres As Binding = UcNomineeRequest1.ntxtGuarResNo.DataBindings.Add("EditValue", FEntity, "CGUARDIANRESTELNO")
        Dim Guarfax As Binding = UcNomineeRequest1.ntxtGuarFaxNo.DataBindings.Add("EditValue", FEntity, "CGUARDIANFAXNO")
        Dim Guarmob As Binding = UcNomineeRequest1.ntxtGuarMobNo.DataBindings.Add("EditValue", FEntity, "CGUARDIANMOBNO")
        Dim Guaremail As Binding = UcNomineeRequest1.ctxtGuarEmail.DataBindings.Add("EditValue", FEntity, "CGUARDIANEMAILADD")
        Dim guarprefix As Binding = UcNomineeRequest1.ctxtguarprefix.DataBindings.Add("EditValue", FEntity, "cguarprefix")
        Dim guarUid As Binding = UcNomineeRequest1.ntxtGuarUID.DataBindings.Add("EditValue", FEntity, "CGUARDIANUID")

        Dim guarvid As Binding = UcNomineeRequest1.ctxtGuarVid.DataBindings.Add("EditValue", FEntity, "CGUARDIANUID")

        Dim guarsharepercent As Binding = UcNomineeRequest1.ctxtGuarsharepercent.DataBindings.Add("EditValue", FEntity, "cguarsharepercent")

        ' Panel 2 repeats the panel 1 bindings member for member, so both panels mirror one set of
        ' nominee and guardian values.
        Dim nomname2 As Binding = UcNomineeRequest2.ctxtNomName.DataBindings.Add("EditValue", FEntity, "CNOMINEEA1")
        Dim nompan2 As Binding = UcNomineeRequest2.ctxtNomPan.DataBindings.Add("EditValue", FEntity, "CNOMINEEPAN")
        Dim nomrelation2 As Binding = UcNomineeRequest2.ctxtNomRelation.DataBindings.Add("EditValue", FEntity, "CNOMINEERELATIONCODE")
        Dim nomdob2 As Binding = UcNomineeRequest2.dteNomDOB.DataBindings.Add("editvalue", FEntity, "DNOMINEEDOB")
        ' Reuses the field for a second Binding object. The earlier one was already added to panel
        ' 1's check box, so both check boxes remain bound to CNOMINEEMINORFLAG.
        chkismino = New Binding("Checked", FEntity, "CNOMINEEMINORFLAG")
        AddHandler chkismino.Format, AddressOf DateValueformat
        UcNomineeRequest2.chkIsMinor.DataBindings.Add(chkismino)
        Dim nomadd12 As Binding = UcNomineeRequest2.ctxtNomAdd1.DataBindings.Add("EditValue", FEntity, "CNOMINEEA2")
        Dim nomadd22 As Binding = UcNomineeRequest2.ctxtNomAdd2.DataBindings.Add("EditValue", FEntity, "CNOMINEEA3")
        Dim nomadd32 As Binding = UcNomineeRequest2.ctxtNomAdd3.DataBindings.Add("EditValue", FEntity, "CNOMINEEA4")
        Dim nomcountry2 As Binding = UcNomineeRequest2.LocComboNominee.TxtEditCountry.DataBindings.Add("EditValue", FEntity, "CNOMINEECOUNTRY")
        Dim nomstate2 As Binding = UcNomineeRequest2.LocComboNominee.TxtEditState.DataBindings.Add("EditValue", FEntity, "CNOMINEESTATE")
        Dim nomcity2 As Binding = UcNomineeRequest2.LocComboNominee.TxtEditCity.DataBindings.Add("EditValue", FEntity, "CNOMINEECITY")
        Dim nompin2 As Binding = UcNomineeRequest2.ntxtNomPinCode.DataBindings.Add("EditValue", FEntity, "CNOMINEEPIN")
        Dim nomresno2 As Binding = UcNomineeRequest2.ntxtNomResNo.DataBindings.Add("EditValue", FEntity, "CNOMINEERESTELNO")
        Dim nomfax2 As Binding = UcNomineeRequest2.cTxtNomineeFax.DataBindings.Add("EditValue", FEntity, "CNOMINEEFAXNO")
        Dim nommob2 As Binding = UcNomineeRequest2.ntxtNomMobNo.DataBindings.Add("EditValue", FEntity, "CNOMINEEMOBNO")
        Dim nommail2 As Binding = UcNomineeRequest2.ctxtNomEmail.DataBindings.Add("EditValue", FEntity, "CNOMINEEEMAILADD")
        Dim nomprefix2 As Binding = UcNomineeRequest2.ctxtnomprefix.DataBindings.Add("EditValue", FEntity, "cnomprefix")
        Dim nomuid2 As Binding = UcNomineeRequest2.ntxtnomuid.DataBindings.Add("EditValue", FEntity, "CNOMINEEUID")
        Dim nomvid2 As Binding = UcNomineeRequest2.ctxtnomvid.DataBindings.Add("EditValue", FEntity, "cnomvid")
        Dim nomsharepersent2 As Binding = UcNomineeRequest2.ctxtnomsharepercent.DataBindings.Add("EditValue", FEntity, "cnomsharepercent")
        UcNomineeRequest2.lblauthmode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        UcNomineeRequest2.LayoutCtrlAuthmode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        ' Authentication-mode flag, bound only on panel 2 to the cauthmode member.
        Dim nomauthflag As Binding = UcNomineeRequest2.leauthmode.DataBindings.Add("editvalue", FEntity, "cauthmode")
        Dim nomdl2 As Binding = UcNomineeRequest2.ctxtnomdrivinglic.DataBindings.Add("EditValue", FEntity, "CNOMDRIVINGLIC")
        Dim nompassportno2 As Binding = UcNomineeRequest2.ntxtnompassportno.DataBindings.Add("EditValue", FEntity, "CNOMPASSPORTNO")
        Dim Guarname2 As Binding = UcNomineeRequest2.ctxtGuarName.DataBindings.Add("EditValue", FEntity, "CGUARDIANA1")
        Dim Guardpan2 As Binding = UcNomineeRequest2.ctxtGuarPan.DataBindings.Add("EditValue", FEntity, "CGUARDIANPAN")
        Dim Guarrelationg2 As Binding = UcNomineeRequest2.ctxtGuarRelation.DataBindings.Add("EditValue", FEntity, "CGUARDIANRELATIONCODE")
        Dim Guardob2 As Binding = UcNomineeRequest2.dteGuarDOB.DataBindings.Add("editvalue", FEntity, "DGUARDIANDOB")
        Dim Guaradd12 As Binding = UcNomineeRequest2.ctxtGuarAdd1.DataBindings.Add("EditValue", FEntity, "CGUARDIANA2")
        Dim Guaradd22 As Binding = UcNomineeRequest2.ctxtGuarAdd2.DataBindings.Add("EditValue", FEntity, "CGUARDIANA3")
        Dim Guaradd32 As Binding = UcNomineeRequest2.ctxtGuarAdd3.DataBindings.Add("EditValue", FEntity, "CGUARDIANA4")
        Dim Guarcountry2 As Binding = UcNomineeRequest2.LocComboGuardian.TxtEditCountry.DataBindings.Add("EditValue", FEntity, "CGUARDIANCOUNTRY")
        Dim Guarstate2 As Binding = UcNomineeRequest2.LocComboGuardian.TxtEditState.DataBindings.Add("EditValue", FEntity, "CGUARDIANSTATE")
        Dim Guarcity2 As Binding = UcNomineeRequest2.LocComboGuardian.TxtEditCity.DataBindings.Add("EditValue", FEntity, "CGUARDIANCITY")
        Dim Guarpin2 As Binding = UcNomineeRequest2.ntxtGuarPinCode.DataBindings.Add("EditValue", FEntity, "CGUARDIANPIN")
        Dim Guarres2 As Binding = UcNomineeRequest2.ntxtGuarResNo.DataBindings.Add("EditValue", FEntity, "CGUARDIANRESTELNO")
        Dim Guarfax2 As Binding = UcNomineeRequest2.ntxtGuarFaxNo.DataBindings.Add("EditValue", FEntity, "CGUARDIANFAXNO")
        Dim Guarmob2 As Binding = UcNomineeRequest2.ntxtGuarMobNo.DataBindings.Add("EditValue", FEntity, "CGUARDIANMOBNO")
        Dim Guaremail2 As Binding = UcNomineeRequest2.ctxtGuarEmail.DataBindings.Add("EditValue", FEntity, "CGUARDIANEMAILADD")
        Dim guarprefix2 As Binding = UcNomineeRequest2.ctxtguarprefix.DataBindings.Add("EditValue", FEntity, "cguarprefix")
        Dim guarUid2 As Binding = UcNomineeRequest2.ntxtGuarUID.DataBindings.Add("EditValue", FEntity, "CGUARDIANUID")
        Dim guarvid2 As Binding = UcNomineeRequest2.ctxtGuarVid.DataBindings.Add("EditValue", FEntity, "CGUARDIANUID")
        Dim guarsharepercent2 As Binding = UcNomineeRequest2.ctxtGuarsharepercent.DataBindings.Add("EditValue", FEntity, "cguarsharepercent")
    End Sub

    ''' <summary>
    ''' Checks panel 1 on tab 0 when dpnom is "Y" and panel 2 on tab 1 when nom is "Y". Each panel
    ''' requires nominee name, relation, address line one, country, state, city and pincode, in that
    ''' order. When the minor box is ticked, it also requires guardian name, PAN, relation, an age
    ''' of at least 18, and then guardian address, country, state, city and pincode. The first
    ''' failure returns False, so only one message shows at a time.
    ''' </summary>
    Private Function ValidateDatas() As Boolean
        ' Option Compare Text makes the "Y" comparisons on the flags case-insensitive, so a loaded
        ' "y" also triggers validation.
        If dpnom = "Y" Then
            If ValidateforSave(UcNomineeRequest1.ctxtNomName, "Please enter nominee name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            If ValidateforSave(UcNomineeRequest1.ctxtNomRelation, "Please enter nominee relation code.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            If ValidateforSave(UcNomineeRequest1.ctxtNomAdd1, "Please enter nominee address line one.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            If ValidateforSave(UcNomineeRequest1.LocComboNominee.TxtEditCountry, "Please enter nominee country name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            If ValidateforSave(UcNomineeRequest1.LocComboNominee.TxtEditState, "Please enter nominee state name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            If ValidateforSave(UcNomineeRequest1.LocComboNominee.TxtEditCity, "Please enter nominee city name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            If ValidateforSave(UcNomineeRequest1.ntxtNomPinCode, "Please enter nominee pincode.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            ' Uses the check box state on screen, not the entity value, to decide whether guardian
            ' details are required.
            If UcNomineeRequest1.chkIsMinor.Checked = True Then
                If ValidateforSave(UcNomineeRequest1.ctxtGuarName, "Please enter nominee guardian name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
                If ValidateforSave(UcNomineeRequest1.ctxtGuarPan, "Please enter nominee guardian PAN.", UcNomineeRequest1.AccountType, 0) = False Then Return False
                If ValidateforSave(UcNomineeRequest1.ctxtGuarRelation, "Please enter guardian relation code.", UcNomineeRequest1.AccountType, 0) = False Then Return False
                ' DateDiff with DateInterval.Month counts calendar month boundaries, so one month
                ' is taken off when today's day is before the birth day. For example, a birth date
                ' of 25 Mar 2006 checked on 2 Mar 2024 gives 215 months, which floors to 17 and is
                ' rejected. Results from 204 to 215 months floor to 17 and are rejected.
                Dim tot_yr As Double = Math.Floor((DateDiff(DateInterval.Month, UcNomineeRequest1.dteGuarDOB.EditValue, Now) - If(Now.Day < CDate(UcNomineeRequest1.dteGuarDOB.EditValue).Day, 1, 0)) / 12)
                ' The age check calls ShowToolTip directly instead of going through
                ' ValidateforSave. It therefore runs whatever OnlyTrading and OnlyDP are set to,
                ' and it does not switch tabs. It runs before the guardian address checks, so an
                ' underage date is reported first.
                If tot_yr < 18 Then
                    moCcmTooltip.ShowToolTip(UcNomineeRequest1.dteGuarDOB, "Enter Age Above 18 Years", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
                    Return False
                End If
                If ValidateforSave(UcNomineeRequest1.ctxtGuarAdd1, "Please enter nominee guardian address line one.", UcNomineeRequest1.AccountType, 0) = False Then Return False
                If ValidateforSave(UcNomineeRequest1.LocComboGuardian.TxtEditCountry, "Please enter nominee guardian country name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
                If ValidateforSave(UcNomineeRequest1.LocComboGuardian.TxtEditState, "Please enter nominee guardian state name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
                If ValidateforSave(UcNomineeRequest1.LocComboGuardian.TxtEditCity, "Please enter nominee guardian city name.", UcNomineeRequest1.AccountType, 0) = False Then Return False
                If ValidateforSave(UcNomineeRequest1.ntxtGuarPinCode, "Please enter nominee guardian pincode.", UcNomineeRequest1.AccountType, 0) = False Then Return False
            End If
        End If
        ' Same sequence as the demat block, applied to panel 2 with tab index 1. Both blocks can
        ' run in one call when both flags are "Y", and panel 1 is checked first.
        If nom = "Y" Then
            If ValidateforSave(UcNomineeRequest2.ctxtNomName, "Please enter nominee name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            If ValidateforSave(UcNomineeRequest2.ctxtNomRelation, "Please enter nominee relation code.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            If ValidateforSave(UcNomineeRequest2.ctxtNomAdd1, "Please enter nominee address line one.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            If ValidateforSave(UcNomineeRequest2.LocComboNominee.TxtEditCountry, "Please enter nominee country name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            If ValidateforSave(UcNomineeRequest2.LocComboNominee.TxtEditState, "Please enter nominee state name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            If ValidateforSave(UcNomineeRequest2.LocComboNominee.TxtEditCity, "Please enter nominee city name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            If ValidateforSave(UcNomineeRequest2.ntxtNomPinCode, "Please enter nominee pincode.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            If UcNomineeRequest2.chkIsMinor.Checked = True Then
                If ValidateforSave(UcNomineeRequest2.ctxtGuarName, "Please enter nominee guardian name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
                If ValidateforSave(UcNomineeRequest2.ctxtGuarPan, "Please enter nominee guardian PAN.", UcNomineeRequest2.AccountType, 1) = False Then Return False
                If ValidateforSave(UcNomineeRequest2.ctxtGuarRelation, "Please enter guardian relation code.", UcNomineeRequest2.AccountType, 1) = False Then Return False
                ' Same month-based age rule as the demat tab. 216 completed months or more passes,
                ' counting a month only once its day has been reached.
                Dim tot_yr As Double = Math.Floor((DateDiff(DateInterval.Month, UcNomineeRequest2.dteGuarDOB.EditValue, Now) - If(Now.Day < CDate(UcNomineeRequest2.dteGuarDOB.EditValue).Day, 1, 0)) / 12)
                If tot_yr < 18 Then
                    moCcmTooltip.ShowToolTip(UcNomineeRequest2.dteGuarDOB, "Enter Age Above 18 Years", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
                    Return False
                End If
                If ValidateforSave(UcNomineeRequest2.ctxtGuarAdd1, "Please enter nominee guardian address line one.", UcNomineeRequest2.AccountType, 1) = False Then Return False
                If ValidateforSave(UcNomineeRequest2.LocComboGuardian.TxtEditCountry, "Please enter nominee guardian country name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
                If ValidateforSave(UcNomineeRequest2.LocComboGuardian.TxtEditState, "Please enter nominee guardian state name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
                If ValidateforSave(UcNomineeRequest2.LocComboGuardian.TxtEditCity, "Please enter nominee guardian city name.", UcNomineeRequest2.AccountType, 1) = False Then Return False
                If ValidateforSave(UcNomineeRequest2.ntxtGuarPinCode, "Please enter nominee guardian pincode.", UcNomineeRequest2.AccountType, 1) = False Then Return False
            End If
        End If

        Return True
    End Function

#Region "IDataoperations"

    ''' <summary>
    ''' Joins nomineerequest rows to admintrackview on transaction and firm numbers. It filters by
    ''' the current common client, view, transaction and firm numbers, and keeps only request rows
    ''' whose Xcommclientno is 0. queryType is not used.
    ''' </summary>
    Public Function GetDisplayQuery(Optional ByVal queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery
        Dim strQuery As String = String.Empty
        strQuery = "select c.*,a.xviewno from nomineerequest c,admintrackview a " & _
                    "where a.xtransno = c.xtransno and a.xfirmno = c.xfirmno and a.xcommclientno=" & FrmDalvezoPCR.CurrentCommonClientNumber & _
                    " and a.xviewno=" & FViewNumber & " and A.XTRANSNO=" & FrmDalvezoPCR.CurrentTransNumber & " and A.XFIRMNO= " & FrmDalvezoPCR.CurrentFirmNumber & " and C.Xcommclientno=0 "
        ' When audit logging is on, a Union All branch keyed on a fresh random number is appended.
        ' The combined text is logged in readable form and then replaced by its encrypted form,
        ' which is what LoadRequestData sends to oDb.GetDataTable.
        If gblnAuditLog = 1 Then
            ' The random value is kept in the shared gstrRandom and also embedded as a quoted
            ' literal in the second branch.
            gstrRandom = Rnd()
            strQuery = strQuery & " Union All select c.*,a.xviewno from nomineerequest c,admintrackview a " & _
                    "where c.xrandomno= '" & gstrRandom & "'"
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.CPCRLOG, "Ucnomineetradingdp " & strQuery)
            strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
        End If
        Return strQuery
    End Function

    ''' <summary>
    ''' Passes a fixed query prefix, ending in an open xtransno comparison, to the shared
    ''' GetDocImgQueryCommon helper and returns its result unchanged.
    ''' </summary>
    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        Return GetDocImgQueryCommon("select * from ximtrxclodtraccp51 where xtransno = ")
    End Function
    ''' <summary>
    ''' Demat nominee flag, written by LoadRequestData and read by ValidateDatas to decide whether
    ''' panel 1 is checked.
    ''' </summary>
    Public dpnom As Char = ""
    ''' <summary>
    ''' Trading nominee flag, written by LoadRequestData and read by ValidateDatas to decide whether
    ''' panel 2 is checked.
    ''' </summary>
    Public nom As Char = ""
    ''' <summary>
    ''' Clears both flags first, so a load that finds no row leaves neither panel subject to
    ''' validation. With zero rows it returns True and leaves FEntity as it was. Otherwise it fills
    ''' the entity from the table, reads the flags from the first row, copies them into the session
    ''' row context and returns bln's default of False.
    ''' </summary>
    Public Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData
        dpnom = ""
        nom = ""
        Dim bln As Boolean
        ' The same gblnAuditLog that decides in GetDisplayQuery whether the query is encrypted is
        ' passed to the data layer with it.
        Dim odt As DataTable = oDb.GetDataTable(GetDisplayQuery(), gblnAuditLog)
        If odt.Rows.Count = 0 Then
            bln = True
            Return bln
        End If
        FEntity.AssignValue(Of NomineeRequest)(odt, FEntity)
        ' DBNull.ToString gives an empty string, so a null column leaves the flag unequal to "Y".
        ' Assigning the trimmed string to a Char keeps only its first character.
        dpnom = odt.Rows(0).Item("CDPNOMINEEFLAG").ToString.Trim
        nom = odt.Rows(0).Item("cnomineeflag").ToString.Trim
        ' Mirrors both flags into the session's current client request row context after they are
        ' read.
        ClientRequestSession.DoClientRequestDetails.RowContext.CDPNOMINEEFLAG = dpnom
        ClientRequestSession.DoClientRequestDetails.RowContext.CNOMINEEFLAG = nom
        ' The table is released once the entity and flags have been filled, since nothing else
        ' here keeps a reference to it.
        odt.Dispose()
        odt = Nothing
        Return bln
    End Function

    ''' <summary>
    ''' The save check is exactly ValidateDatas, so its result depends on the flags set by the last
    ''' LoadRequestData call and on the current panel contents.
    ''' </summary>
    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        Return ValidateDatas()
    End Function

#End Region

End Class
