' The quick-launch window, written from its callers: the buttons that the screens enable again when they close.
Public Class frmQuickLaunch
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents BtnChgPsw As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnUser As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnMenuLevel As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnVerify As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnUnverify As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnTransmit As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnRetransm As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Btnscandoc As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnscansign As New DevExpress.XtraEditors.SimpleButton
End Class
