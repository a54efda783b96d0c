Partial Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtthlnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthmnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthfnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnameasperPANnew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthlnameaspannew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthmnameaspannew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthfnameaspannew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lfname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutmiddle As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layouname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents ctxtshcdslresnew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshcdslreold As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtthcdslresnew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtththcdslresold As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtshnsdlresnew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshnsdlresold As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtthnsdlresnew As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthnsdlresold As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem

    Private Event RecordChanged As RecordChangedHandler
    Private Event RecordSaved As RecordSavedHandler
End Class
