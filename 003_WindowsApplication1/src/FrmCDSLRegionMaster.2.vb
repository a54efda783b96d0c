' Maintains CDSL region records (region code, name, three address lines, zonal code and one or
' more firm numbers) read over the cmcdsllink database link and written through one stored
' procedure. The toolbar calls the IZensatroOperation members, which hand off to the On* methods.
' Those methods share the form controls, the mCucat action code and the navigation table behind
' DisplayRecord. Zones offered in the zonal lookup depend on the firms checked in
' chkCboEditFirmNo, so the zone list is rebuilt whenever that selection changes. Option Compare
' Text makes the = and <> string comparisons in this file case-insensitive, for example mCucat =
' "I" and the FirmNumber match in DisplayRecord.
Option Compare Text

Imports CCMService
Imports DevExpress.XtraEditors.Controls
Public Class FrmCDSLRegionMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation
    Implements IChangeDepository
    Implements IOperationRole

#Region "New"

    ''' <summary>
    ''' InitializeComponent must run first because OnInitialise reads and configures the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        OnInitialise()
    End Sub

    ''' <summary>
    ''' The depository is assigned before OnInitialise, so every initial fill runs with it already
    ''' set.
    ''' </summary>
    Public Sub New(pCurrentDp As CCMDPBase.DpDetail)

        InitializeComponent()

        AssignCurrentDp(pCurrentDp)

        OnInitialise()
    End Sub

