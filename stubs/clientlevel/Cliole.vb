' Stand-in for clientlevel.dll's Cliole: the database connection that the client master opens for its penny-drop and
' e-KYC calls (CCMInitconnection) and hands to ekyc.ekycdata.
Namespace clientlevel
    Public Class Cliole
    End Class
End Namespace
