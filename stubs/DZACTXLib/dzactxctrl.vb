' Stand-in for DZACTXLib.dzactxctrl, a zip ActiveX control (not the real control): the client creates one next to each
' Outlook mail and calls none of its members, so the stand-in is a plain component.
Namespace DZACTXLib

    Public Class dzactxctrl
        Inherits System.ComponentModel.Component
    End Class

End Namespace
