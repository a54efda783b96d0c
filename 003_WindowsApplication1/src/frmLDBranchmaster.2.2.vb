' Part of a DevExpress form class that declares three private events.
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Class Variable"


    ''' <summary>
    ''' Being private, these events can be raised or handled only inside this class, across its
    ''' partial parts.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler

#End Region

End Class
