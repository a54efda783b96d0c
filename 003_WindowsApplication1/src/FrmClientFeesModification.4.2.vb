' Adds four private parameterless Sub delegate types to the form class, which derives from
' XtraForm and implements IMenuDetails.
Imports CCMService.Entity
Imports DevExpress.XtraEditors

Partial Public Class FrmClientFeesModification
    Inherits XtraForm
    Implements IMenuDetails

    Private Delegate Sub FrmEditEventHandler()
    Private Delegate Sub FrmSaveEventHandler()
    Private Delegate Sub FrmFindEventHandler()
    Private Delegate Sub FrmExitEventHandler()

End Class
