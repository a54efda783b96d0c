Partial Class FrmLDCompanyMaster
    Inherits WindowsApplication1.FrmLdBase

End Class
