Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event EditValueChanged As EditValueChangedEventHandler

    Private Event FocusedRowChanged As FocusedRowChangedEventHandler

    Private Event GridLookUp_Validating As GridLookUp_ValidatingEventHandler

    Private Event RepoCheckedit_State As RepoCheckedit_StateEventHandler

    Private Event RepoDate_Validating As RepoDate_ValidatingEventHandler

    Private Event RepoGridLookup_State As RepoGridLookup_StateEventHandler

End Class
