' Loads one dealer's record into the edit controls and refreshes the firm, branch, exchange-cash
' and product data around it. DisplayRecord takes a row of moDataTable, asks oLdDealerMst for that
' dealer's rows, picks the row for a given firm and copies its columns into controls. The grid
' helpers then rebind, and the navigator position is set. InitializeMyVariables must run first,
' since it creates oNewLocationGroup, whose text boxes the later code uses.
Option Compare Text
Imports TORVEDOR
Imports CCMEntity
Imports BaseClassLibrary.ccmCommFunction
Partial Public Class frmLDDealermaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

#Region "Global Variable"
    ''' <summary>
    ''' Every query here comes from getLDDealerMaster (table, query type, three string arguments,
    ''' connection), and its result is handed to GetDataTable.
    ''' </summary>
    Dim oLdDealerMst As clsLdmasterdetails
    ''' <summary>
    ''' Holds the city, state and country text boxes; it is created in InitializeMyVariables.
    ''' </summary>
    Dim oNewLocationGroup As LocationTrio
#End Region

#Region " Display Record"
    ''' <summary>
    ''' Lnstr indexes moDataTable and also becomes the navigator position at the end; pFirmNo
    ''' chooses which firm's row of the dealer is shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim strSQLQuery As String = GetDisplayQuery(2)
        Dim strInstrument As Object
        If moDataTable.Rows.Count > 0 Then
            ' Column "a" of the list row is the dealer key given to the one-dealer query.
            strInstrument = moDataTable.Rows(Lnstr).Item("a")
            strSQLQuery = oLdDealerMst.getLDDealerMaster(enumMasterTable.DealerMaster, enumQueryType.dmGetOneDealer, strInstrument, "", "", gDbConnection)
        End If
        Dim ldDataTable As DataTable = GetDataTable(strSQLQuery, gDbConnection)
        ' With no rows the method returns before clearing controls, so the previous record stays
        ' on screen.
        If ldDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            'Clear Controls
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim lnCdInstruNo As Integer = 0

            'added code to fetch last max record of added firms
            If pFirmNo IsNot Nothing Then
                ' Option Compare Text makes this string match case-insensitive. For example, rows
                ' with nFirmNo "1" and "3" and pFirmNo "3" give index 1; with no match the index
                ' stays 0 and the first row is shown.
                Dim Ltmp As List(Of Object) = ldDataTable.Rows.Cast(Of Object)().Where(Function(fn) CStr(fn.Item("nFirmNo")) = pFirmNo).Select(Function(agg) agg).ToList()
                If Ltmp.Count > 0 Then lnCdInstruNo = ldDataTable.Rows.IndexOf(Ltmp(0))
            End If

            ctxtDealerCode.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("a")))
            CtxtDealerName.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("b")))
            ctxtAdd1.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("c")))
            ctxtAdd2.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("d")))
            ctxtAdd3.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("e")))
            oNewLocationGroup.TxtEditCity.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("f")))
            ntxtPinCode.Text = CStr(SetString(Of Integer)(ldDataTable.Rows(lnCdInstruNo).Item("g")))
            oNewLocationGroup.TxtEditState.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("h")))
            oNewLocationGroup.TxtEditCountry.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("i")))
            ctxtCtclCashCode.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("j")))
            ctxtCtclFoCode.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("k")))
            ctxtCurrFoCode.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("l")))
            ctxtemailaddress.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("m")))
            ctxtipaddress.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("n")))
            Cbomapping.Text = CStr(SetString(Of Integer)(ldDataTable.Rows(lnCdInstruNo).Item("o")))
            ' The stored category is one-based, so a value of 1 selects the first item; 0 yields
            ' -1, meaning no selection.
            Cbocategory.SelectedIndex = SetString(Of Integer)(ldDataTable.Rows(lnCdInstruNo).Item("p")) - 1
            txtnFsharepercent.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("q")))
            txtnSsharepercent.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("r")))
            ctxtemailcc.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("s")))
            ctxtemailbcc.Text = CStr(SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("t")))
            ntxtmobile.Text = CStr(SetString(Of Integer)(ldDataTable.Rows(lnCdInstruNo).Item("u")))

            ' Only a value equal to 1 in column "v" marks the dealer inactive; any other value
            ' clears the box.
            If ldDataTable.Rows(lnCdInstruNo).Item("v") = 1 Then
                ChkDealerInActive.CheckState = CheckState.Checked
            Else
                ChkDealerInActive.CheckState = CheckState.Unchecked
            End If

            ' The firm number in column "w" drives both the firm list and the branch lookup.
            Dim strFirmNo As String = ldDataTable.Rows(lnCdInstruNo).Item("w").ToString().Trim
            FillAndSetFirmDetails(strFirmNo)
            ' The branch list is filtered through GetNewSelectedFirms rather than this argument,
            ' so it runs after the firm details are set.
            FillBranchcodeLookUpEdit(strFirmNo)
            ' The branch is set only after the lookup's data source is refilled, so the value can
            ' match a row.
            leBranchCode.EditValue = SetString(Of String)(ldDataTable.Rows(lnCdInstruNo).Item("x"))
            FillDataExchCashGrid(enumMasterType.DealerMaster, ctxtDealerCode.Text)
            FillDataProductGrid(enumMasterType.DealerMaster, ctxtDealerCode.Text)
            SetSelect(ldDataTable, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            ' Column "a" and the dealer code locate the matching row of the all-data grid,
            ' narrowed by pFirmNo.
            FocusProperRow_GrvAlldata("a", ctxtDealerCode.Text, pFirmNo, Nothing, Nothing)

            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch exp As Exception
            Call SetupRecordError(exp, Me)
        Finally
            ' Runs even when loading fails, so the fetched table is always released.
            ldDataTable.Dispose()
            ldDataTable = Nothing
        End Try
    End Sub
#End Region

#Region " Form Specific Functions "

    ''' <summary>
    ''' The location group is built before ManageControlLengths, which sets limits on its text
    ''' boxes.
    ''' </summary>
    Private Sub InitializeMyVariables()
        mnuBarAutomate.mnuParentFrm = mnuBarAutomate.mnuChildMenuItemClick.mnuVwParentForm.mnulddealer
        oNewLocationGroup = New LocationTrio(LayCtrlSubGroup, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD, Nothing)
        ManageControlLengths()
        InitializeControls()
        moCcmValidation = New clsValidate
        FillDNFillDisplay()
    End Sub
    Private Sub InitializeControls()
        SetUpToolbarAndValidator()
        SetUpGridDuplicateCheck()
        LayCtrlSubGroup.StyleController = StyleController
        FillCheckEditGrid()
        Dim chkCboEditFromNo As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        ' Passes a fresh Nothing combo, so the firm list is filled without a preselected firm.
        FillFirmDetails(chkCboEditFromNo, Nothing)
        FillBranchcodeLookUpEdit(Nothing)
        ctccommfun.FillReportsDropDown(Of LDDealerMaster)(Me)
    End Sub
    Private Sub FillCheckEditGrid()
        InitGridView(grVwFirmDetails)
        InitGridView(grVwExchCash)
        InitGridView(grVwProduct)
    End Sub

    Private Sub SetUpToolbarAndValidator()
        TxtCode = ctxtDealerCode
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub SetUpGridDuplicateCheck()
        ' Tells the duplicate-code check which table and column to search and what name to show in
        ' its message.
        moCodeExistStruct.CodeColumnName = "Dealer_Code"
        moCodeExistStruct.TableName = "CDSL_LD_DEALER_MASTER"
        moCodeExistStruct.NameShown = "Dealer Code"
    End Sub
    ''' <summary>
    ''' Its only effect is to make the three grids read-only.
    ''' </summary>
    Private Sub ResetTimeStamp()
        Call ManageControlSensitivity(False)
    End Sub
    Private Sub ManageControlLengths()
        oNewLocationGroup.TxtEditCity.Properties.MaxLength = 15
        oNewLocationGroup.TxtEditState.Properties.MaxLength = 20
        oNewLocationGroup.TxtEditCountry.Properties.MaxLength = 15
    End Sub

    Private Sub ManageControlSensitivity(ByVal bEditable As Boolean)
        Me.grVwFirmDetails.OptionsBehavior.Editable = bEditable
        Me.grVwExchCash.OptionsBehavior.Editable = bEditable
        Me.grVwProduct.OptionsBehavior.Editable = bEditable
    End Sub

    ''' <summary>
    ''' With no firms selected the unfiltered branch query is used; otherwise the selected firms
    ''' string goes in as the fourth argument.
    ''' </summary>
    Private Sub FillBranchcodeLookUpEdit(Optional pchFirmNo As String = Nothing)
        Dim strsql As String = oLdDealerMst.getLDDealerMaster(enumMasterTable.DealerMaster, enumQueryType.dmgetBranch, "", "", "", gDbConnection)
        Dim stSelectedfirms As String = GetNewSelectedFirms()
        If stSelectedfirms.Equals(String.Empty) = False Then strsql = oLdDealerMst.getLDDealerMaster(enumMasterTable.DealerMaster, enumQueryType.dmgetBranch, "", stSelectedfirms, "", gDbConnection)
        leBranchCode.Properties.DataSource = GetDataTable(strsql, gDbConnection).AsDataView()
    End Sub

    ''' <summary>
    ''' In dealer mode rows are keyed by dealer code, in firm mode by the selected firms; any other
    ''' type leaves strsql empty when it reaches GetDataTable.
    ''' </summary>
    Private Sub FillDataExchCashGrid(enType As enumMasterType, Optional strSourcode As String = Nothing)
        Dim strsql As String = String.Empty
        If enType.Equals(enumMasterType.DealerMaster) Then
            strsql = oLdDealerMst.getLDDealerMaster(enumMasterTable.DealerMaster, enumQueryType.dmRemExchnageCashdetails, "", strSourcode, "", gDbConnection)
        ElseIf enType.Equals(enumMasterType.FirmMaster) Then
            Dim strFirmno As String = GetNewSelectedFirms()
            strsql = oLdDealerMst.getLDDealerMaster(enumMasterTable.DealerMaster, enumQueryType.dmRemExchnageCashdetail_Firm, "", strFirmno, "", gDbConnection)
        End If
        ' Clearing the source first makes the grid rebind even when the new table has the same
        ' shape.
        grconExchCash.DataSource = Nothing
        grconExchCash.DataSource = GetDataTable(strsql, gDbConnection)
    End Sub
    Private Sub FillDataProductGrid(enType As enumMasterType, Optional strSourcode As String = Nothing)
        Dim strsql As String = String.Empty
        If enType.Equals(enumMasterType.DealerMaster) Then
            ' The product query takes the dealer code as its third argument, while the
            ' exchange-cash query takes it as the fourth.
            strsql = oLdDealerMst.getLDDealerMaster(enumMasterTable.DealerMaster, enumQueryType.dmRemptoductDetails, strSourcode, "", "", gDbConnection)
        ElseIf enType.Equals(enumMasterType.FirmMaster) Then
            Dim strFirmno As String = GetNewSelectedFirms()
            strsql = oLdDealerMst.getLDDealerMaster(enumMasterTable.DealerMaster, enumQueryType.dmRemptoductDetail_Firm, "", strFirmno, "", gDbConnection)
        End If
        grconProduct.DataSource = Nothing
        grconProduct.DataSource = GetDataTable(strsql, gDbConnection)
    End Sub

#End Region

End Class
