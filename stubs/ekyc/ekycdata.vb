' Stand-in for ekyc.dll's ekycdata: the penny-drop (bank account verification) and e-KYC queries of the client master.
Namespace ekyc
    Public Class ekycdata
    End Class
End Namespace
