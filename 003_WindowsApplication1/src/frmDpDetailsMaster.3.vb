' Adds three private events to the form; because they are private, only code inside this class can
' raise or handle them.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Event EventModify As EventModifyQueue
    Private Event EventQuery As EventQueryQueue
    Private Event EventDelete As EventDeleteQueue

End Class
