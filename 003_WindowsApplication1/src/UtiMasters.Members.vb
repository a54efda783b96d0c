' Names the UTI masters' files call (group B-IDBI-UTI-masters) that no file of this program holds.

''' <summary>The SIP details screen's field piece declares four notifications of its detail grid; nothing raises them.</summary>
Public Delegate Sub DetailsNotify1Handler()
Public Delegate Sub DetailsNotify2Handler()
Public Delegate Sub DetailsNotify3Handler()
Public Delegate Sub DetailsNotify4Handler()

Partial Public Class LDcommonFunctions
    ''' <summary>
    ''' The NACH entry's load makes its editors read-only and then hands them here: each takes the colour of an
    ''' editor that has not the focus, the window colour.
    ''' </summary>
    Public Sub LD_LostFocus_Color_New(ByVal p_Controls() As Object)
        For Each loControl In p_Controls
            If TypeOf loControl Is Control Then CType(loControl, Control).BackColor = SystemColors.Window
        Next
    End Sub
End Class

''' <summary>The agent master's field piece declares a notification to clear its user-defined text fields; nothing raises it.</summary>
Public Delegate Sub ToClearUDTTextEditsEventHandler()
