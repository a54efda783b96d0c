' Holds a company code and its disclaimer text for XML serialisation, with the root element named
' DisclaimerFile and no nil marker written for a null root.
Imports System.Xml.Serialization

<XmlRoot("DisclaimerFile", IsNullable:=False)> _
Public Class DisclaimerFile
    Private _CompanyCode As String
    Private _Disclaimer As String

    Public Property CompanyCode() As String
        Get
            Return Me._CompanyCode
        End Get
        Set(ByVal Value As String)
            Me._CompanyCode = Value
        End Set
    End Property

    Public Property Disclaimer() As String
        Get
            Return Me._Disclaimer
        End Get
        Set(ByVal Value As String)
            Me._Disclaimer = Value
        End Set
    End Property

End Class
