' Creates a fresh instance of each user control the form keeps in its fields, including three
' separate usrAcEkycNomGuardian instances.
Partial Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Each call replaces all nine fields with new objects.
    ''' </summary>
    Private Sub InitUserControls()
        lousrAcEkyckYCcheck = New usrAcEkyckYCcheck()
        lousrAcEkycProfile = New usrAcEkycProfile()
        lousrAcEkycBankandIncome = New usrAcEkycBankandIncome()
        lousrAcEkycOthers = New usrAcEkycOthers()
        lousrEkycAddress = New usrEkycAddress()
        lousrAcEkycTradingSegment = New usrAcEkycTradingSegment()
        lousrAcEkycNomGuardian = New usrAcEkycNomGuardian()
        ' The second and third fields get their own objects rather than sharing one.
        lousrAcEkycNomGuardian2nd = New usrAcEkycNomGuardian()
        lousrAcEkycNomGuardian3rd = New usrAcEkycNomGuardian()
    End Sub

End Class
