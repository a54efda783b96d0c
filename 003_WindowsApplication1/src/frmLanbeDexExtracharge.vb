' Maintains extra-charge master records per firm: a navigator list, a detail panel, a firm
' checklist grid and a slab grid of bag ranges, percentages and effective/expiry dates. Toolbar
' commands reach the form through the IZensatroOperation methods, which route to the add, edit,
' save, delete and browse routines. Every query text comes from moLdmasterdetails.getLDExtracharge
' and is run through CommonFetch, while saving packs the detail fields and a flattened copy of
' every slab row into one stored procedure call. Option Compare Text makes the = string tests on
' gcLogin, gcEncrypt and mCucat case-insensitive.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports CCMService.Common
Imports CCMService.Entity

''' <summary>
''' Works together with the FrmLdBase members it uses (FindIndex, moDataTable, CommonFetch,
''' CommonExecSP) and sets the base's TxtCode, TxtName and code-exist settings during
''' initialization.
''' </summary>
Public Class frmLanbeDexExtracharge : Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Builds every query used here; the second argument is passed as 1 for detail and display, 2
    ''' for the slab grid, 3 for the search dialog and 4 for the navigator list.
    ''' </summary>
    Dim moLdmasterdetails As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Created in InitializeComponentMyForm before LD_InitMain runs, because
    ''' InitializeComponentCodeExist reads the table name from it.
    ''' </summary>
    Private moZensaTroOp As CcmOp
    ''' <summary>
    ''' Charge code passed to the second constructor; in LD mode DisplayRecord jumps to it once and
    ''' then clears it, so later navigation behaves normally.
    ''' </summary>
    Public pcExtraBrok As String = String.Empty

    ''' <summary>
    ''' Each assignment converts between a Boolean and a "Y"/"N" flag: saving assigns the checkbox
    ''' state and sends the flag, and displaying assigns the stored flag and reads back a Boolean.
    ''' </summary>
    Public Property IsDefault As Object
        Set(value)
            ' Example: True stores "Y" and "Y" stores True. Any value other than the four handled
            ' leaves the previous value in place.
            If value.Equals(True) Then
                mIsDefault = "Y"
            ElseIf value.Equals("Y") Then
                mIsDefault = True
            ElseIf value.Equals(False) Then
                mIsDefault = "N"
            ElseIf value.Equals("N") Then
                mIsDefault = False
            End If
        End Set
        Get
            Return mIsDefault
        End Get
    End Property

    ''' <summary>
    ''' Holds Nothing until the first recognised assignment.
    ''' </summary>
    Private mIsDefault As Object

    Public Sub New()
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeComponentMyForm()
    End Sub

    ''' <summary>
    ''' The code is stored before InitializeComponentMyForm runs, so any DisplayRecord call made
    ''' during initialization already sees it.
    ''' </summary>
    Public Sub New(ByVal pcExtraBrok As String)
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.pcExtraBrok = pcExtraBrok

        InitializeComponentMyForm()
    End Sub

    Sub InitializeComponentMyForm()
        Try
            mnuBarAutomate.mnuParentFrm = My.Forms.FrmMain.mnuExtraChargeMast
            moZensaTroOp = New CcmOp(Me)

            LD_InitMain()

            FillDNFillDisplay()
        Catch ex As Exception
            LD_ErrorNew(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' In LD mode every button on the first bar is hidden, and then only refresh and browse are
    ''' shown again. In other modes the bar is left as it is.
    ''' </summary>
    Private Sub SetBarItems()
        Dim barlink As BarItemLink

        If gbLdMode Then

            For Each barlink In Me.mnuBarAutomate.Bar1.ItemLinks
                DirectCast(barlink.Item, BarButtonItem).Visibility = BarItemVisibility.Never
            Next

            Me.mnuBarAutomate.SetBarItemVisibility("mnuAutomateRefresh", True)
            Me.mnuBarAutomate.SetBarItemVisibility("mnuAutomateBrowse", True)
        End If
    End Sub

    ''' <summary>
    ''' Binds the base's code, name and checkbox controls before the code-exist settings and grid
    ''' setup that rely on them, then loads the firm list and registers help.
    ''' </summary>
    Private Sub LD_InitMain()
        InitializeComponentMove()
        InitializeComponentCodeExist()
        SetFirmGridFeatures(grVwFirmDetails)
        SetGridFeatures_Base(grVwExtraChargeslab, True, 5, True)
        FillFirmDetails()
        RegisterHelp(Of LanbeDexExtracharge, FrmLanbeDexExtracharge_Help)(Me)
    End Sub

    ''' <summary>
    ''' After any operation the slab grid returns to read-only with its column filters removed.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        grVwExtraChargeslab.OptionsBehavior.Editable = False
        grVwExtraChargeslab.ClearColumnsFilter()
    End Sub

    ''' <summary>
    ''' The slab grid is reset only when the base clear confirmed the clear through mbClearYes. The
    ''' cast expects the key arguments to be a CcmKeyEventArgs.
    ''' </summary>
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        If Not CType(e, CcmKeyEventArgs).mbClearYes Then
            Exit Sub
        End If

        grVwExtraChargeslab.OptionsBehavior.Editable = False
        grVwExtraChargeslab.ClearColumnsFilter()

    End Sub

    ''' <summary>
    ''' Reads the code and firm of the focused row in the all-data view and relocates the record.
    ''' For example, code X1 and firm 2 give the filter "FCCODE = 'X1'" with firm "2".
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)

        Dim RowView As DataRow = Me.grVWAllData.GetFocusedDataRow
        Dim ChargeCode As String = RowView.Item("FCCODE").ToString
        Dim FirmNo As String = RowView.Item("FNFIRMNO").ToString

        Me.FindIndex(String.Format("FCCODE = '{0}'", ChargeCode), FirmNo, True, True)
    End Sub

    ''' <summary>
    ''' Fills the navigator from the list query (mode 4), searching on FCCODE and tied to the firm
    ''' combo.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQueryString As String = moLdmasterdetails.getLDExtracharge(gcWork, 4, "", "", gcLogin, gcEncrypt)
        Dim FieldToLookIn As String() = {"FCCODE"}

        FillDNFillDisplay(lcQueryString, FieldToLookIn, Me.chkCboEditFirmNo, gcEncrypt)
    End Sub

    ''' <summary>
    ''' Returns the same mode-1 query for lnQuerySeq 3 and for every other value.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String

        If lnQuerySeq.Equals(3) Then
            Dim lcSearchQuery As String = moLdmasterdetails.getLDExtracharge(gcWork, 1, "", "", gcLogin, gcEncrypt)
            Return lcSearchQuery
        Else
            Dim lcDisplayQuery As String = moLdmasterdetails.getLDExtracharge(gcWork, 1, "", "", gcLogin, gcEncrypt)
            Return lcDisplayQuery
        End If
    End Function

    Private Sub InitializeComponentMove()
        TxtCode = ctxtChargeCode
        TxtName = ctxtChargeName
        RepChkEdit = Me.RepChkSelect
    End Sub

    Private Sub InitializeComponentCodeExist()
        moCodeExistStruct.CodeColumnName = "FCCODE"
        moCodeExistStruct.TableName =
            CStr(moZensaTroOp.getTbl_Name("", ""))
        moCodeExistStruct.NameShown = "Code"
    End Sub
    ''' <summary>
    ''' Called on Load, so the form opens with both grids read-only and the bar trimmed for LD mode.
    ''' </summary>
    Private Sub mDisableFields()
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        grVwExtraChargeslab.OptionsBehavior.Editable = False

        SetBarItems()

    End Sub

    ''' <summary>
    ''' With no code it fetches with empty code, firm and login, giving the slab template used by
    ''' Add. With a code it loads that code's slabs for the given firm.
    ''' </summary>
    Private Sub FillFirmMGrid(Optional ByVal strcomp As String = Nothing, Optional ByVal strLocCode As String = Nothing)
        Dim mquery44 As String
        If strcomp Is Nothing Then
            mquery44 = moLdmasterdetails.getLDExtracharge(gcWork, 2, "", "", "", gcEncrypt)
        Else
            mquery44 = moLdmasterdetails.getLDExtracharge(gcWork, 2, strcomp, strLocCode, gcLogin, gcEncrypt)
        End If

        ' The data source is cleared first so the grid rebinds to the new view.
        grConExtraChargeslab.DataSource = Nothing
        grConExtraChargeslab.DataSource = CommonFetch(mquery44, gcEncrypt).AsDataView()

    End Sub

    ''' <summary>
    ''' Flattens every slab row of the view into one string that is sent as a single save parameter.
    ''' With no rows the result stays String.Empty.
    ''' </summary>
    Private Function DoExtraChargeAuditInfoEntriesString() As String
        Dim lcExmKey As String = String.Empty
        ' When login is "N" (any case, under Option Compare Text) or empty, FDCREATEBY is left out
        ' of each row.
        If gcLogin = "N" Or gcLogin = "" Then
            Dim lnctr As Integer
            For lnctr = 0 To grVwExtraChargeslab.RowCount - 1 Step 1
                lcExmKey &= ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCCODE"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FNMINNOBAG"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FNFROMNOBAG"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FNPERCENT"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCDESC"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FDEFFECTIVE"))).ToString.Substring(0, 10) & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCCODE"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCMAKER"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FDEXPIRE"))).ToString.Substring(0, 10) & ""
            Next
        Else
            ' Same field order as the first branch, with FDCREATEBY inserted between FCMAKER and
            ' FDEXPIRE.
            Dim lnctr As Integer
            For lnctr = 0 To grVwExtraChargeslab.RowCount - 1 Step 1
                lcExmKey &= ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCCODE"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FNMINNOBAG"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FNFROMNOBAG"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FNPERCENT"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCDESC"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FDEFFECTIVE"))).ToString.Substring(0, 10) & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCCODE"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FCMAKER"))).ToString.Trim & "" &
                ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FDCREATEBY"))).ToString.Trim & "" &
                    ((grVwExtraChargeslab.GetRowCellValue(lnctr, "FDEXPIRE"))).ToString.Substring(0, 10) & ""
            Next
        End If
        Return lcExmKey
    End Function

    ''' <summary>
    ''' Builds the stored procedure's inputs in a fixed positional order, starting with a blank
    ''' first entry, so adding or moving an entry shifts every later parameter.
    ''' </summary>
    Private Function trySave(ByRef lcNewKey As String) As Boolean
        Dim larrSaveInput As New ArrayList
        Dim larrTemp As String()
        With larrSaveInput
            .Add("")
            .Add("" & Firms)
            .Add("" & gnClientNo)
            .Add("" & mCucat)
            .Add("" & ctxtChargeCode.Text.ToString)
            .Add("" & ctxtChargeName.Text.ToString)
            ' Assigning the Boolean checkbox state turns IsDefault into "Y" or "N" before it is
            ' added.
            IsDefault = chkSetAsDefault.Checked
            .Add("" & IsDefault)
            .Add("" & DoExtraChargeAuditInfoEntriesString())
            .Add("" & gcLogin)
            .Add("" & msSysDtToday)
        End With
        Dim larroutput As Object

        ' The procedure's result text decides the outcome below.
        larroutput = CommonExecSP("SP_MASTER_EXTRACHARGE", larrSaveInput, msSysDtToday, CCMOutputidx, garrOutParams(0), 1)

        ' Only this branch returns True, leaving the second split part, trimmed, in lcNewKey. The
        ' other branches show the returned text and return False.
        If larroutput.Substring(0, 2) = "" Then
            larrTemp = Split(CStr(larroutput), "")
            lcNewKey = larrTemp(1).Trim
        ElseIf larroutput.Contains("") Then
            larrTemp = larroutput.Split("~")
            ' IndexOf finds the start of "Key=", and adding 6 skips those four characters and two
            ' more. If "Key=" is absent, IndexOf gives -1 and the substring starts at index 5.
            lcNewKey = larrTemp(0).Substring(larrTemp(0).IndexOf("Key=") + 6)
            Dim lnDlgResult As DialogResult
            lnDlgResult = ShowMessage(lcNewKey, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            lcNewKey = CStr(larroutput)

            ShowMessage(lcNewKey, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks run in order firm, code, code existence, name. The first failure shows its tooltip
    ''' and stops, so only one problem is reported at a time.
    ''' </summary>
    Private Function CheckExtraChargeExist() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm No cannot be empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtChargeCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtChargeCode, "ExtraCharge Code cannot be empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False

        ElseIf Not CheckCodeExist(Nothing) Then
            Return False
        ElseIf ctxtChargeName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtChargeName, "ExtraCharge Name cannot be empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' Lnstr indexes moDataTable, with -1 meaning the first row. pFirmNo picks which firm's row of
    ''' the fetched record fills the panel.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Int32 = -1, Optional ByVal pFirmNo As String = Nothing)

        Dim lcQueryString As String
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        ' A pending pcExtraBrok replaces this display with a jump to that code. FindIndex then
        ' drives the display again with the field already cleared.
        If gbLdMode Then
            If Not pcExtraBrok.Equals(String.Empty) Then
                Dim lcStr As String
                lcStr = pcExtraBrok
                pcExtraBrok = String.Empty
                Me.FindIndex(String.Format("FCCODE = '{0}'", lcStr), Nothing, True, True)
                Exit Sub
            End If
        End If

        If Lnstr.Equals(-1) Then
            Lnstr = 0
        End If

        ' Already guaranteed by the early exit above, so lcQueryString is always set here.
        If moDataTable.Rows.Count > 0 Then
            Dim lcPrimaryKey As Object = moDataTable.Rows(Lnstr)("FCCODE")
            lcQueryString = moLdmasterdetails.getLDExtracharge(gcWork, 1, CStr(lcPrimaryKey), pFirmNo, gcLogin, gcEncrypt)
        End If

        ' Controls are cleared before the fetch, so a record that returns no rows leaves the panel
        ' blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        Dim lcDataTable As DataTable
        lcDataTable = CommonFetch(lcQueryString, gcEncrypt)
        Dim lnRowIndex As Integer
        If lcDataTable.Rows.Count = 0 Then Exit Sub

        Try

            lnRowIndex = 0
            ' Example: fetched rows for firms 1, 2 and 3 with pFirmNo "2" give lnRowIndex 1. With
            ' no match, row 0 is used.
            If pFirmNo IsNot Nothing Then
                Dim fltrData As List(Of Object) =
                    lcDataTable.Rows.Cast _
                        (Of Object).Where _
                        (Function(dr) dr.Item("FNFIRMNO") = pFirmNo) _
                        .Select(Function(dr) dr) _
                        .ToList

                If fltrData.Count > 0 Then
                    lnRowIndex = lcDataTable.Rows.IndexOf(DirectCast(fltrData(0), Data.DataRow))
                End If
            End If
            ctxtChargeCode.Text = CStr(nvlVal(Of String)(lcDataTable.Rows(lnRowIndex)("FCCODE")))
            ctxtChargeName.Text = CStr(nvlVal(Of String)(lcDataTable.Rows(lnRowIndex)("FCDESC")))

            ' A stored "Y" becomes True here and "N" becomes False, which CBool then reads.
            IsDefault = nvlVal(Of String)(lcDataTable.Rows(lnRowIndex)("FCISDEFAULT"))
            chkSetAsDefault.Checked = CBool(IsDefault)

            ctxtMaker.Text = CStr(nvlVal(Of String)(lcDataTable.Rows(lnRowIndex)("Maker")))
            ctxtChecker.Text = CStr(nvlVal(Of String)(lcDataTable.Rows(lnRowIndex)("Checker")))
            ctxtStatus.Text = CStr(nvlVal(Of String)(lcDataTable.Rows(lnRowIndex)("Status")))
            Dim lcFirmno As String
            lcFirmno = lcDataTable.Rows(lnRowIndex)("FNFIRMNO").ToString.Trim

            ' The firm list is refilled and refreshed before the firm is selected, and only if it
            ' is present in the list.
            FillFirmDetails()

            Me.chkCboEditFirmNo.RefreshEditValue()

            If ChkContainFirm(lcFirmno, chkCboEditFirmNo) Then
                Me.chkCboEditFirmNo.SetEditValue(lcFirmno)
            End If

            ' Loads the slab rows for this code and the firm now selected in the combo.
            FillFirmMGrid(ctxtChargeCode.Text, Me.chkCboEditFirmNo.EditValue)

            Me.grVwExtraChargeslab.Columns(0).BestFit()
            SetSelect(lcDataTable, grVwFirmDetails)

            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Keeps the navigator position in step with the row shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As System.Exception
            LD_ErrorNew(ex, Me)
        Finally
            ' The fetched table is disposed even when filling the controls fails.
            lcDataTable.Dispose()
            lcDataTable = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Ignores negative row handles, unselected firms and categories AB or AA. Otherwise it reloads
    ''' the current code for the clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "SELECT").Equals("N") Then Exit Sub

        If mCucat = "AB" Or mCucat = "AA" Then Exit Sub
        Dim larrTemp As Object = Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "FNFIRMNO")
        Dim larrtemp2 As String = Me.ctxtChargeCode.Text
        FindIndex(String.Format("FCCODE = '{0}'", larrtemp2), CStr(larrTemp), False, True)
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    ''' <summary>
    ''' The Finally block is empty, so errors from mDisableFields are not caught here.
    ''' </summary>
    Private Sub FormLoadLclll(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            mDisableFields()
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Prepares Add: the code is editable, the firm combo is cleared and focused, the default
    ''' checkbox is unchecked and the blank slab template is loaded for editing.
    ''' </summary>
    Private Sub ClearYearly()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)

        EnableFields(True)
        grconFirmDetails.DataSource = Nothing

        Me.chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        Me.chkCboEditFirmNo.Focus()

        Me.chkSetAsDefault.CheckState = CheckState.Unchecked

        FillFirmMGrid()

        grVwExtraChargeslab.OptionsBehavior.Editable = True

    End Sub

    ''' <summary>
    ''' Each flag defaults to False, so EnableFields() disables all four fields, while ClearYearly
    ''' enables only the code.
    ''' </summary>
    Private Sub EnableFields(Optional ByVal cbAllfirms As Boolean = False, Optional ByVal MAKER As Boolean = False, Optional ByVal CHECKER As Boolean = False, Optional ByVal STATUS As Boolean = False)
        Me.ctxtChargeCode.Enabled = cbAllfirms
        Me.ctxtMaker.Enabled = MAKER
        Me.ctxtChecker.Enabled = CHECKER
        Me.ctxtStatus.Enabled = STATUS
    End Sub

    ''' <summary>
    ''' Edit keeps the code and firm fixed, since the key stays locked, while both grids become
    ''' editable.
    ''' </summary>
    Private Sub EditExtraCharge()
        EnableFields()
        Me.grVwFirmDetails.OptionsBehavior.Editable = True
        Me.grVwExtraChargeslab.OptionsBehavior.Editable = True

        Me.chkCboEditFirmNo.Enabled = False

        Dim chkFocus As Boolean = ctxtChargeName.Focus()
    End Sub

    ''' <summary>
    ''' Sends the same parameter set as a save. On success the form is reset and any returned text
    ''' is shown. On failure trySave has already shown its message.
    ''' </summary>
    Private Sub DeleteExtraCharge()
        Dim lcQueryString As String = String.Empty
        If trySave(lcQueryString) Then
            CommonAfterOperation(Me.grVwFirmDetails)
        Else
            Exit Sub
        End If

        If Not lcQueryString.Equals(String.Empty) Then
            Dim lnDlgResult As DialogResult
            lnDlgResult = ShowMessage(lcQueryString, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    ''' <summary>
    ''' Relies on the toolbar's msgBoxResult: Yes validates and saves, No abandons the edit through
    ''' CommonAfterOperation, and Cancel leaves the form as it is.
    ''' </summary>
    Private Sub SaveExtraCharge()

        Dim lcQueryString As String
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not CheckExtraChargeExist() Then Exit Sub
            lcQueryString = String.Empty
            If Not trySave(lcQueryString) Then Exit Sub
            Dim lnDlgResult As DialogResult
            lnDlgResult = ShowMessage(IIf(lcQueryString.Equals(String.Empty), "", lcQueryString), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            CommonAfterOperation(Me.grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(Me.grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub

    Private Sub BrowseExtraCharge()
        Dim larrSplit As String()

        Dim lcSearchSql As String = moLdmasterdetails.getLDExtracharge(gcWork, 3, "", "", gcLogin, gcEncrypt)

        ' For encrypted SQL, only the decrypted text before SEARCH_FIELDS is passed to the search
        ' dialog.
        If gcEncrypt = "Y" Then
            lcSearchSql = CommonCryptoEngine.DecryptSql(lcSearchSql, "DISPLAY")
            Dim larrSp As String() = Split(lcSearchSql, "SEARCH_FIELDS")

            lcSearchSql = larrSp(0) & ""
        End If

        Dim frmCmSearchObj As New frmCommonSearch
        frmCmSearchObj.pcSearchFormCap = "Select " & Me.Text
        With frmCmSearchObj
            .pcColWidth = "0~0"
            .Height = 348
            .SearchSQL = lcSearchSql
            .SearchFiledsList = "FCCODE,FCDESC"

            Dim lnDlgResult As DialogResult = .ShowDialog(Me)
        End With
        ' The result is split as firm|code, and a record is located only when both parts are
        ' present.
        larrSplit = Split(frmCmSearchObj.pcSearchRetString, "|")
        frmCmSearchObj.Dispose()

        If larrSplit.Count > 1 Then
            FindIndex(String.Format("FCCODE = '{0}'", larrSplit(1)), larrSplit(0), True, False)
        End If
    End Sub
    ''' <summary>
    ''' A Nothing return string means the dialog was closed without a choice. Otherwise the first
    ''' part is used as the firm and the second as the code.
    ''' </summary>
    Private Sub BrowseExtraChargeNew()
        Dim lcFindQuery As String = moLdmasterdetails.getLDExtracharge(gcWork, 1, "", "", gcLogin, gcEncrypt)
        Dim lcFrmBrowse As New FrmCommonBrowse
        With lcFrmBrowse
            .pcBrowFormCap = "View " & Me.Text
            .pcColWidth = "0~0~160~30~100"
            .pcBrowQuery = lcFindQuery
            .pcBrowseInputString = "FCCODE,FCDESC"
            .mbmultivalue = True
            Dim lnDlgResult As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then
            Else
                Dim larrTemp2 As String()
                larrTemp2 = Split(lcFrmBrowse.pcBrowRetString, "|")
                If larrTemp2.Count > 0 Then
                    Dim lcQueryString As String = "FCCODE = '" & larrTemp2(1) & "'"
                    FindIndex(lcQueryString, larrTemp2(0), True, False)
                End If
            End If

        End With
        lcFrmBrowse.Dispose()
    End Sub
#Region " IZensatroOperation Implementation "
    ''' <summary>
    ''' Toolbar entry points. Excel, Exit and Refresh do nothing on this form, and Find opens the
    ''' search dialog while Browse opens the browse dialog.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        ClearYearly()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseExtraChargeNew()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteExtraCharge()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditExtraCharge()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        BrowseExtraCharge()
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveExtraCharge()
    End Sub

#End Region

    ''' <summary>
    ''' Reports this form's operation role as "Display Charges".
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("Display Charges", "", "", Me)
    End Function
End Class
