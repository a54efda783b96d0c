' An XML-serialisable pair: a company code and its disclaimer text.
Imports System.Xml.Serialization


<XmlRoot("DisclaimerFile", IsNullable:=False)> _
Public Class DisclaimerFile
    Public Property CompanyCode() As String
    Public Property Disclaimer() As String
End Class
