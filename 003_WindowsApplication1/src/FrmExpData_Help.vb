' Maps each export type in InfoType to a set of form and control name strings and stores them in
' the Shared fields of ControlInfo. Because those fields are Shared, there is one copy for the
' whole process: SetControlInfo must run before the names are read, and each call replaces what
' the previous call stored. The two helper classes only hold private string fields.
Imports System.Windows.Forms

''' <summary>
''' Each field holds a string that spells its own name in mixed case; for example, USECOMPTYPE holds
''' "UseCompType".
''' </summary>
Public Class NSDLCompany_Help
    Private USECOMPTYPE As String = "UseCompType"
    Private USEREFNO As String = "UseRefno"
    Private USESHORTNAME As String = "UseShrtnm"
    Private USEDPCODE As String = "UseDPcode"
    Private USEDPID As String = "UseDPID"
    Private USEORGCODE As String = "UseOrgcode"
    Private USEUserDefinedCode As String = "UseUserDefinedCode"
    Private USEUserDefinedCode2 As String = "UseUserDefinedCode2"
    Private USEUserDefinedCode3 As String = "UseUserDefinedCode3"
    Private USEUserDefinedCode4 As String = "UseUserDefinedCode4"
    Private USECOMPNAME As String = "UseCompname"
    Private USECIN As String = "UseCIN"
    Private USECAPITAL As String = "UseCapital"
    Private USERBINo As String = "UseRBINo"
    Private USEISINNo As String = "UseISINNo"
    Private USESEBI As String = "UseSEBI"
End Class
''' <summary>
''' Unlike the class above, every field's value matches its name exactly, casing included.
''' </summary>
Public Class NSDLFamily_Help
    Private UseCompTypeFully As String = "UseCompTypeFully"
    Private UseCompFamilycode As String = "UseCompFamilycode"
    Private UseFamilyGrpInfo As String = "UseFamilyGrpInfo"
    Private UseNoOfFile As String = "UseNoOfFile"
    Private UseRefno As String = "UseRefno"
    Private UseShrtnm As String = "UseShrtnm"
    Private UseDPcode As String = "UseDPcode"
    Private UseDPID As String = "UseDPID"
    Private UseOrgcode As String = "UseOrgcode"
    Private UseDate As String = "UseDate"
    Private UseTime As String = "UseTime"
End Class
Public Class FrmExpData_Help
    ''' <summary>
    ''' Members take implicit values 0 through 6 in declaration order, so inserting a member shifts
    ''' the numbers of every member after it.
    ''' </summary>
    Public Enum InfoType
        BODetailsforCDSLFrontOffice
        AsianCERCExportFile
        BODetailsforNSDLFrontOffice
        ExportPOA
        ExportPOADetForNSDLFront
        KRADetailsFileExport
        KRADetailsFileExportinNSDLFormat
    End Enum
    ''' <summary>
    ''' Visual Basic requires a structure to have at least one instance member, which the reserved
    ''' field supplies. All data sits in the Shared fields, so no instance is needed to read it.
    ''' </summary>
    Public Structure ControlInfo
        Private reserved As Byte
        ''' <summary>
        ''' All six fields start as empty strings, so a read before any SetControlInfo call gets
        ''' empty names. An empty string also means the chosen type has no such control.
        ''' </summary>
        Public Shared frmexpdata As String = String.Empty
        Public Shared ledpcode As String = String.Empty
        Public Shared ddpDateFrom As String = String.Empty
        Public Shared ddpDateTo As String = String.Empty
        Public Shared dtKRAappdt As String = String.Empty
        Public Shared leucccategory As String = String.Empty
    End Structure
    ''' <summary>
    ''' Every case assigns all six fields, so nothing from an earlier call survives a matching
    ''' value. A value outside the enum matches no case and leaves the earlier names in place. For
    ''' example, KRADetailsFileExport followed by ExportPOA leaves all six fields empty.
    ''' </summary>
    Public Shared Sub SetControlInfo(ByVal pInfoType As InfoType)
        Select Case pInfoType
            Case InfoType.BODetailsforCDSLFrontOffice
                ControlInfo.frmexpdata = "frmExtDataCDSL1"
                ControlInfo.ledpcode = "DpCodeLookupEdit"
                ControlInfo.ddpDateFrom = ""
                ControlInfo.ddpDateTo = ""
                ControlInfo.dtKRAappdt = ""
                ControlInfo.leucccategory = ""
            Case InfoType.AsianCERCExportFile
                ControlInfo.frmexpdata = "frmExportData1"
                ControlInfo.ledpcode = ""
                ControlInfo.ddpDateFrom = "dtpDateF"
                ControlInfo.ddpDateTo = "dtpDateT"
                ControlInfo.dtKRAappdt = ""
                ControlInfo.leucccategory = ""
            Case InfoType.BODetailsforNSDLFrontOffice
                ControlInfo.frmexpdata = "frmExtDataNSDLHO"
                ControlInfo.ledpcode = ""
                ControlInfo.ddpDateFrom = ""
                ControlInfo.ddpDateTo = ""
                ControlInfo.dtKRAappdt = ""
                ControlInfo.leucccategory = ""
            Case InfoType.ExportPOA
                ControlInfo.frmexpdata = ""
                ControlInfo.ledpcode = ""
                ControlInfo.ddpDateFrom = ""
                ControlInfo.ddpDateTo = ""
                ControlInfo.dtKRAappdt = ""
                ControlInfo.leucccategory = ""
            Case InfoType.ExportPOADetForNSDLFront
                ControlInfo.frmexpdata = "frmExportDataNSDL"
                ControlInfo.ledpcode = "luDpCode"
                ControlInfo.ddpDateFrom = "dtpDateF"
                ControlInfo.ddpDateTo = "dtpDateT"
                ControlInfo.dtKRAappdt = ""
                ControlInfo.leucccategory = ""
            Case InfoType.KRADetailsFileExport
                ControlInfo.frmexpdata = "frmExportKRADetailsFile1"
                ControlInfo.ledpcode = "luDpCode"
                ControlInfo.ddpDateFrom = "dtpDateF"
                ControlInfo.ddpDateTo = "dtpDateT"
                ' The two KRA cases are the only ones that fill all six fields. They assign
                ' leucccategory and dtKRAappdt in a different order, but to the same values.
                ControlInfo.leucccategory = "lueKRAExportType"
                ControlInfo.dtKRAappdt = "dtKRAappdt"
            Case InfoType.KRADetailsFileExportinNSDLFormat
                ControlInfo.frmexpdata = "FrmKRADetailsExportinNSDLFormat"
                ControlInfo.ledpcode = "luDpCode"
                ControlInfo.ddpDateFrom = "dtpDateF"
                ControlInfo.ddpDateTo = "dtpDateT"
                ControlInfo.dtKRAappdt = "dtKRAappdt"
                ControlInfo.leucccategory = "lueKRAExportType"
        End Select
    End Sub
End Class
