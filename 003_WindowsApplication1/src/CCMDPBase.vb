''' <summary>
''' Holds the state that CCMDP works on: the active depository (LD by default), the navigation
''' control, and the list of DpDetail entries for the depositories shown. Each third-party property
''' reads the global gCCMSetup on every access. A property counts as set when its flag, trimmed and
''' uppercased, equals "Y", so " y " gives True.
''' </summary>
Public Class CCMDPBase
    Public FormInstance As Object = Nothing
    Public CurrentDepository As Depository = Depository.LD
    Public NavCtrl As DevExpress.XtraNavBar.NavBarControl = Nothing
    Public DepositoryShown As New List(Of DpDetail)
    Public Enum Depository
        LD = 5
        CDSL = 7
        NSDL = 9
    End Enum
    Public Class DpDetail
        ''' <summary>
        ''' Fields that a constructor doesn't take stay Nothing, so a DpDetail built from the type
        ''' alone has no form and no text.
        ''' </summary>
        Sub New(ByVal pDpType As Depository, ByVal pDpForm As Object, ByVal pFormText As String)
            DpType = pDpType
            DpForm = pDpForm
            DpFormText = pFormText
        End Sub
        Sub New(ByVal pDpType As Depository, ByVal pFormText As String)
            DpType = pDpType
            DpFormText = pFormText
        End Sub
        Sub New(ByVal pDpType As Depository, ByVal pDpForm As Object)
            DpType = pDpType
            DpForm = pDpForm
        End Sub
        Sub New(ByVal pDpType As Depository)
            DpType = pDpType
        End Sub
        Public DpType As Depository
        Public DpForm As Object
        Public DpFormText As String
    End Class
    Public ReadOnly Property IsLDThirdParty As Boolean
        Get
            Return gCCMSetup.LDCCMSETUP.LDTHIRDPARTY.Trim.ToUpper.Equals("Y")
        End Get
    End Property
    Public ReadOnly Property IsCDSLThirdParty As Boolean
        Get
            Return gCCMSetup.CDSLCCMSETUP.CDSLTHIRDPARTY.Trim.ToUpper.Equals("Y")
        End Get
    End Property
    Public ReadOnly Property IsNSDLThirdParty As Boolean
        Get
            Return gCCMSetup.NSDLCCMSETUP.NSDLTHIRDPARTY.Trim.ToUpper.Equals("Y")
        End Get
    End Property

End Class
