' Holds the description of one request module: a module type and an entity type, both stored as
' Object, plus a caption, image, item name and an index. The constructor sets every property
' except Remarks, which stays Nothing until assigned.
Imports WindowsApplication1
Namespace Global.A
    Friend Class RequestModuleInfo

        Public Sub New(ByVal moduleTypeValue As Object, ByVal captionValue As String, ByVal imageValue As Image, ByVal itemNameValue As String, ByVal entityTypeValue As Object, ByVal indexValue As Integer)
            Me.ModuleType = moduleTypeValue
            Me.Caption = captionValue
            Me.Image = imageValue
            Me.ItemName = itemNameValue
            Me.EntityType = entityTypeValue
            Me.Index = indexValue
        End Sub

        Public Property Index As Integer
        Public Property ModuleType As Object
        Public Property EntityType As Object
        Public Property Caption As String
        Public Property Image As Image
        Public Property ItemName As String
        Public Property Remarks As String

    End Class
End Namespace
