' Builds the source text of a VB procedure that resizes the arrays m_kel and m_tblKel, with sizes
' taken from the current dariNOP count and the number of columns visible in grVwMain.
Partial Public Class frmexpdata
    ''' <summary>
    ''' This must hold a list when GetExcelCode runs, because reading Count on Nothing throws.
    ''' </summary>
    Dim dariNOP As ArrayList

    Public Function GetExcelCode() As String
        Dim str As String = ""

        str &= "    " & "Private Sub kelengkapanImportIM()" & vbCrLf
        ' The count becomes the upper bound: three items yield "ReDim Preserve m_kel(3)", indices
        ' 0 to 3.
        str = str & "        " & "ReDim Preserve m_kel(" & dariNOP.Count & ") " & vbCrLf
        str = str & "        " & "ReDim Preserve m_kel(" & dariNOP.Count & ") " & vbCrLf
        str = str & "        " & "ReDim Preserve m_kel(" & dariNOP.Count & ") " & vbCrLf
        str = str & "        " & "ReDim Preserve m_kel(" & dariNOP.Count & ") " & vbCrLf
        str = str & "        " & "ReDim Preserve m_kel(" & dariNOP.Count & ") " & vbCrLf
        str &= "        " & "Dim i As Integer" & vbCrLf
        ' The visible column count is read when the text is built, so later grid changes do not
        ' alter the returned code.
        str = str & "        " & "ReDim Preserve m_tblKel(" & grVwMain.VisibleColumns.Count & ")" & vbCrLf
        str = str & "        " & "ReDim Preserve m_tblKel(" & grVwMain.VisibleColumns.Count & ")" & vbCrLf
        str &= "    " & "End Sub" & vbCrLf

        Return str
    End Function
End Class
