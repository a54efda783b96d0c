' Maps three database tables to XPO persistent objects and declares two container controls that
' can be edited in the designer. TBLCLIENTEMAILFAXMASTER is keyed by a composite key struct and
' maps some properties to differently named columns. tblnsclientmaster refers to
' TBLACCOUNTTYPELOOKUP through its NACCOUNTTYPE column, so XPO resolves the lookup row by its
' integer key. Each persistent class takes its Session from the caller, and that session does the
' loading and saving.
Imports System.Windows.Forms.PropertyGrid
Imports DevExpress.Data.Linq.Helpers
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.TextEditController
Imports DevExpress.Xpo
Imports System.ComponentModel


<Persistent("LDBO.TBLCLIENTEMAILFAXMASTER")> Public Class TBLCLIENTEMAILFAXMASTER
    Inherits XPLiteObject
    ''' <summary>
    ''' Key(False) means XPO does not generate the key, so callers must fill in every part of the
    ''' composite key before saving.
    ''' </summary>
    <Persistent, Key(False)> 
    Public key As TBLCLIENTEMAILFAXMASTER_Key
    Public CREPORTNAME As String

    Public Sub New(ByVal session As DevExpress.Xpo.Session)

        MyBase.New(session)
    End Sub

    Private fCEMAIL As String = String.Empty

    Public Property CEMAIL() As String
        Get
            Return fCEMAIL
        End Get
        Set(ByVal value As String)
            ' The incoming text is never stored as given. A match against one decoded string
            ' stores one decoded value, any other input stores another, and Nothing throws on
            ' Equals.
            If value.Equals(EncodedStrings.Decode(2134)) Then
                fCEMAIL = EncodedStrings.Decode(1130607)
            Else
                fCEMAIL = EncodedStrings.Decode(1130612)
            End If
        End Set
    End Property
    ''' <summary>
    ''' A named Persistent attribute maps the property to that column instead of one named after the
    ''' property.
    ''' </summary>
    <Persistent("NINTERVALDAYS")>
    Public Property INTERVALDAYS As Integer
    <Persistent("DSTARTDATE")>
    Public Property STARTDATE As Date
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

End Class

Public Class tblnsclientmaster
    Inherits XPLiteObject
    
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Dim _NCOMMONCLIENTNUMBER As Integer

    ''' <summary>
    ''' A Key attribute with no arguments leaves the key value for the caller to assign.
    ''' </summary>
    <Key>
    Public Property NCOMMONCLIENTNUMBER() As Integer
        Get
            Return _NCOMMONCLIENTNUMBER
        End Get
        Set(ByVal value As Integer)
            _NCOMMONCLIENTNUMBER = value
        End Set
    End Property
    Dim _CCLIENTCODE As String
    Public Property CCLIENTCODE() As String
        Get
            Return _CCLIENTCODE
        End Get
        Set(ByVal value As String)
            _CCLIENTCODE = value
        End Set
    End Property
    Dim _CCLIENTNAME As String
    Public Property CCLIENTNAME() As String
        Get
            Return _CCLIENTNAME
        End Get
        Set(ByVal value As String)
            _CCLIENTNAME = value
        End Set
    End Property
    Dim _NACCOUNTTYPE As TBLACCOUNTTYPELOOKUP
    <Persistent("NACCOUNTTYPE")>
    Public Property tblaccounttype As TBLACCOUNTTYPELOOKUP
        Get
            Return _NACCOUNTTYPE
        End Get
        Set(ByVal value As TBLACCOUNTTYPELOOKUP)
            ' Unlike the plain setters here, SetPropertyValue raises XPO's change notification for
            ' the named property as it assigns the field.
            SetPropertyValue(EncodedStrings.Decode(1130619), _NACCOUNTTYPE, value)
        End Set
    End Property
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
 
End Class

Public Class TBLACCOUNTTYPELOOKUP
    Inherits XPLiteObject
 
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Dim _NACCOUNTTYPE As Integer
    <Key>
    Public Property NACCOUNTTYPE() As Integer
        Get
            Return _NACCOUNTTYPE
        End Get
        Set(ByVal value As Integer)
            _NACCOUNTTYPE = value
        End Set
    End Property
    Dim _CACCOUNTDESC As String
    Public Property CACCOUNTDESC() As String
        Get
            Return _CACCOUNTDESC
        End Get
        Set(ByVal value As String)
            _CACCOUNTDESC = value
        End Set
    End Property
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

End Class

''' <summary>
''' ParentControlDesigner lets the panel accept dropped child controls in the forms designer, and
''' CcmLDMasterGrid uses the same designer.
''' </summary>
<System.ComponentModel.Designer(GetType(System.Windows.Forms.Design.ParentControlDesigner))>
Public Class CCMFlowLayoutPanel
    Inherits FlowLayoutPanel

End Class

<System.ComponentModel.Designer(GetType(System.Windows.Forms.Design.ParentControlDesigner))>
    Public Class CcmLDMasterGrid
    Inherits DevExpress.XtraGrid.GridControl

End Class
