Option Compare Text

Imports TORVEDOR.DataTier
Imports TORVEDOR.DAL
Imports TORVEDOR.CommonTasks
Imports TORVEDOR.ErrorDictionary
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Imports System.Security.Policy
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Linq
Imports TORVEDOR

Partial Public Class frmDisplayTurnover
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole


    Private moFlagValue As Object

    Private Property FlagValue As Object
        Get
            Return moFlagValue
        End Get
        Set(ByVal value As Object)
            ' Stored form is the opposite of what is set: True becomes gc_strCodeNonPoolCoding and
            ' that code becomes True; False becomes "" and "" becomes False. Any other value
            ' leaves the stored value unchanged, and Nothing throws because Equals is called on
            ' it.
            If value.Equals(True) Then
                moFlagValue = gc_strCodeNonPoolCoding
            ElseIf value.Equals(gc_strCodeNonPoolCoding) Then
                moFlagValue = True
            ElseIf value.Equals(False) Then
                moFlagValue = ""
            ElseIf value.Equals("") Then
                moFlagValue = False
            End If
        End Set
    End Property

    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)

        'Prepare the provided grid view object and set all its properties based on 
        'common setup irrespective of this form. Any specific setup should be done in 
        'the child form and not in base form. Just keep it simple in this function.
        MyBase.CommonAfterOperation(grVwFirmDetails)

        gloCommonGridOpeartion.SearchCtrlInvoking()

    End Sub

    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)

        MyBase.ClearForm(e, grVwFirmDetails)

        ' DirectCast needs e to be a CcmKeyEventArgs; any other KeyEventArgs throws
        ' InvalidCastException.
        Dim objCcmKeyEventArgs As CcmKeyEventArgs = DirectCast(e, CcmKeyEventArgs)

        'Clear any special control state here. E.g. setting status bar message.
        'This is for special controls and settings in this form only. 
        If objCcmKeyEventArgs.mbClearYes = True Then

            gloCommonGridOpeartion.SearchCtrlInvoking()

        End If

    End Sub

    Public Overrides Sub FillDNFillDisplay()

        Dim lsSql As String

        'Bind combo to display every field
        lsSql = LdDisqueries.getDisplayTurnoverBrok(gloDataFacadeCrvr, 3, "", "", cmode, gsExch)
        ' Query variant 3 feeds the firm-number combo; variant 1 is the display query and variant
        ' 2 loads the slab grid.
        Call FillDNFillDisplay(lsSql, New String() {"FIRM_NO"}, Me.chkCboEditFirmNo, gsExch)

    End Sub

    Public Overrides Function GetOrderBy() As String

        Return Nothing

    End Function

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String

        Return LdDisqueries.getDisplayTurnoverBrok(gloDataFacadeCrvr, 1, "", "", cmode, gsExch)

    End Function

#Region "InitializeComponents"


    Private Sub InitializeComponents()

        Try

            Me.mnuBarAutomate.mnuParentFrm = My.Forms.frmMain.mnuTurnoverBrok
            loOperationHelper = New LanbeDexTurnover_Helper(Me)

            Call InitFormObjects()
            Call FillDNFillDisplay()

        Catch ex As Exception
            ParentExceptionFunction(ex, Me)
        End Try

    End Sub

    Private Sub InitFormObjects()

        gloCommonGridOpeartion = New CommonGridOperation(Me, grVwTurnbrokslab)

        Call SetFrmInitSettings()
        Call SetInitParams()
        Call MiscIntializations()

        Me.LayCtrlNarration.StyleController = Me.StyleController
        SetGridDefaults(grVwFirmDetails)
        SetGridFeatures_Base(grVwTurnbrokslab, False, 8, False)
        Me.grVwTurnbrokslab.ColumnPanelRowHeight = 40

        Call FillFirmDetails(Nothing, Nothing)

        FormHelper.Register(Of LanbeDexTurnoverBrok)(Me)

    End Sub

#End Region

