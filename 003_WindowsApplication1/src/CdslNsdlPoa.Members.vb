' The CDSL and NSDL charges, holiday, POA and pledgee screens: what
' their built pieces name and no file declares.

' The designers' field pieces declare events of another program, which nothing raises or handles; their
' delegates, as that program's events took no arguments.
Partial Public Class frmCDSLCharges
    Private Delegate Sub NewRecordEventHandler()
    Private Delegate Sub EditRecordEventHandler()
    Private Delegate Sub DeleteRecordEventHandler()
    Private Delegate Sub SaveRecordEventHandler()
    Private Delegate Sub CancelRecordEventHandler()
    Private Delegate Sub SearchRecordEventHandler()
End Class

Partial Public Class frmHolidayMaster
    Private Delegate Sub HolidayEvent1Handler()
    Private Delegate Sub HolidayEvent2Handler()
    Private Delegate Sub HolidayEvent3Handler()
    Private Delegate Sub HolidayEvent4Handler()
    Private Delegate Sub HolidayEvent5Handler()
End Class

Partial Public Class frmldNbfcPoaslipbook
    Private Delegate Sub FormNotice1Handler()
    Private Delegate Sub FormNotice2Handler()
    Private Delegate Sub FormNotice3Handler()
End Class

Partial Public Class frmNsdlPoaMap
    Private Delegate Sub FormEventHandler1()
    Private Delegate Sub FormEventHandler2()
    Private Delegate Sub FormEventHandler3()
    Private Delegate Sub FormEventHandler4()
End Class

' The NSDL charges screen: FrmNSDLCharges.vb (its fields and constructor) with its designer; its code pieces are
' other programs' (see the .vbproj). Its menu item, as the CDSL charges screen gives its own.
Partial Public Class FrmNSDLCharges
    Public Shadows ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnunsdlcharges
        End Get
    End Property
End Class

Partial Public Class FrmNSDLCharges
    ' The other program's enumeration its status field is read from, with the one value it names.
    Private Enum Common
        <System.ComponentModel.Description("BOOK DATE")> BOOK_DATE
    End Enum
End Class

Friend Module CdslNsdlPoaExtensions
    ''' <summary>An enumeration value's description (its Description attribute, else its name), as the NSDL charges' status field reads it.</summary>
    <System.Runtime.CompilerServices.Extension()>
    Friend Function EnumDescriptionLookup(ByVal poFunctions As LDcommonFunctions, ByVal poValue As [Enum]) As String
        Dim loField = poValue.GetType().GetField(poValue.ToString())
        Dim loDescription = CType(Attribute.GetCustomAttribute(loField, GetType(System.ComponentModel.DescriptionAttribute)), System.ComponentModel.DescriptionAttribute)
        Return If(loDescription Is Nothing, poValue.ToString(), loDescription.Description)
    End Function
End Module

' The POA category master (FrmLdPoaCategory.2.vb) reads the menu bar's common functions and navigator by their own
' names.
Partial Public Class FrmLdPOACategory
    Private ReadOnly Property moLdcommFunc As LDcommonFunctions
        Get
            Return mnuBarAutomate.moLdcommFunc
        End Get
    End Property
    Private ReadOnly Property DNFillDisplay As DevExpress.XtraEditors.DataNavigator
        Get
            Return mnuBarAutomate.DNFillDisplay
        End Get
    End Property
End Class

' The NBFC POA slip book's save calls the procedure without saying where it is called from: as the screens' saves
' do, from a screen (1).
Partial Public Class frmldNbfcPoaslipbook
    Private Function LD_ExecProcedure(ByVal pcName As String, ByVal paParameters As ArrayList, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String) As Object
        Return ModDataCall.LD_ExecProcedure(pcName, paParameters, pcUser, pcPassword, pcDataString, 1)
    End Function
End Class
