Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts.Designer.Native
Imports CCMENTITY
Imports TORVEDOR.LdBackoffice
Imports System.ServiceModel
Imports CCMSERVICE.interfaces
Imports CCMSERVICE.Exceptions
Partial Public Class Imagemenu
    Inherits System.Windows.Forms.Form


#Region "  Franking Menus  "

#End Region

#Region "Document Mst"
#End Region


#Region "Product MST"

#End Region

#Region "Location MST"

#End Region

#Region "Source MST"

#End Region
#Region "UTI MST"

#End Region

#Region "Ld Region"

#End Region


#Region "jrgschmmaster"
#End Region


#Region "Ldmasters"

#End Region

#Region "Cytevo"
#End Region



#Region "Ld General Master Menu"
#End Region


End Class
