' Designer-declared half of a DevExpress user control: the fields hold the layout items, spacers
' and editors for an IP address, a freeze-account flag, longitude, latitude and a lookup, plus a
' few private state values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class attach to each control's events, and
    ''' Friend exposes the controls within the assembly.
    ''' </summary>
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtIPaddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkFreezeaccount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' This field is typed as a layout item rather than an editor, so it holds a caption and
    ''' placement, not input.
    ''' </summary>
    Friend WithEvents ctxtLocationCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtLongitude As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLatitude As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leNomAuthMode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnomauthmode As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Unlike the fields above, these are plain per-instance state.
    ''' </summary>
    Private gstrCurrentOAForm As String
    Private cValidate As clsValidate
    Private grstrCat As String
    Private gintAcMode1 As Integer

End Class
