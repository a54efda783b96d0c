Partial Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblcdslguardianpan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslguardianaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpcdslguardiandetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcdslguardianname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslguardianaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslguardianaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslguardianemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardiancity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslguardianaddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslguardiancity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslguardianfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslguardianemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslguardianrelationship As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslguardianrelationship As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpcdslpoasetupdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpcdslpoaeffectivefrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents grpcdslpoadetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcdslpoaeffectivefrom As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslpoasetupdt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslsetuppoaid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpcdslpoaeffectiveupto As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblcdslpoaeffectiveupto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslpoasetupid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConcdslholder As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslholder As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConcdslmasterpoa As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslmasterpoa As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtcdslpoagpabpaflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslpoagpabpaflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslmasterpoagrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslnoofacholdersgrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslguardianpincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardiantelephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslpoaoremarks As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslguardianpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslpoaremarks As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslpoaoperatoracflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslguardiantelephone As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslpoaoperatoracflag As DevExpress.XtraLayout.LayoutControlItem
End Class
