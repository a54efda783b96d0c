' Declares part of a form derived from FrmLdBase that implements IZensatroOperation and
' IOperationRole, holding DevExpress layout controls and form-level state shared across this
' partial class.
Imports LdSchil.ClientLevelService
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports LdSchil.CustomerLevelService

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLDDealermaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ChkDealerInActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' These four fields start as Nothing and stay so until other code in the class assigns them.
    ''' </summary>
    Dim clsldMas As clsLdmasterdetails
    Private SelectedLocationTrio As LocationTrio
    Dim CountryCode As String
    Dim CityCode As String

End Class
