''' <summary>
''' Pairs a control name with its info text, both set at construction.
''' </summary>
Public Class FieldAndInfo
    Public ControlName As String
    Public ControlInfo As String

    Public Sub New(ByVal pCtrlName As String, ByVal pCtrlInfo As String)
        ControlName = pCtrlName
        ControlInfo = pCtrlInfo
    End Sub
End Class
