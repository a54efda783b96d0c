' Part of a DevExpress form class that implements IMenuDetails, declaring a private row-change
' event typed by the RowDataChangedHandler delegate.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.DXperience.Demos
Imports DevExpress.LookAndFeel
Imports TORVEDOR.GlobalCls
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.CommonDL
Imports TORVEDOR.Common_Code

Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Because it is Private, only code within this class can raise or handle it.
    ''' </summary>
    Private Event RowDataChanged As RowDataChangedHandler

#Region "Windows Form Designer generated code"
#End Region

End Class
