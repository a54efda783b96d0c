' Handles the Find action of this KRA details form and keeps the form open until a flag allows it
' to close. Find opens a common search dialog with a stored query and splits its caret-delimited
' result. It copies client code, name and account type into the editors, then loads details, grid
' and header data for the chosen number. The mbCloseForm flag and the gcQuerySearch query slot are
' state shared with the rest of the class. Text compare mode makes string comparisons in this file
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Customization

Imports WindowsApplication1.clientlevel
Imports WindowsApplication1.calculationlogic
Imports WindowsApplication1.commonsettings
Imports WindowsApplication1.dbpostings
Imports WindowsApplication1.CommonProperAttributes
Imports DevExpress.XtraGrid.Views.Layout.ViewInfo
Imports WindowsApplication1.calculationlogic.calcLogic
Imports System.Security.Cryptography
Imports System.Web
Imports RefxMfClientDS
Imports RefxMfClientDS.XPartyMFSIRegistrationXML


Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' WithEvents lets Handles clauses on this form bind to these editors' events.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit90 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit91 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit92 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit93 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit94 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit95 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit96 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit97 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit98 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit99 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit100 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit101 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem22 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CcmFlowLayoutPanel2 As CCMFlowLayoutPanel
    Friend WithEvents RepositoryItemCheckEdit102 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit103 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit104 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit105 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit106 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem29 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RepositoryItemCheckEdit107 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

#Region "KRA"

#End Region

    ''' <summary>
    ''' These events are private, so only this class can raise them; Find is handled by Find_Click1
    ''' below.
    ''' </summary>
    Private Event Save As SaveEventHandler
    Private Event Delete As DeleteEventHandler
    Private Event Query As QueryEventHandler
    Private Event Find As FindEventHandler
    Private Event FirstRow As FirstRowEventHandler
    Private Event PreviousRow As PreviousRowEventHandler

#Region " ToolBar Events "
    Private Sub frmKRADetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close attempt, including the user's, is cancelled unless mbCloseForm has been set
        ' true beforehand.
        If Not mbCloseForm Then e.Cancel = True
    End Sub
    Private Sub Find_Click1() Handles Me.Find
        Try
            Using searchForm As New frmCommonSearch
            ' The query is stored before ShowDialog so it is in place while the modal search runs.
            gcQuerySearch = AllQueryArray(119)
            Dim ds As Windows.Forms.DialogResult = searchForm.ShowDialog
            ' Fields are split on '^': index 0 is code, 1 is name, 3 is account type and 4 is
            ' number, so a non-empty result needs at least five fields. For example,
            ' 'A1^Name^x^SB^1234' gives number 1234 and account type SB.
            Dim parms() As String = Split(searchForm.pcSearchRetString, "^")
            If searchForm.pcSearchRetString <> "" Then
                StrContNo = parms(4).ToString()
                ' CInt throws on a non-numeric field, and the Catch passes that to
                ' HandleException, with StrContNo already assigned.
                mnClientNumber = CInt(parms(4).ToString())
                cTxtClientCode.Text = parms(0)
                cTxtClientName.Text = parms(1)
                LeAcType.Text = parms(3)
                ' All four loaders receive the same string number, in this order.
                ShowKRADetails(StrContNo)
                ShowKRAGrid(StrContNo)
                GetKRAHedData(StrContNo)
                BtnKRADetCloseClick(StrContNo)
            End If
            End Using
            ' This runs after the dialog is disposed, whether or not a row was chosen.
            btnTransmitToLD.Enabled = False
        Catch Exp As Exception
            HandleException(Exp, Me)
        End Try
    End Sub
#End Region

End Class
