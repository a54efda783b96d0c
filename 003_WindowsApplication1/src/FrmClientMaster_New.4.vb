' Adds to the partial form class one public Boolean property and eight private events, each typed
' by its own handler delegate, so the form's other members can raise and subscribe to them.
Imports DevExpress.XtraBars
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports CCMService.Authentication
Imports System.Web.Script.Serialization
Imports System.Text.Json
Imports System.Net.Http
Imports DevExpress.XtraBars.Ribbon
Imports System.Security.Policy
Imports System.Drawing

Partial Public Class FrmClientMaster_New
    Inherits XtraForm
    Implements IMenuDetails

#Region "Event"
    ''' <summary>
    ''' Auto-implemented, so it reads False until a caller sets it, and setting it raises nothing.
    ''' </summary>
    Public Property pCalledFromClientverifySTCI As Boolean
    ''' <summary>
    ''' Being Private, these events can be raised and handled only from code inside this class.
    ''' </summary>
    Private Event evntValidClientIdentity As evntValidClientIdentityEventHandler
    Private Event EvntPrintLienNotice As EvntPrintLienNoticeEventHandler
    Private Event EvntVerifySTCC As EvntVerifySTCCEventHandler
    Private Event EvntVerifySTCI As EvntVerifySTCIEventHandler
    Private Event evntverifyMVF As evntverifyMVFEventHandler
    Private Event evntVerifySTP As evntVerifySTPEventHandler
    Private Event evntVerifyBP As evntVerifyBPEventHandler
    Private Event evntVerifyLLP As evntVerifyLLPEventHandler
#End Region

End Class
