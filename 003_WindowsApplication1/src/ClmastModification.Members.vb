' Members of the client master modification screen (frmClmastModification) and its request
' controls that no file of the program holds, written from their callers.

''' <summary>
''' The DP details tab of the client master modification: the client's DP accounts in a grid
''' (grConDpDetails / grVwdpdetails), which the screen fills from its data set.
''' </summary>
Public Class usrDpDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents grConDpDetails As New DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwdpdetails As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend LayoutControlGroup1 As New DevExpress.XtraLayout.LayoutControlGroup
    Friend ReadOnly repoleYorN As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend ReadOnly repochkld As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Public Sub New()
        grConDpDetails.MainView = grVwdpdetails
        grConDpDetails.Dock = DockStyle.Fill
        Controls.Add(grConDpDetails)
    End Sub

    ''' <summary>Sets up the named grid as the screen's other grids are: no grouping, filter or column menus.</summary>
    Public Sub setLDGrids(lcgridname As String)
        If lcgridname = "LDDPDETAILS" Then DisableGridFeatures(grVwdpdetails)
    End Sub

    ''' <summary>Fills the grid's Y/N editors (repoleYorN, repochkld); the exchange and bank product look-ups
    ''' (Repolelddpexch, Repoleldbankproddesc) have no query in the files and stay empty.</summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Select Case Repositoryname
            Case "repoleYorN"
                repoleYorN.Items.Clear()
                repoleYorN.Items.AddRange(New Object() {"Y", "N"})
            Case "repochkld"
                repochkld.ValueChecked = "Y"
                repochkld.ValueUnchecked = "N"
        End Select
    End Sub
End Class

Partial Public Class WaitForm
    ''' <summary>The step the modification screen's save is at (its files, "Generating File..."), as the window's text.</summary>
    Public Sub UpdateStatus(ByVal pStatus As String)
        Caption = pStatus
    End Sub
End Class

Partial Public Class usrAddressDetails
    ''' <summary>Makes the address tab's controls (its designer's InitializeComponent), which the screen fills and reads.</summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
