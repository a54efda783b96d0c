Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblldthtelephone2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthtelephone3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthmobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldthdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldthfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldthfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthdob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldthnationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldthmaritalstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldthgender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldthgender As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthmaritalstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthnationality As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldthstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldthstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldshpassportissuedon As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldshpassportissuedplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshpassportno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldshpassportno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshpassportissuedplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshpassportissuedon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldthpassportexpiredon As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpldthpassportissuedon As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldthpassportissuedplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthpassportno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpldshpassportexpiredon As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldshpassportexpiredon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthpassportno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthpassportissuedplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthpassportissuedon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthpassportexpiredon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldthcity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldshemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthpager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldthpager As DevExpress.XtraLayout.LayoutControlItem
End Class
