''' <summary>
''' The string table that frmLogin's m_sNOVTypes reads by number. The program ships no such table:
''' a number is looked up in the program's own resources and gives Nothing when they lack it.
''' Nothing is decoded here.
''' </summary>
Friend NotInheritable Class ApplicationConstant
    Public Shared Function noVendorTypes(ByVal key As Integer) As String
        Return My.Resources.ResourceManager.GetString(key.ToString())
    End Function
End Class
