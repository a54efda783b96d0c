' Tests two DataRow objects for equality by comparing their first one to four ItemArray values
' pairwise with Object.Equals, so it can be passed wherever an IEqualityComparer(Of DataRow) is
' taken, such as LINQ Distinct.
Imports System.Linq
Imports System.Data

Public Class CoreDataRowComparer
    Implements IEqualityComparer(Of DataRow)
#Region "IEqualityComparer(Of DataRow) Members"

    ''' <summary>
    ''' The column count of x picks the Compare overload, and y's values are read at the same
    ''' indexes. For rows (5, "A") and (5, "A") the two-value overload runs and returns True.
    ''' </summary>
    Public Overloads Function Equals(ByVal x As DataRow, ByVal y As DataRow) As Boolean Implements IEqualityComparer(Of DataRow).Equals

        If x.ItemArray.Count = 1 Then
            Return Compare(x.ItemArray(0), y.ItemArray(0))
        ElseIf x.ItemArray.Count = 2 Then
            Return Compare(x.ItemArray(0), x.ItemArray(1), y.ItemArray(0), y.ItemArray(1))
        ElseIf x.ItemArray.Count = 3 Then
            Return Compare(x.ItemArray(0), x.ItemArray(1), x.ItemArray(2), y.ItemArray(0), y.ItemArray(1), y.ItemArray(2))
        ElseIf x.ItemArray.Count = 4 Then
            Return Compare(x.ItemArray(0), x.ItemArray(1), x.ItemArray(2), x.ItemArray(3), y.ItemArray(0), y.ItemArray(1), y.ItemArray(2), y.ItemArray(3))
        End If

    End Function


    ''' <summary>
    ''' DataRow does not override ToString, so every row gives the same string and the same hash,
    ''' and Equals alone decides whether two rows match.
    ''' </summary>
    Public Overloads Function GetHashCode(ByVal obj As DataRow) As Integer Implements IEqualityComparer(Of DataRow).GetHashCode
        Return obj.ToString().GetHashCode()
    End Function

    Private Overloads Function Compare(ByVal Row1_val1 As Object, ByVal Row2_val1 As Object) As Boolean
        ' A null cell in a DataRow holds DBNull.Value, which equals itself, so two null cells
        ' compare as equal.
        Return Row1_val1.Equals(Row2_val1)
    End Function

    Private Overloads Function Compare(ByVal Row1_val1 As Object, ByVal Row1_val2 As Object, ByVal Row2_val1 As Object, ByVal Row2_val2 As Object) As Boolean
        Dim k As Integer
        ' OrElse stops at the first pair that differs: for (1, "A") against (1, "B") the first
        ' test passes, the second fails, and k becomes 0.
        If (Not Row1_val1.Equals(Row2_val1)) OrElse (Not (Row1_val2.Equals(Row2_val2))) Then
            k = 0
        Else
            k = 1
        End If
        ' The Integer k converts to Boolean on return, so 0 gives False and 1 gives True.
        Return k
    End Function

    Private Overloads Function Compare(ByVal Row1_val1 As Object, ByVal Row1_val2 As Object, ByVal Row1_val3 As Object, ByVal Row2_val1 As Object, ByVal Row2_val2 As Object, ByVal Row2_val3 As Object) As Boolean
        Dim k As Integer
        If (Not Row1_val1.Equals(Row2_val1)) OrElse (Not (Row1_val2.Equals(Row2_val2))) _
        OrElse (Not (Row1_val3.Equals(Row2_val3))) Then
            k = 0
        Else
            k = 1
        End If
        Return k
    End Function

    Private Overloads Function Compare(ByVal Row1_val1 As Object, ByVal Row1_val2 As Object, ByVal Row1_val3 As Object, ByVal Row1_val4 As Object, ByVal Row2_val1 As Object, ByVal Row2_val2 As Object, ByVal Row2_val3 As Object, ByVal Row2_val4 As Object) As Boolean
        Dim k As Integer
        If (Not Row1_val1.Equals(Row2_val1)) OrElse (Not (Row1_val2.Equals(Row2_val2))) _
     OrElse (Not (Row1_val3.Equals(Row2_val3))) OrElse (Not (Row1_val4.Equals(Row2_val4))) Then
            k = 0
        Else
            k = 1
        End If
        Return k
    End Function

#End Region

End Class
