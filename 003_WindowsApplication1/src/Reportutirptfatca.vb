' Brings DevExpress printing, reporting, SVG and barcode namespaces into scope for a class whose
' body declares no members.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Shape
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraPrinting.BarCode
Public Class Reportutirptfatca

End Class
