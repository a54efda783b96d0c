' Exposes a DevExpress bar button item through a read-only Menu property.
Imports DevExpress.XtraBars

Public Interface IMenuDetails
    ReadOnly Property Menu() As BarButtonItem
End Interface
