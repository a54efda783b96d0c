Imports WindowsApplication1
Namespace Global.A
Friend Class SpreadsheetColumnLetters
    Dim intMaxNumColumns As Integer = 300
    Friend cabjad() As String
    Public Sub New()
        cFillArray()
    End Sub
    Private Sub cFillArray(Optional pnColumnCount As Integer = -1)
        Try
            ' Runs only once: if the array is already filled, later calls leave it as it is.
            If cabjad Is Nothing = False Then Exit Sub
            If pnColumnCount = -1 Then pnColumnCount = intMaxNumColumns
            intMaxNumColumns = pnColumnCount
            cabjad = (From i In Enumerable.Range(0, 26) Select s = Chr(65 + i).ToString()).ToArray
            ' Counts 26-letter blocks, rounded up; the default 300 gives 12 blocks, so the array
            ' grows to 312 entries.
            Dim nMultipleOffset As Integer = Convert.ToInt32(Math.Ceiling(pnColumnCount / 26))
            ' Any count up to 26 needs only A to Z.
            If nMultipleOffset = 1 Then Exit Sub
            ReDim Preserve cabjad(26 * nMultipleOffset - 1)
            For j As Integer = 1 To nMultipleOffset - 1
                ' Block j puts cabjad(j-1) in front of A to Z: j=1 gives AA to AZ at 26 to 51, j=2
                ' gives BA to BZ at 52 to 77.
                Dim tArray As String() = (From i In Enumerable.Range(0, 26) Select s = (cabjad(j - 1) + Chr(65 + i)).ToString()).ToArray
                tArray.CopyTo(cabjad, 26 * j)
            Next
        Catch ex As System.Exception
            c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Nothing)
        End Try
    End Sub
End Class

End Namespace