#End Region

    ''' <summary>
    ''' Lnstr indexes moDataTable, which holds one row per region code. The display query is rerun
    ''' for that code and can return several rows, one per firm sharing the code. The row whose
    ''' FirmNumber equals pFirmNo is shown; if there is no match or no pFirmNo, the first row is
    ''' shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcQuery As String = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so the code can sit inside the SQL literal; for example,
            ' O'K becomes O''K.
            lcQuery = lcQuery & " where CROCODE = '" & moDataTable.Rows(Lnstr).Item("RegionCode").ToString().Replace("'", "''") & "'"
        End If
        ' Controls are cleared before the query, so the form stays blank when the region returns
        ' no rows.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        Dim ldrders As DataTable = GetDataTable(lcQuery)
        If ldrders.Rows.Count = 0 Then Exit Sub
        Try
            Dim lnIndx As Integer = 0
            If Not pFirmNo Is Nothing Then
                ' Rows are compared late-bound as Object, and only the first match is used.
                Dim lstDtRow = (From dtrow In ldrders.Rows.Cast(Of Object)()
                               Where dtrow.item("FirmNumber") = pFirmNo
                               Select dtrow).ToList()
                If lstDtRow.Count > 0 Then
                    lnIndx = ldrders.Rows.IndexOf(lstDtRow(0))
                End If
            End If
            ctxtRegionCode.Text = CheckForNull(Of String)(ldrders.Rows(lnIndx).Item("RegionCode"))
            ctxtRegionName.Text = CheckForNull(Of String)(ldrders.Rows(lnIndx).Item("RegionName"))
            ctxtAdd1.Text = CheckForNull(Of String)(ldrders.Rows(lnIndx).Item("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(ldrders.Rows(lnIndx).Item("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(ldrders.Rows(lnIndx).Item("Address3"))
            ' The order matters here. The firm selection is set first, then FillZonalCode builds
            ' zones for that selection and clears leZonalCode, and only then is the stored zonal
            ' code assigned. Reversing these steps would lose the zone value.
            FillAndSetDpDetails(ldrders.Rows(lnIndx).Item("FirmNumber"))
            FillZonalCode(chkCboEditFirmNo.EditValue)
            leZonalCode.EditValue = CheckForNull(Of String)(ldrders.Rows(lnIndx).Item("ZonalCode"))
            SetSelect(ldrders, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("RegionCode", ctxtRegionCode.Text, pFirmNo, Nothing, Nothing)
            ' The navigator position is synced last, after all fields are filled.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Finally disposes the query table whether the fill succeeded or CatchOperations
            ' handled an error.
            ldrders.Dispose()
            ldrders = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both constructors and ChangeCurrentDp, so a depository change redoes the full
    ''' setup, including the navigation list.
    ''' </summary>
    Private Sub OnInitialise()

        mnuBarAutomate.mnuParentFrm = frmMenu.mnucdslregion
        OnInitialiseChild()
        FillDNFillDisplay()
        SetGridFeatures(grVwFirmDetails)


    End Sub

    Private Sub OnInitialiseChild()

        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlSubFamily.StyleController = StyleController

        FillFirmDetails(Nothing, Nothing)

        ControlInfo.AssignControlInfo(Of CDSLRegion)(Me)

    End Sub

    Private Sub AssignForEventHandler()
        TxtCode = ctxtRegionCode
        TxtName = ctxtRegionName
    End Sub

    ''' <summary>
    ''' These settings drive CheckCodeExist, which ValidateOnSave calls to look for a duplicate
    ''' region code in the region table.
    ''' </summary>
    Private Sub AssignForCodeExists()
        moCodeExistStruct.CodeColumnName = "CROCODE "
        moCodeExistStruct.TableName = "tblromast@cmcdsllink "
        moCodeExistStruct.NameShown = "Region"

    End Sub


    Private Sub OnLoad_CDSLRegion()


        ' The firm grid starts read-only after load; OnEdit is what switches it to editable.
        grVwFirmDetails.OptionsBehavior.Editable = False


    End Sub

    ''' <summary>
    ''' pcDpId is a comma-separated firm list; without it the list comes from
    ''' GetFirmNumber_RegionMast. Grouping by zone with HAVING COUNT(*) equal to the number of firms
    ''' keeps only zones found under every listed firm. For example, with "101,102" the filter
    ''' becomes IN ('101','102') and HAVING count(*) = 2, so a zone present under 101 alone counts 1
    ''' and is dropped. With an empty list, all zones are grouped without a filter.
    ''' </summary>
    Private Sub FillZonalCode(Optional ByVal pcDpId As String = Nothing)
        Dim loDatasource As DataTable
        Dim lcQuery As String = " select  tblzomast.CZOCODE," & _
                                " TRIM(TBLZOMAST.CZONAME) AS CZONAME  " & _
                                " from tblzomast@cmcdsllink "
        Dim lcFirmNumber As String = String.Empty

        If Not pcDpId Is Nothing Then

            lcFirmNumber = pcDpId

        Else

            lcFirmNumber = GetFirmNumber_RegionMast()
        End If

        If Not lcFirmNumber.Equals(String.Empty) Then

            ' Each firm number is trimmed and quote-escaped, then wrapped in quotes for the IN
            ' list.
            lcQuery = lcQuery & " where nfirmnumber in  (" & String.Join(",", lcFirmNumber.Split(",").Select(Function(lcItem) "'" & lcItem.Trim().Replace("'", "''") & "'")) & ") "

        End If

        lcQuery = lcQuery & " group by czocode, czoname "

        If Not lcFirmNumber.Equals(String.Empty) Then

            lcQuery = lcQuery & " having count(*) = " & lcFirmNumber.Split(",").Count.ToString

        End If


        ' Clearing EditValue before swapping the data source keeps a zone from a previous firm
        ' selection from surviving.
        leZonalCode.EditValue = Nothing
        leZonalCode.Properties.DataSource = GetDataTable(lcQuery)
    End Sub

    ''' <summary>
    ''' Parameters are passed as name¥direction¥type¥value strings, with mCucat sent as iuact so the
    ''' same procedure serves add, edit and delete. Only a result beginning with "99" returns True,
    ''' with lcReturnMsg set to the text after the first "~". Every other result is shown to the
    ''' user here and returns False.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim lcResString As String()
        Dim lcReturn As Object
        Dim lArrlist As New ArrayList
        With lArrlist
            ' This is the output slot that carries the procedure's result string back.
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" & Firms)
            .Add("iczocode¥I¥C¥" & leZonalCode.EditValue)
            .Add("icrocode¥I¥C¥" & ctxtRegionCode.Text)
            .Add("icroname¥I¥C¥" & ctxtRegionName.Text)
            .Add("icaddress1¥I¥C¥" & ctxtAdd1.Text)
            .Add("icaddress2¥I¥C¥" & ctxtAdd2.Text)
            .Add("icaddress3¥I¥C¥" & ctxtAdd3.Text)
            .Add("iuact¥I¥C¥" & mCucat)

        End With

        lcReturn = LD_ExecProcedure("Zensatro.Sp_CdslRegionMast", lArrlist, gcUserId, gcUserPass, gcDataString(0), 1)

        ' This split is kept and reused at the end for the success message.
        lcResString = Split(lcReturn, "~")
        If lcReturn.Substring(0, 2) = "99" Then
            lcResString = Split(lcReturn, "~")
            lcReturnMsg = lcResString(1).Trim
        ElseIf lcReturn.Contains("20001") Then
            lcResString = lcReturn.Split(vbLf)
            ' The message is the first line after "20001:"; for example, "ERR-20001: Region
            ' exists" yields " Region exists".
            lcReturnMsg = lcResString(0).Substring(lcResString(0).IndexOf("20001:") + 6)
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            lcReturnMsg = lcReturn
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If

        lcReturnMsg = lcResString(1).Trim
        Return True
    End Function

    ''' <summary>
    ''' pControl is late-bound and only needs a Text property. Empty or whitespace-only text fails
    ''' and shows an exclamation tooltip on that control.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If (pControl.Text.Trim.Equals(String.Empty)) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, System.Drawing.SystemIcons.Exclamation.ToBitmap)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks stop at the first failure, so only one tooltip appears. The duplicate-code check runs
    ''' only after the region code is known to be non-blank.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then Return False
        If Not ValidateOnSave_Common(leZonalCode, "Zonal Code cannot be blank. ") Then Return False
        If Not ValidateOnSave_Common(ctxtRegionCode, "Region Code cannot be blank. ") Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not ValidateOnSave_Common(ctxtRegionName, "Region Name cannot be blank. ") Then Return False
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' GetFirmNumber returns a delimited list; everything from the last comma onward is removed, so
    ''' "101,102," becomes "101,102".
    ''' </summary>
    Private Function GetFirmNumber_RegionMast() As String
        Dim lcString As String = GetFirmNumber(",", mCucat)

        If lcString.Equals(String.Empty) Then Return String.Empty

        lcString = lcString.Substring(0, lcString.LastIndexOf(","))
        Return lcString

    End Function

    ''' <summary>
    ''' The zonal lookup events call this so a zone cannot be picked before any firm is checked.
    ''' </summary>
    Private Function CheckDpId_Blank() As Boolean


        If (chkCboEditFirmNo.Text.Trim.Equals(String.Empty)) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select DpId(s) First for Zonal selection. ")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sequence 3 omits the address columns and feeds OnFind. The default sequence adds them and
    ''' feeds DisplayRecord and OnBrowse. Each region is joined to its zone on both firm number and
    ''' zone code, and to the company on firm number to get the Dp Id. The quoted aliases are the
    ''' column names the rest of the form reads.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String

        If lnQuerySeq.Equals(3) Then

            Return (" select tblcompany.ndpid      as ""Dp Id"", " & _
                    "       tblromast.CZOCODE     as ""ZonalCode"", " & _
                    "       tblzomast.Czoname     as ""ZonalName"", " & _
                    "       tblromast.CROCODE     as ""RegionCode"", " & _
                    "       tblromast.CRONAME     as ""RegionName"", " & _
                    "       tblromast.NFIRMNUMBER as ""FirmNumber"" " & _
                    "  from tblromast@cmcdsllink " & _
                    " inner join tblzomast@cmcdsllink on tblromast.nfirmnumber = " & _
                    "                                    tblzomast.nfirmnumber " & _
                    "                                And tblromast.CZOCODE = tblzomast.CZOCODE " & _
                    " inner join tblcompany@cmcdsllink on tblcompany.nfirmnumber = " & _
                    "                                     tblromast.nfirmnumber ")

        End If

        Return (" select tblcompany.ndpid      as ""Dp Id"", " & _
                "       tblromast.CZOCODE     as ""ZonalCode"", " & _
                "       tblzomast.Czoname     as ""ZonalName"", " & _
                "       tblromast.CROCODE     as ""RegionCode"", " & _
                "       tblromast.CRONAME     as ""RegionName"", " & _
                "       tblromast.CADDRESS1   as ""Address1"", " & _
                "       tblromast.CADDRESS2   as ""Address2"", " & _
                "       tblromast.CADDRESS3   as ""Address3"", " & _
                "       tblromast.NFIRMNUMBER as ""FirmNumber"" " & _
                "  from tblromast@cmcdsllink " & _
                " inner join tblzomast@cmcdsllink on tblromast.nfirmnumber = " & _
                "                                    tblzomast.nfirmnumber " & _
                "                                And tblromast.CZOCODE = tblzomast.CZOCODE " & _
                " inner join tblcompany@cmcdsllink on tblcompany.nfirmnumber = " & _
                "                                     tblromast.nfirmnumber ")

    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by CROCODE "
    End Function

    ''' <summary>
    ''' When the main grid's focus moves, a filter on the focused region code is built and passed to
    ''' FindIndex together with that row's firm number.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lcQueryRow As DataRow = grVWAllData.GetFocusedDataRow
        Dim lcRegionCode As String = lcQueryRow.Item("RegionCode").ToString.Replace("'", "''")
        Dim lcFirmNumber As String = lcQueryRow.Item("FirmNumber").ToString
        FindIndex(String.Format("RegionCode ='{0}'", lcRegionCode), lcFirmNumber, True, True)
    End Sub

    ''' <summary>
    ''' The navigation list holds one row per distinct region code across all firms; DisplayRecord
    ''' then picks the firm within the region.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String = " select CROCODE as ""RegionCode"" " & _
                                "from tblromast@cmcdsllink " & _
                                " group by CROCODE " & _
                                " order by CROCODE "

        FillDNFillDisplay(lcQuery, {"RegionCode"}, chkCboEditFirmNo)
    End Sub

    Private Sub FrmCDSLRegionmaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub


    Private Sub FrmCDSLRegionmaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            OnLoad_CDSLRegion()
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Row handles below zero, rows whose Select cell is "0", and insert or update modes are
    ''' ignored. Otherwise the current region is redisplayed under the clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub

        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub
        If (mCucat = "I") Or (mCucat = "U") Then Exit Sub
        Dim lcResult As Object
        lcResult = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcRegion As String = ctxtRegionCode.Text.Replace("'", "''")
        FindIndex(String.Format("RegionCode ='{0}'", lcRegion), lcResult, False, True)
    End Sub

    ''' <summary>
    ''' Closing the firm checklist rebuilds the zone list for the newly checked firms.
    ''' </summary>
    Private Sub chkCboEditDPID_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        FillZonalCode()
    End Sub


    ''' <summary>
    ''' This only shows the tooltip; the popup still opens.
    ''' </summary>
    Private Sub leZonalCode_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles leZonalCode.Popup
        CheckDpId_Blank()
    End Sub

    Private Sub leZonalCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leZonalCode.KeyDown

        ' Up and Down keys pass through; any other key is swallowed while no firm is checked.
        If {Keys.Up, Keys.Down}.Contains(e.KeyCode) Then Exit Sub

        If Not CheckDpId_Blank() Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A wheel scroll on the closed lookup would change the zone, so it is blocked while no firm is
    ''' checked.
    ''' </summary>
    Private Sub leZonalCode_Properties_MouseWheel(sender As Object, e As MouseEventArgs) Handles leZonalCode.Properties.MouseWheel


        If leZonalCode.IsPopupOpen Then Exit Sub

        If Not CheckDpId_Blank() Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' msgBoxResult comes from the menu bar's confirmation. Yes validates and runs the procedure.
    ''' No discards the changes through CommonAfterOperation without saving. Cancel leaves the form
    ''' as it is.
    ''' </summary>
    Private Sub OnSave()
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If Not ValidateOnSave() Then Exit Sub


            Dim LcReturnMsg As String = String.Empty

            If Not CallProcedure(LcReturnMsg) Then Exit Sub

            ZensatroShowMessage(LcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' All controls are enabled, the firm grid and checks are cleared, and the zone list is rebuilt
    ''' for the now-empty firm selection.
    ''' </summary>
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRegionCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        FillZonalCode()

    End Sub

    ''' <summary>
    ''' The browse grid runs the full display query in region-code order. After the dialog closes,
    ''' the focused row's FirmNumber and RegionCode locate that record on this form. The
    ''' DataSourceChanged handler is attached only while the dialog is in use.
    ''' </summary>
    Private Sub OnBrowse()
        Dim lcBrowQry As String = String.Empty
        Dim lcLookupGrid As New FrmCommonBrowse
        lcBrowQry = GetDisplayQuery() & GetOrderBy()

        With lcLookupGrid
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcColWidth = "80,80,150,100,100,100,80,80,80"
            .Width = 1000
            .pcBrowQuery = lcBrowQry
            .pcBrowseInputString = "nfirmnumber,czocode,czoname,caddress1,caddress2,caddress3,cstate,ccity,cpin"
            .mbmultivalue = True


            AddHandler lcLookupGrid.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)


            ' A Nothing return string means no row was chosen, so nothing is located.
            If .pcBrowRetString Is Nothing Then Exit Sub

            Dim lMultivalue As String() = Split(lcLookupGrid.pcBrowRetString, ",")

            If lMultivalue.Count > 0 Then
                Dim lcFirmnumber As Object = lcLookupGrid.grvwBrowse.GetRowCellValue(lcLookupGrid.grvwBrowse.FocusedRowHandle, "FirmNumber")
                Dim lcRegioncode As Object = lcLookupGrid.grvwBrowse.GetRowCellValue(lcLookupGrid.grvwBrowse.FocusedRowHandle, "RegionCode")
                Dim lcFind As Object
                lcFind = " RegionCode = '" & Convert.ToString(lcRegioncode).Replace("'", "''") & "'"
                FindIndex(lcFind, lcFirmnumber, True, False)
            End If
            RemoveHandler lcLookupGrid.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            lcLookupGrid = Nothing
        End With

    End Sub

    ''' <summary>
    ''' The search dialog uses query sequence 3. Its return string splits on "¥" into values in that
    ''' query's column order: Dp Id, ZonalCode, ZonalName, RegionCode, RegionName, FirmNumber. That
    ''' order is why index 3 is used as the region code and index 5 as the firm number.
    ''' </summary>
    Private Sub OnFind()
        Dim lcFindSql As String = GetDisplayQuery(3)

        Dim lcFindGrid As New frmCommonSearch

        lcFindGrid.pcSearchFormCap = "Find :" & Me.Text

        With lcFindGrid
            .pcColWidth = "80,80,150,80,80,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcFindSql
            .OrderBy = GetOrderBy()

            .SearchFiledsList = "LD-DP ID§tblcompany.ndpid¥" & _
                              "LD-Zonal Code§tblromast.CZOCODE¥" & _
                              "LD-Zonal Name§tblzomast.Czoname¥" & _
                              "LD-Region Code§tblromast.CROCODE¥" & _
                              "LD-Region Name§tblromast.CRONAME "

            AddHandler lcFindGrid.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
            Dim lcArray As String() = Split(lcFindGrid.pcSearchRetString, "¥")
            If lcArray.Count > 1 Then
                Dim lcFindString As String
                lcFindString = " RegionCode = '" & lcArray(3).Replace("'", "''") & "'"
                FindIndex(lcFindString, lcArray(5), True, False)
            End If
            RemoveHandler lcFindGrid.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            lcFindGrid = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Delete uses the same procedure as save, with the action taken from mCucat. The success text
    ''' is shown only when the procedure returns a non-empty message.
    ''' </summary>
    Private Sub OnDelete()
        Dim substring As String = String.Empty

        If CallProcedure(substring) Then
            CommonAfterOperation(grVwFirmDetails)  'Call CommonAfterOperation only when only sp is success.
            If Not substring.Equals(String.Empty) Then ZensatroShowMessage(substring, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub

    ''' <summary>
    ''' Code, firm selection and zone are locked because they identify the record; only the name,
    ''' address fields and firm grid stay editable.
    ''' </summary>
    Private Sub OnEdit()
        ctxtRegionCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        leZonalCode.Enabled = False
        ctxtRegionName.Focus()

    End Sub

    ''' <summary>
    ''' The IZensatroOperation members only forward to the matching On* methods.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    ''' <summary>
    ''' DpShown is assigned once per depository, in turn. The LD and NSDL region forms are given by
    ''' type, and this form instance is given as the CDSL one.
    ''' </summary>
    Private Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, GetType(frmLDRegionmaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmNSDLRegionMaster))
    End Sub

    ''' <summary>
    ''' A depository change reruns the whole initialisation so the lists reload.
    ''' </summary>
    Private Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        OnInitialise()
    End Sub

    ''' <summary>
    ''' These are the role names checked for add, edit and delete permission on this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        GetOperationRole = New CCMRole("CdslRegionmasterAdd", "CdslRegionmasterEdit", "CdslRegionmasterDel", Me)
    End Function
End Class
