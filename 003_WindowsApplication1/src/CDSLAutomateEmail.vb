''' <summary>
''' Holds help strings for a client email entry; only the DP code and the Boid are marked required.
''' </summary>
Public Class CDSLAutomateEmail

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private ctxtBoid As String = " ( Required Field ) Press F2 to search Client Boid . "
    Private ctxtClientName As String = " Client Name . "
    Private ctxtEmailId As String = " Client Email Id . "

End Class
