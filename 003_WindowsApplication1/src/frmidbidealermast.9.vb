' Adds two private fields to the partial form class, and string comparisons in this file ignore
' case.
Option Compare Text
Imports WindowsApplication1.clsConDB
Imports WindowsApplication1.clsConMSSQL
Imports Microsoft.Win32
Partial Public Class frmidbidealermast
#Region "Variables"
    Private mCucat As String
#End Region

#Region "Form Events"

    Private IsExiting As Boolean
#End Region

End Class
