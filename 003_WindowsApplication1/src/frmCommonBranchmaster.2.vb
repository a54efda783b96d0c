' Declares an event on the branch master form, typed by the BranchMasterEventHandler delegate.
Imports DevExpress.XtraEditors.DXErrorProvider

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.Data.ODataLinq.Helpers
Imports WindowsApplication1.LDamountDue
Imports DevExpress.XtraGrid.Views.Grid
Imports Chilkat

Partial Public Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Being Private, only code within this form's class can subscribe to it or raise it.
    ''' </summary>
    Private Event BranchMasterEvent As BranchMasterEventHandler

End Class
