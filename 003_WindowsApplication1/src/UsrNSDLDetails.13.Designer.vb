Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    
    Friend WithEvents ctxtnsdl2ndguaraddress1 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl2ndguaraddress2 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl2ndguaraddress3 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl2ndguaraddress4 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl2ndguarpincode As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguaraddress1 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguaraddress2 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguaraddress3 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguaraddress4 As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguarpincode As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl1stguarmobileno As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl1stguartelno As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl1stguaremailid As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl2ndguarmobileno As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl2ndguartelno As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl2ndguaremailid As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguarmobileno As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguartelno As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents ctxtnsdl3rdguaremailid As DevExpress.XtraEditors.TextEdit
    
    Friend WithEvents chknsdlcustodialflag As DevExpress.XtraEditors.CheckEdit
    
    Friend WithEvents chknsdlflagforshareper As DevExpress.XtraEditors.CheckEdit
    
    Friend WithEvents chknsdl2rdnmgursameas1st As DevExpress.XtraEditors.CheckEdit
    
    Friend WithEvents chknsdl3rdnmgursameas1st As DevExpress.XtraEditors.CheckEdit
    
    Friend WithEvents chknsdl2ndnomminorflag As DevExpress.XtraEditors.CheckEdit
    
    Friend WithEvents chknsdl3rdnomminorflag As DevExpress.XtraEditors.CheckEdit
    
    Friend WithEvents ddpnsdl2ndminornomdob As DevExpress.XtraEditors.DateEdit
    
    Friend WithEvents ddpnsdl3rdminornomdob As DevExpress.XtraEditors.DateEdit
    
    Friend WithEvents LayoutControlGroup55 As DevExpress.XtraLayout.LayoutControlGroup
    
    Friend WithEvents grpnsdl3rdNmguardetails As DevExpress.XtraLayout.LayoutControlGroup
    
    Friend WithEvents grpnsdl2ndNomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    
    Friend WithEvents grpnsdl2ndNmguardetails As DevExpress.XtraLayout.LayoutControlGroup
    
    Friend WithEvents grpnsdl3rdNomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    
    Friend WithEvents EmptySpaceItem186 As DevExpress.XtraLayout.EmptySpaceItem
    
    Friend WithEvents EmptySpaceItem187 As DevExpress.XtraLayout.EmptySpaceItem
    
    Friend WithEvents EmptySpaceItem190 As DevExpress.XtraLayout.EmptySpaceItem
    
    Friend WithEvents EmptySpaceItem188 As DevExpress.XtraLayout.EmptySpaceItem
End Class
