' Members that the L&D general master screens use and no file holds: their event handler types (none
' carries arguments), the menu item that IMenuDetails gives the toolbar, and the fields their
' designers fill.

Partial Public Class frmLDDebarredEntityMaster
    Public Delegate Sub EntitySavedEventHandler()
    Public Delegate Sub EntityDeletedEventHandler()
    Public Delegate Sub EntityLoadedEventHandler()
    Public Delegate Sub EntityClearedEventHandler()
    Public Delegate Sub EntityVerifiedEventHandler()
    Public Delegate Sub PanVerifiedEventHandler()
    Public Delegate Sub ClientSelectedEventHandler()
    Public Delegate Sub FirmSelectedEventHandler()
    Public Delegate Sub CitySelectedEventHandler()
End Class

Partial Public Class frmLDfamilymaster
    Private Delegate Sub FamilyEvent1EventHandler()
    Private Delegate Sub FamilyEvent2EventHandler()
    Private Delegate Sub FamilyEvent3EventHandler()
    Private Delegate Sub FamilyEvent4EventHandler()
    Private Delegate Sub FamilyEvent5EventHandler()
End Class

Partial Public Class frmLDDebarredEntityMaster
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuldDebarredEntityMast
        End Get
    End Property
End Class

Partial Public Class frmLDDepositoryMaster
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class frmLDfamilymaster
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class FrmLdTradingMemberMaster
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
