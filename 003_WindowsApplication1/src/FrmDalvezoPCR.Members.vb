' Names that the PCR screen (FrmDalvezoPCR) and its request controls call and no file holds, each in its smallest
' working form; it waits with them in the .vbproj.
''' <summary>The name and signature change request of the PCR screen (FrmDalvezoPCR), which no file held: the fields its
''' file builders read and its flags load, as the other request structures keep theirs.</summary>
Public Class NameSignRequest
    Inherits RequestStructBase
    Public Property NameChanged As String = "N"
    Public Property SignChanged As String = "N"
    Public Property FirstHolderNameChanged As String = "N"
    Public Property SecondHolderNameChanged As String = "N"
    Public Property ThirdHolderNameChanged As String = "N"
    Public Property FirstName1Holder As String
    Public Property MiddleName1Holder As String
    Public Property LastName1Holder As String
    Public Property FirstName2Holder As String
    Public Property MiddleName2Holder As String
    Public Property LastName2Holder As String
    Public Property FirstName3Holder As String
    Public Property LastName3Holder As String
    Public Property Delinkingflag As String = "N"
    Public Property DelinkRemark As String = ""
    Public Property Sign As Image
End Class

''' <summary>The name and signature change request's page, which no file held: the request module with no fields of its
''' own (its layout was in no file).</summary>
Public Class UCNameRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations
    Public Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData
        Return True
    End Function
    Public Function GetDisplayQuery(Optional ByVal queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery
        Return Nothing
    End Function
    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        Return True
    End Function
    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        Return GetDocImgQueryCommon("13,15,23")
    End Function
End Class
