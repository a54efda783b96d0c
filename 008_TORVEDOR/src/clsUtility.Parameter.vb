' The requests of a parameter group by index, which the Company Parameter screen (003, frmParameter) asks for:
' index 1 of the group PARAMETER is the company's parameter row. The group's other requests (the company's
' branches, firms, JV account and document folders, the PDF password list, the sub-broker settings) name tables
' that no file holds, so they have none ("").
Partial Public Class clsUtility
    Public Shared Function getParameter(ByVal pcGroup As String, ByVal pnIndex As Integer, ByVal pcValue1 As String, ByVal pcValue2 As String, ByVal pcConnection As Object) As String
        If pcGroup = "PARAMETER" AndAlso pnIndex = 1 Then Return "SELECT * FROM tblparameter"
        Return ""
    End Function
End Class
