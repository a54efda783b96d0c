Partial Class UCBankDPExposRequest
    Inherits WindowsApplication1.UCRequestModuleBase

    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
End Class
