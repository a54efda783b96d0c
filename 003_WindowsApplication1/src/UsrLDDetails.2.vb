' Declares part of a DevExpress user control's designer-style fields: a grid view, tabbed layout
' groups for nominee and guardian details, four pairs of grid columns with four matching
' text-and-lookup editor pairs, and penny-drop grid columns. It also routes one firm-name change
' event to a chain of other handler methods of this partial class. Every field is Friend
' WithEvents, so any part of the class can bind to their events with Handles clauses.
Imports CCMService.Authentication.AuthenticationClient
Imports DevExpress.XtraVerticalGrid.Rows
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents grvwldnmguardian As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NomGurdDetTab As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents lycNomineeDetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem354 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgGuardianDetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem355 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Rate and type columns come in numbered pairs, 1 through 4, each rate listed beside its type.
    ''' </summary>
    Friend WithEvents SLBMRate1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMType1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMRate2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMType2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMRate3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMType3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMRate4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMType4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctxtLDSLBMTrade As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSLBMTrade As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem242 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem80 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem78 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' Each numbered ntxtSLBM text edit has a leSLBM lookup edit with the same number, four pairs
    ''' in all.
    ''' </summary>
    Friend WithEvents ntxtSLBM1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leSLBM1per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblSLBM As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem363 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtSLBM2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSLBM2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem367 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtSLBM3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSLBM3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblSLBM3per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leSLBM2per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leSLBM3per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ntxtSLBM4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSLBM4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem368 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leSLBM4per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents SLBMBISRule As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A button-edit repository item is an in-cell editor that a grid column can use; no column
    ''' here is assigned to it.
    ''' </summary>
    Friend WithEvents Repobpennydrop1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents grPennyDrop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grPennydropdate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grPenyDropName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grverify As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Only this method holds the Handles clause for the event, and it calls the four numbered
    ''' handlers in a fixed order. Each call finishes before the next begins, so an exception in one
    ''' stops all later ones.
    ''' </summary>
    Private Sub leldfirmname_EditValueChanged(sender As Object, e As EventArgs) Handles leldfirmname.EditValueChanged
        leldfirmname_EditValueChanged1(sender, e)
        leldfirmname_EditValueChanged2(sender, e)
        leldfirmname_EditValueChanged3(sender, e)
        leldfirmname_EditValueChanged4(sender, e)
        ' These two are called directly with the same sender and EventArgs as the value change, so
        ' they also run on every firm-name change, not only when a handle is created.
        leldmobilefamily_HandleCreated(sender, e)
        leldEmailFamily_HandleCreated(sender, e)
    End Sub

End Class
