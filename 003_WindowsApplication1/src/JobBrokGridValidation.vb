Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Checks the slab grid of a brokerage screen (start and end amounts, rate columns) while its user
''' fills it. A check looks at the focused row, or at every row when pbAllRows is True (on save), and
''' stops at the first fault, which it shows as a tooltip on that cell. The grid operations
''' (RemoveRowFromGrid, FindMaxValueRow, CommonGridView_Operation) are GridValidation's.
''' </summary>
Class JobBrokGridValidation
    Inherits GridValidation

    Public Sub New(poForm As XtraForm, poGridView As GridView)
        moForm = poForm
        mGridview = poGridView
    End Sub

    ''' <summary>The end amount is given and is more than zero.</summary>
    Public Function ValidateEndRs_Min(pbAllRows As Boolean, pcColEnd As String, pbFocusCol As Boolean) As Boolean
        Return CheckRows(pbAllRows, pcColEnd, Function(v, r) Val(v) > 0, "End amount must be greater than zero.", pbFocusCol)
    End Function

    ''' <summary>The end amount is given and not above pnMax.</summary>
    Public Function ValidateEndRs(pbAllRows As Boolean, pcColEnd As String, pnMax As Double) As Boolean
        Return CheckRows(pbAllRows, pcColEnd, Function(v, r) Not IsBlank(v), "End amount cannot be blank.", True) AndAlso
               ValidateEndRs_Max(pbAllRows, pnMax, pcColEnd)
    End Function

    Public Function ValidateEndRs_Max(pbAllRows As Boolean, pnMax As Double, pcColEnd As String) As Boolean
        Return CheckRows(pbAllRows, pcColEnd, Function(v, r) Val(v) <= pnMax, "End amount cannot be more than " & pnMax & ".", True)
    End Function

    ''' <summary>On save every slab is checked against pnMax.</summary>
    Public Function ValidateEndRs_Max_OnSave(pbAllRows As Boolean, pnMax As Double, pcColEnd As String) As Boolean
        Return ValidateEndRs_Max(pbAllRows, pnMax, pcColEnd)
    End Function

    ''' <summary>The end amount of a slab is above its start.</summary>
    Public Function ValidateStartAndEnd(pcMessage As String, pcColStart As String, pcColEnd As String, pbAllRows As Boolean) As Boolean
        Return CheckRows(pbAllRows, pcColEnd, Function(v, r) Val(v) > Val(mGridview.GetRowCellValue(r, pcColStart)), pcMessage, True)
    End Function

    ''' <summary>A brokerage rate is a number from 0 to 100.</summary>
    Public Function ValidateOtherCols_Brokerage(pbAllRows As Boolean, pbFocusCol As Boolean, pcColName As String, pcCaption As String) As Boolean
        Return CheckRows(pbAllRows, pcColName, Function(v, r) IsNumeric(v) AndAlso Val(v) >= 0 AndAlso Val(v) <= 100, pcCaption & " must be a number from 0 to 100.", pbFocusCol)
    End Function

    ''' <summary>A value column holds a number of zero or more.</summary>
    Public Function ValidateOtherCols_VSquare(pbAllRows As Boolean, pcColName As String, pcCaption As String, pbFocusCol As Boolean) As Boolean
        Return CheckRows(pbAllRows, pcColName, Function(v, r) IsNumeric(v) AndAlso Val(v) >= 0, pcCaption & " must be a number of zero or more.", pbFocusCol)
    End Function

    Private Shared Function IsBlank(pValue As Object) As Boolean
        Return pValue Is Nothing OrElse IsDBNull(pValue) OrElse pValue.ToString().Trim().Equals(String.Empty)
    End Function

    Private Function CheckRows(pbAllRows As Boolean, pcColName As String, pCheck As Func(Of Object, Integer, Boolean), pcMessage As String, pbFocusCol As Boolean) As Boolean
        Dim rows As IEnumerable(Of Integer) = If(pbAllRows, Enumerable.Range(0, mGridview.RowCount), {mGridview.FocusedRowHandle})
        For Each rowHandle In rows
            If rowHandle < 0 Then Continue For
            Dim value As Object = mGridview.GetRowCellValue(rowHandle, pcColName)
            If IsBlank(value) OrElse Not pCheck(value, rowHandle) Then
                ShowToolTip_GridValidation(pcMessage, rowHandle, mGridview.Columns(pcColName), pbFocusCol)
                Return False
            End If
        Next
        Return True
    End Function
End Class
