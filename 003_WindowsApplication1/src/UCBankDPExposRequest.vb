' Declares part of a request-module user control that implements data and grid operation
' interfaces, keeping one BankDPExposureRequest and two DataTables as instance state.
Option Strict On
Option Infer Off
Option Explicit On
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports CCMService
Imports DevExpress.XtraLayout

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class UCBankDPExposRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations, IGridOperations

#Region "Global Declarations"
    Private currentBankDPExposReq As BankDPExposureRequest
    ''' <summary>
    ''' Like the other two fields, this starts as Nothing until assigned.
    ''' </summary>
    Private BankDTWeb As DataTable
    Private DPDTWeb As DataTable
#End Region

End Class
