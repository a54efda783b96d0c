' Decides DataRow equality by comparing the first one to four column values, position by position,
' with Object.Equals, so it can be passed wherever an IEqualityComparer(Of DataRow) is accepted.
' Equals picks the ItemsEqual overload from x's column count, and GetHashCode works from the row's
' ToString text.
Imports System.Data

Public Class CoreDataRowComparer
    Implements IEqualityComparer(Of DataRow)

    ''' <summary>
    ''' The column count comes from x alone, so y needs at least as many columns. Object.Equals is
    ''' type-sensitive: a boxed Integer 1 and a boxed Long 1 differ, while two DBNull.Value cells
    ''' match.
    ''' </summary>
    Public Overloads Function Equals(x As DataRow, y As DataRow) As Boolean Implements IEqualityComparer(Of DataRow).Equals
        If x.ItemArray.Count = 1 Then
            Return ItemsEqual(x.ItemArray(0), y.ItemArray(0))
        ElseIf x.ItemArray.Count = 2 Then
            Return ItemsEqual(x.ItemArray(0), x.ItemArray(1), y.ItemArray(0), y.ItemArray(1))
        ElseIf x.ItemArray.Count = 3 Then
            Return ItemsEqual(x.ItemArray(0), x.ItemArray(1), x.ItemArray(2), y.ItemArray(0), y.ItemArray(1), y.ItemArray(2))
        ElseIf x.ItemArray.Count = 4 Then
            Return ItemsEqual(x.ItemArray(0), x.ItemArray(1), x.ItemArray(2), x.ItemArray(3), y.ItemArray(0), y.ItemArray(1), y.ItemArray(2), y.ItemArray(3))

        End If
    End Function

    Public Overloads Function GetHashCode(ByVal obj As DataRow) As Integer Implements IEqualityComparer(Of DataRow).GetHashCode
        ' DataRow does not override ToString, so every row hashes alike and Equals decides each
        ' comparison.
        Return obj.ToString().GetHashCode()
    End Function

    Private Function ItemsEqual(x0 As Object, y0 As Object) As Boolean
        Return x0.Equals(y0)
    End Function

    Private Function ItemsEqual(x0 As Object, x1 As Object, y0 As Object, y1 As Object) As Boolean
        Return x0.Equals(y0) AndAlso x1.Equals(y1)
    End Function

    Private Function ItemsEqual(x0 As Object, x1 As Object, x2 As Object, y0 As Object, y1 As Object, y2 As Object) As Boolean
        Return x0.Equals(y0) AndAlso x1.Equals(y1) AndAlso x2.Equals(y2)
    End Function

    Private Function ItemsEqual(x0 As Object, x1 As Object, x2 As Object, x3 As Object, y0 As Object, y1 As Object, y2 As Object, y3 As Object) As Boolean
        Return x0.Equals(y0) AndAlso x1.Equals(y1) AndAlso x2.Equals(y2) AndAlso x3.Equals(y3)
    End Function
End Class
