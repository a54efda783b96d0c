' Keeps the narration screen's help texts as private strings: a required code, four optional
' narration lines, and a required firm name.
Option Strict Off
Public Class LDNarrationMaster

    Private ctxtNarrateCode As String = " ( Required Field ) Narration Code ."
    Private ctxtNarrate1 As String = " Narration 1"
    Private ctxtNarrate2 As String = " Narration 2"
    Private ctxtNarrate3 As String = " Narration 3"
    Private ctxtNarrate4 As String = " Narration 4"
    Private chkCboEditFirmNo As String = " ( Required Field ) Firm name ."

End Class
