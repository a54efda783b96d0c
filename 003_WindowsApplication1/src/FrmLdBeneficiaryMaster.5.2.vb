' Declares eight private parameterless delegate types in the partial form class, named for add,
' browse, delete, edit, excel, exit, find and save, while Option Compare Text makes string
' comparisons in this file ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Entity
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
#Region "Delegates"


    ''' <summary>
    ''' Each delegate can wrap any Sub with no arguments, and being Private it is usable only within
    ''' this class, including its other partial parts.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()

    Private Delegate Sub frmBrowseEventHandler()

    Private Delegate Sub frmDeleteEventHandler()

    Private Delegate Sub frmEditEventHandler()

    Private Delegate Sub frmExcelEventHandler()

    Private Delegate Sub frmExitEventHandler()

    Private Delegate Sub frmFindEventHandler()

    Private Delegate Sub frmSaveEventHandler()

#End Region

End Class
