' Enumerations that choose which audit report query to build and whether a report is shown in
' normal or summary form.
Imports WindowsApplication1
Namespace Global.A
    Friend Class ReportEnums
        Public Sub New()
        End Sub

        Public Enum ReportQuery As Integer
            Query1 = 0
            Query2 = 1
            Query3 = 2
            Query4 = 3
            Query5 = 4
            Query6 = 5
        End Enum

        Public Enum DisplayMode As Integer
            Normal = 0
            Summary = 1
        End Enum
    End Class
End Namespace
