Imports System.ComponentModel

''' <summary>
''' Base of the request records (ThirdPartyRequest, DPDetail, …): each setter hands the old and new
''' value to PropertyValueChanged with its section's change flag, then raises PropertyChanged so
''' that a bound grid shows the new value.
''' </summary>
Public Class RequestStructBase
    Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(ByVal pcPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(pcPropertyName))
    End Sub

    ''' <summary>
    ''' A value that differs from the one held sets the flag to pChangedValue; an equal one leaves a
    ''' flag already changed by another value of the section, and otherwise sets pUnchangedValue.
    ''' </summary>
    Protected Sub PropertyValueChanged(Of T, U)(ByVal pOldValue As T, ByVal pNewValue As T, ByRef pFlag As U, ByVal pChangedValue As U, ByVal pUnchangedValue As U)
        If Not Object.Equals(pOldValue, pNewValue) Then
            pFlag = pChangedValue
        ElseIf Not Object.Equals(pFlag, pChangedValue) Then
            pFlag = pUnchangedValue
        End If
    End Sub

    ''' <summary>
    ''' The flag's values are "Y" (changed) and "N".
    ''' </summary>
    Protected Sub PropertyValueChanged(Of T)(ByVal pOldValue As T, ByVal pNewValue As T, ByRef pFlag As String)
        PropertyValueChanged(Of T, String)(pOldValue, pNewValue, pFlag, "Y", "N")
    End Sub
End Class
