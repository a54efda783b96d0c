' Wraps a grid style format condition so it can be shown as a list item. ToString gives the
' condition's expression text, or, when that text is empty, a formatted label built from the
' condition's position in its owning collection.
Option Compare Text

Imports DevExpress.XtraGrid


Public Class ItemExpressionCondition
    Private styleCondition As StyleFormatCondition
    Public Sub New(ByVal fcondition As StyleFormatCondition)
        Me.styleCondition = fcondition
    End Sub
    Public ReadOnly Property IsExpressionCondition() As Boolean
        Get
            Return styleCondition.Condition = DevExpress.XtraGrid.FormatConditionEnum.Expression
        End Get
    End Property
    Public Overrides Function ToString() As String
        If styleCondition.Expression = String.Empty Then
            ' The looked-up format string is filled with Index, so unnamed conditions are told
            ' apart by position.
            Return String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4961234), Index)
        Else
            Return styleCondition.Expression
        End If
    End Function
    Public ReadOnly Property Index() As Integer
        Get
            ' Index is worked out again on each read, so it follows any reordering of the
            ' collection.
            Return styleCondition.Collection.IndexOf(styleCondition)
        End Get
    End Property
    Public ReadOnly Property Condition() As StyleFormatCondition
        Get
            Return styleCondition
        End Get
    End Property

End Class
