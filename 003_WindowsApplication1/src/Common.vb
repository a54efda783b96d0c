' Holds table, code column and display-name strings, and key event data with an extra clear flag;
' string comparisons here ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Web
Imports System.Web.HttpUtility

Public Class CodeExistStructure
    Public CodeColumnName As String = String.Empty
    Public TableName As String = String.Empty
    Public NameShown As String = String.Empty
End Class
Public Class CcmKeyEventArgs
    Inherits KeyEventArgs

    ''' <summary>
    ''' Stays False unless the two-argument constructor sets it.
    ''' </summary>
    Friend mbClearYes As Boolean = False
    Public Sub New(ByVal poKeyData As Keys)
        MyBase.New(poKeyData)
    End Sub
    Public Sub New(ByVal poKeyData As Keys, ByVal pbClearYes As Boolean)
        Me.New(poKeyData)
        mbClearYes = pbClearYes
    End Sub

End Class