#Region "Accessrights"

    ''' <summary>
    ''' This subroutine sets the visibility of the menu bar items and the buttons based on the role of the user
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAccessRights()

        If gbMemberAdminRepaired Then

            Dim li_itm As DevExpress.XtraBars.BarItemLink
            ' The cast assumes every link on Bar1 holds a BarButtonItem; any other item type
            ' throws InvalidCastException.
            For Each li_itm In mnuBarAutomate.Bar1.ItemLinks
                CType(li_itm.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never

            Next

            ' Every link is hidden first, so for this role only Add and Delete stay visible.
            mnuBarAutomate.SetBarItemVisibility("liAdd", True)
            mnuBarAutomate.SetBarItemVisibility("liDelete", True)

        End If

    End Sub

#End Region

#Region "Common Super Class objects"

    'Major control from which other controls change their properties
    Private Sub SetFrmInitSettings()
        'Search typed code in Searchtext and also search if code exist in the table
        Me.TxtCode = Me.ctxtBrokCode
        Me.RepChkEdit = Me.RepChkSelect
    End Sub

#End Region

#Region "InitParams"

    Private Sub SetInitParams()

        ' The mode decides which table and code column the typed brokerage code is checked
        ' against, so cmode must be set before this runs.
        If cmode = gc_strCodeNonPoolCoding Then
            moCodeExistStruct.CodeColumnName = "BROK_NO"
            moCodeExistStruct.TableName = "NT_TURNOVER_BROKSLAB"
        Else
            moCodeExistStruct.CodeColumnName = "TURNBROK_NO"
            moCodeExistStruct.TableName = "TURNBROK_TAB"
        End If
        moCodeExistStruct.NameShown = "Search By Brok Code"

    End Sub

#End Region

#Region "Intializations"

    'Consists of initializing forms and objects
    Private Sub MiscIntializations()

        mcSpecialChars = "!@#$%^&*()_+=" ' This characters are not considered as special 
        mbTreatCharAsValid = True

    End Sub

#End Region

    Private Sub ControlFill()

        ' Disabling the grid is done to evade disturbing 'Return' pressed events
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwTurnbrokslab.OptionsBehavior.Editable = False

        Call SetAccessRights()

        ' Items.Add appends, so each call to ControlFill adds the scheme entry again.
        If gsm_IN_DTL(16) = "MRGN" Then
            Dim li_ind_new As Integer = Me.cboTurnSchType.Properties.Items.Add("MARGIN SCHEME")
        ElseIf gsm_IN_DTL(16) = "RTBS" Then
            Dim li_ind_new As Integer = Me.cboTurnSchType.Properties.Items.Add("RATE BASED SCHEME")
        End If


    End Sub

    Private Sub DisplayGrid(Optional ByVal strSearchField As String = Nothing, Optional ByVal strSearchText As String = Nothing)

        Dim lsSql As String

        If strSearchText Is Nothing Then
            ' Without search text the mode argument is passed empty rather than cmode.
            lsSql = LdDisqueries.getDisplayTurnoverBrok(gloDataFacadeCrvr, 2, "", "", "", gsExch)
        Else
            lsSql = LdDisqueries.getDisplayTurnoverBrok(gloDataFacadeCrvr, 2, strSearchField, strSearchText, cmode, gsExch)
        End If

        ' Clears the previous binding before the new data set is assigned.
        Me.grConTurnbrokslab.DataSource = Nothing
        Me.grConTurnbrokslab.DataSource = RetrieveDataSet(lsSql, gsExch)

    End Sub

    Private Sub GridAfterSpaceBarControl(ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim objValidParam As ValidateParameters
        Dim dbCurFirmNo As Decimal
        Dim dbnewFirmNo As Double
        Dim i As DataTable
        Dim myRow As DataRow

        ' Only Return adds a row; other keys fall through untouched.
        If e.KeyCode.Equals(Keys.Return) = False Then Exit Sub
        ' Commits the value still in the active editor so validation reads the typed value rather
        ' than the old cell.
        Call Me.grVwTurnbrokslab.PostEditor()
        If gloCommonGridOpeartion.ValidateBeforeAddOperation(True, "TURNBROK_NO", "TURNBROK", "TURNBROK_NO", "SequenceNo", 9999999999.99) = False Then Exit Sub

        objValidParam = gloCommonGridOpeartion.GetParameterStruct(grVwTurnbrokslab, "SequenceNo")
        ' Val turns an empty or non-numeric sequence into 0, so the first added row gets 0.01.
        dbCurFirmNo = CDec(Val(objValidParam.GrvRow("SequenceNo")).ToString.Trim)
        ' The new row's sequence is the current one plus 0.01, e.g. 3.05 gives 3.06.
        dbnewFirmNo = Convert.ToDouble(dbCurFirmNo) + 0.01
        i = TryCast(Me.grVwTurnbrokslab.DataSource, DataView).Table
        ' The ten values must match the column order of the bound table: sequence first, then
        ' alternating numeric zeros and empty strings.
        myRow = i.Rows.Add(dbnewFirmNo, 0, 0, "", 0, "", 0, "", 0, "")
        ' The added row is taken to be the last visible row, and focus moves to its sequence cell
        ' for entry.
        Me.grVwTurnbrokslab.FocusedRowHandle = Me.grVwTurnbrokslab.RowCount - 1
        Me.grVwTurnbrokslab.FocusedColumn = Me.grVwTurnbrokslab.Columns("SequenceNo")

    End Sub


End Class
