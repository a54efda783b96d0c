' Members that the CDSL POA modification screen (frmPOAmodification) names and no file
' declares: the handler types of the two events its .2.designer.vb declares (nothing raises them), and the mark
' between a toolbar item's caption and its picture's index, which LD_ToolBar reads as "$".
Partial Public Class frmPOAmodification
    Private Const cComma As String = "$"
    Private Delegate Sub LoadClientDataHandler()
    Private Delegate Sub LoadPoaDataHandler()
End Class
