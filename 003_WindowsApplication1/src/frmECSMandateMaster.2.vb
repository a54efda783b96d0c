' Holds the state and lifetime code of the ECS mandate master form: a toolbar object, a data table
' that feeds the grid, lookup and modify objects, and three date strings. The constructor builds
' the designer controls, fills the date strings and then runs the toolbar setup, and the Dispose
' override releases designer components. Option Compare Text makes string comparisons in this
' file, such as the operating-system check in the constructor, ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Windows.Forms.Design.AxImporter
Imports CCMService.ActivationConstraint
Imports CCMService.Constraint
Imports DevExpress.LookAndFeel
Imports DevExpress.Tutorials
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils.Win
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports LdSchil

Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' ********************************************************************
    ''' 	LDToolBar Object Name 
    ''' ********************************************************************
    ''' </summary>
    ''' <remarks></remarks>
    Dim mstrLdToolbar As LDToolBar = New LDToolBar()

    ''' <summary>
    ''' ******************************************************************** 
    '''     DataTable that will provide source for the datagrid 
    ''' ********************************************************************
    ''' </summary>
    ''' <remarks></remarks>
    Private dtrecord As DataTable = New DataTable()

    Dim objComFun As LDcommonFunctions = New LDcommonFunctions()

    Private userFlag As Boolean = False

    Dim strOperationSystem As String

    Dim mintSelectedBoolean As Integer = 0

    Dim mintSelect As Integer = 0

    Dim mobj_ecsMandateModify As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother()
    Dim mobj_ecsMandateMaster As TORVEDOR.clsMasterLookup = New TORVEDOR.clsMasterLookup()

    Dim mintOperationSystem As Integer = 0

    Dim mstrEcsMandateDate As String
    Dim mstrCreated As String
    Dim mstrExpiry As String
    Dim blnECSCalled As Boolean = False


#Region "INITIALIZE"
    Public Sub New()

        InitializeComponent()

        ' Default dates are stored as strings in clsConstants.dateFormat1: the mandate date is
        ' tomorrow, the created date is today and the expiry is two days ahead, so a form opened
        ' on the 10th gets the 11th, the 10th and the 12th.
        mstrEcsMandateDate = DateTime.Now.AddDays(1).ToString(clsConstants.dateFormat1)
        mstrCreated = DateTime.Now.ToString(clsConstants.dateFormat1)
        mstrExpiry = DateTime.Now.AddDays(2).ToString(clsConstants.dateFormat1)


        ' Under Option Compare Text this matches "Unified" in any letter case.
        If strOperationSystem = "Unified" Then

            WaitForm.Instance("waitFormIsOpen", Me) = True

        End If


        ' This runs after InitializeComponent, so the designer-created controls already exist when
        ' the toolbar details are set up.
        Call ToolBarDetails()

    End Sub
#End Region


    ''' <summary>
    ''' Releases the resources used by the Component 
    ''' </summary>
    ''' <param name="disposing">True or False</param>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only when disposing is True, but the base class Dispose
        ' runs in both cases.
        If disposing Then

            If (Not components Is Nothing) Then
                components.Dispose()
            End If

        End If

        MyBase.Dispose(disposing)
    End Sub

End Class
