' Maintains promoter definitions for a client, as a form that works against either the CDSL or the
' NSDL depository. The user picks a DP ID and a client BO ID and fills an ISIN grid. The grid's
' code column uses a lookup bound to the full ISIN list, and its name column is filled from that
' list when focus leaves a cell. On save or delete, GetProcedure writes the grid rows to a CSV
' file, copies it to the depository output folder and calls a stored procedure with the client,
' mCucat and the file name; a reply starting with "99" reloads the data. GetLink picks the
' database link for each query, and the helper made in FillDNFillDisplay supplies the display,
' find and browse queries.
Option Compare Text
Imports CCMService.Authentication
Imports CCMService.Entity.Common
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
''' <summary>
''' Option Compare Text above makes every = comparison of strings in this class ignore case, so
''' mCucat = "I" also matches "i".
''' </summary>
Public Class frmCDSLPromotersDefMasters
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole
    ''' <summary>
    ''' Created fresh in each FillDNFillDisplay call, which OnInitialize makes before anything else
    ''' reads it; GetDisplayQuery, find and browse all go through it.
    ''' </summary>
    Private moHelper As ClsCDSLPromotersDefMaster_Helper = Nothing
    ''' <summary>
    ''' Full ISIN list (code and short name) loaded by GetISINCode; it feeds the code lookup and the
    ''' name fill in GrVwISINDetails_FocusedColumnChanged.
    ''' </summary>
    Private moDtISINCode As New DataTable
    Public RepoLeGrISIN As New RepositoryItemGridLookUpEdit
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.OnInitialize()
    End Sub
    ''' <summary>
    ''' The passed depository is assigned before OnInitialize runs, so the link, menu and caption
    ''' choices made there happen after it is set.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        Me.InitializeComponent()
        Me.AssignCurrentDp(pCurrentDp)
        Me.OnInitialize()
    End Sub
    ''' <summary>
    ''' Add mode reloads the ISIN lookup, which also makes the ISIN grid editable, and empties the
    ''' firm grid; ISINName stays read-only because it is filled from the lookup.
    ''' </summary>
    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        Me.chkCboEditFirmNo.Focus()
        GetISINCode()
        grconFirmDetails.DataSource = Nothing
        GrVwISINDetails.Columns("ISINName").OptionsColumn.AllowEdit = False
    End Sub
    ''' <summary>
    ''' Edit mode does the same as add but keeps the firm grid's rows.
    ''' </summary>
    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        Me.chkCboEditFirmNo.Focus()
        GetISINCode()
        GrVwISINDetails.Columns("ISINName").OptionsColumn.AllowEdit = False

    End Sub
    ''' <summary>
    ''' Delete follows the same file-and-procedure path as save; the action sent to the procedure
    ''' comes from mCucat.
    ''' </summary>
    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        GetProcedure()
        CommonAfterOperation(grVwFirmDetails)
    End Sub
    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    ''' <summary>
    ''' Needs a client code, else it shows a tooltip and returns before any file is written. Each
    ''' ISIN row becomes a line "code,name", followed by one closing ",,,," line; an empty grid
    ''' gives an empty file.
    ''' </summary>
    Private Sub GetProcedure()
        If cTxtClientCode.Text = "" Then
            moCcmTooltip.ShowToolTip(cTxtClientCode, "Client Code cannot be left Blank.", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomRight, True)
            Exit Sub
        End If
        ' With nine random letters, the name looks like ClProme + ABCDEFGHI + .csv.
        Dim lcbulkfilename As String = "ClProme" & GetRandomFileName() & ".csv"

        Dim writer As New StreamWriter(gcLocalOutPutFolder & "\" & lcbulkfilename, False, System.Text.Encoding.Default)

        Dim InputString As String = ""

        Dim reply As String = ""
        Try
        If Me.GrVwISINDetails.RowCount <> 0 Then
            With Me.GrVwISINDetails
                For lnCount As Integer = 0 To .RowCount - 1
                    InputString = InputString & .GetRowCellValue(lnCount, "ISINCode") & ","
                    InputString = InputString & .GetRowCellValue(lnCount, "ISINName")
                    writer.WriteLine(InputString)
                    InputString = ""
                Next
                writer.WriteLine(",,,,")
            End With
        End If
        Finally
            writer.Close()
        End Try

        Dim strdestination As String = ""
        ' The local file is copied to the NSDL or CDSL output share that matches the current link;
        ' the directory passed to the procedure is fixed per depository.
        If GetLink() = "cmnsdllink" Then
            strdestination = gcNSDLoutput & "\nsdloutput\" & lcbulkfilename
        Else
            strdestination = gcCDSLoutput & "\cdsloutput\" & lcbulkfilename
        End If
        FileCopy(gcLocalOutPutFolder & "\" & lcbulkfilename, strdestination)
        Dim Lcalarraylist1 As New ArrayList
        ' Each entry joins a procedure parameter name to its value with ¥ separators; the client
        ' code and file name are read by the procedure to find the CSV.
        With Lcalarraylist1
            .Add("Oresult¥O¥C¥")
            .Add("infirmnumber¥I¥N¥2")
            .Add("iuact¥I¥C¥" + mCucat)
            .Add("icclientid¥I¥C¥" + cTxtClientCode.Text)
            If GetLink() = "cmnsdllink" Then
                .Add("icParam¥I¥C¥NSDL")
                .Add("icfilename ¥I¥C¥" + lcbulkfilename)
                .Add("icfiledirectory¥I¥C¥D:\NSDLOUTPUT")
            Else
                .Add("icParam¥I¥C¥CDSL")
                .Add("icfilename ¥I¥C¥" + lcbulkfilename)
                .Add("icfiledirectory¥I¥C¥D:\CDSLOUTPUT")
            End If
        End With
        reply = LD_ExecProcedure("ZENSATRO.SP_CDSLPromotersMaster", Lcalarraylist1, gcUserId, gcUserPass, gcDataString(0), 1)
        ' The first two characters of the reply are a status and the rest is the message, so the
        ' reply must hold at least two characters. Only "99" ends the operation and reloads the
        ' data; any other status leaves the form as it is for correction.
        If reply.Substring(0, 2) <> "99" Then
            XtraMessageBox.Show(reply.Substring(2), " ZENSATRO - Promoters Def Master")
        Else
            XtraMessageBox.Show(reply.Substring(2), " ZENSATRO - Promoters Def Master")
            CommonAfterOperation(Nothing)
            GetAllData()
        End If
    End Sub
    ''' <summary>
    ''' Acts on the answer to the menu bar's save prompt: Yes submits, while No and Cancel both end
    ''' the operation without writing anything; any other result does nothing.
    ''' </summary>
    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            GetProcedure()
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            CommonAfterOperation(Nothing)
        End If
    End Sub
    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        moHelper.GetFind_helper()
    End Sub
    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        moHelper.GetBrowse_Helper()
    End Sub
    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub
    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit

    End Sub
    ''' <summary>
    ''' After the base handling, the ISIN grid is locked again; it becomes editable only through
    ''' GetISINCode.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        GrVwISINDetails.OptionsBehavior.Editable = False
    End Sub
    ''' <summary>
    ''' While mCucat is "I" or "U" the form is never cleared here; otherwise only Escape clears it,
    ''' and then the ISIN grid is locked.
    ''' </summary>
    Public Overrides Sub ClearForm(ByVal e As KeyEventArgs, ByRef grVwFirmDetails As GridView)
        If (mCucat = "I" OrElse mCucat = "U") Then

        ElseIf Not e.KeyCode = Keys.Escape Then
            Exit Sub
        Else
            MyBase.ClearForm(e, grVwFirmDetails)
            GrVwISINDetails.OptionsBehavior.Editable = False
        End If
    End Sub
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        GetDisplayQuery()
    End Sub
    ''' <summary>
    ''' Finds the record matching the focused row's client BO ID and ISIN code; the values go into
    ''' the filter unescaped.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dr As DataRow = grVWAllData.GetFocusedDataRow
        Dim lcClientBoId As String = dr("ClientBoId").ToString
        FindIndex(String.Format("ClientBoId ='{0}' AND ISINCode ='{1}'", lcClientBoId, dr("ISINCode").ToString), Nothing, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        moHelper = New ClsCDSLPromotersDefMaster_Helper(Me)
        moHelper.FillDnFillDisplay_Helper()
    End Sub
    ''' <summary>
    ''' Returns the helper's base display query; DisplayRecord starts from the same text and appends
    ''' its filters.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moHelper.GetDisplayrecord()
    End Function
    ''' <summary>
    ''' Builds nine letters: 26 * NextDouble() + 65 truncates to 65..90, so NextDouble 0.5 gives 78,
    ''' the letter N. On any exception it returns an empty string.
    ''' </summary>
    Public Function GetRandomFileName() As String
        Try
            Dim rnd As New Random
            Dim i As Integer
            Dim tmpValue As String
            Dim result As String = ""
            For i = 0 To 8
                tmpValue = Chr(Int((26 * rnd.NextDouble()) + 65))
                result &= tmpValue
            Next
            Return result
        Catch ex As Exception
            Return ""

        End Try
    End Function
    ''' <summary>
    ''' The order matters: the helper must exist before the ISIN lookup or any display query runs.
    ''' Rerun on depository change so menu parent, link, lookup and caption all follow the current
    ''' DP.
    ''' </summary>
    Private Sub OnInitialize()
        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, frmMenu.mnuCDSLPromotersMast, frmMenu.mnuNSDLPromotersMaster)
        Me.FillDNFillDisplay()
        GetISINCode()
        Me.Text = GetProperValue(Nothing, "CDSL Promoters Master", "NSDL Promoters Master")
    End Sub

    ''' <summary>
    ''' lnStr is a row index given as text into moDataTable. When rows exist, the display query is
    ''' narrowed to that row's firm, client and ISIN, with single quotes doubled, and the ISIN query
    ''' is narrowed to the same ISIN code.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal lnStr As String = Nothing, Optional pFirmNo As String = Nothing)
        Dim lcQuery As String = ""
        Dim lcQuery2 As String = ""
        Dim lcErrString As String = ""
        lcQuery = lcQuery & moHelper.GetDisplayrecord
        Dim ldt1 As New DataTable
        Dim lcQuery1 As String = ""
        If moDataTable.Rows.Count > 0 Then
            lcQuery = lcQuery & " and tblpromoters.nfirmnumber = " & Me.moDataTable.Rows(lnStr)("FirmNumber").ToString & " "
            lcQuery = lcQuery & " and tblpromoters.cclientboid = '" & Me.moDataTable.Rows(lnStr)("ClientBoId").ToString.Replace("'", "''") & "'"
            lcQuery = lcQuery & " and tblpromoters.cisincode = '" & Me.moDataTable.Rows(lnStr)("ISINCode").ToString.Replace("'", "''") & "' "
        End If
        lcQuery1 = lcQuery1 & "  select tblisin.cisincode as ""ISINCode"",tblisin.cisinshortname as ""ISINName"" from tblisin@" & GetLink() & " "
        If moDataTable.Rows.Count > 0 Then
            lcQuery1 = lcQuery1 & "  where tblisin.cisincode='" & Me.moDataTable.Rows(lnStr)("ISINCode").ToString.Replace("'", "''") & "'"
        End If
        ldt1 = LD_DataTable(lcQuery1, gcUserId, gcUserPass, gcDataString(0), lcErrString)
        Dim moDtDisplayRecord As New DataTable
        moDtDisplayRecord = (LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrString))
        ' pFirmNo picks which returned row supplies the firm number for FillAndSetDpDetails; with
        ' no match, or none given, row 0 is used. The header fields always come from row 0.
        Dim firmno As Integer = 0
        If Not pFirmNo Is Nothing Then
            Dim firmset = From dtrow In moDtDisplayRecord.Rows Where dtrow("FirmNumber") = pFirmNo
            If firmset.Count > 0 Then
                firmno = moDtDisplayRecord.Rows.IndexOf(firmset(0))
            End If
        End If

        If moDtDisplayRecord.Rows.Count > 0 Then
            Me.chkCboEditFirmNo.Text = moDtDisplayRecord.Rows(0)("Dp ID").ToString
            Me.cTxtClientCode.Text = moDtDisplayRecord.Rows(0)("ClientBoId").ToString
            Me.cTxtClientName.Text = moDtDisplayRecord.Rows(0)("ClientName").ToString
            Me.chkCboEditFirmNo.Text = moDtDisplayRecord.Rows(0)("Dp ID").ToString
            FillAndSetDpDetails(moDtDisplayRecord.Rows(firmno)("FirmNumber"))
            Me.SetSelect(moDtDisplayRecord, grVwFirmDetails)
            grVwFirmDetails.RefreshData()
        End If
        If Not pFirmNo Is Nothing Then
            Me.FocusProperRow(pFirmNo, grVwFirmDetails)
        End If

        ' With no rows in moDataTable the ISIN query is unfiltered, so only its first row is
        ' copied into a new two-column table; otherwise the filtered result is bound as it is.
        If ldt1.Rows.Count > 0 Then
            If moDataTable.Rows.Count = 0 Then
                Dim ldt12 As New DataTable
                ldt12.Columns.Add("ISINCode")
                ldt12.Columns.Add("ISINName")
                ldt12.Rows.Add(ldt1.Rows(0)("ISINCode").ToString, ldt1.Rows(0)("ISINName").ToString)
                GrConISINDetails.DataSource = ldt12
            Else
                GrConISINDetails.DataSource = ldt1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Chooses the CDSL or NSDL link name in the same argument order that OnInitialize uses for the
    ''' menu and caption, so queries follow the form's depository.
    ''' </summary>
    Private Function GetLink() As String
        Return GetProperValue("", "cmcdsllink", "cmnsdllink")
    End Function


    ''' <summary>
    ''' Opens the shared search dialog over clients of the DP ID typed in the combo; the NSDL branch
    ''' matches it to cdpid and the CDSL branch to ndpid. The dialog returns "BOID¥Name", and an
    ''' empty return leaves both fields as they were.
    ''' </summary>
    Private Sub GetClientCode()
        Dim StrMessage As String = ""
        Dim lcErrString As String = ""
        Dim lcQuery As String = ""
        Dim ldt1 As New DataTable
        Dim ldt2 As New DataTable
        Dim frmCommonSearch As New frmCommonSearch
        pHelpon = ""
        lcQuery = ""
        lcQuery &= " select tblclientmaster.cclientboid as ""ClientBOID"",tblclientmaster.cclientname as ""ClientName"""
        If GetLink() = "cmnsdllink" Then
            lcQuery &= " from dpnsdl.TBLCLIENTMASTER@" & GetLink() & ", tblcompany@" & GetLink() & ""
            lcQuery &= " where TBLCLIENTMASTER.nfirmnumber = tblcompany.nfirmnumber"
            lcQuery &= " and tblcompany.cdpid = '" & Me.chkCboEditFirmNo.Text.Replace("'", "''") & "'"
        Else
            lcQuery &= " from dpcdsl.TBLCLIENTMASTER@" & GetLink() & ", tblcompany@" & GetLink() & ""
            lcQuery &= " where TBLCLIENTMASTER.nfirmnumber = tblcompany.nfirmnumber"
            lcQuery &= " and tblcompany.ndpid = '" & Me.chkCboEditFirmNo.Text.Replace("'", "''") & "'"
        End If
        With frmCommonSearch
            .pcSearchFormCap = " Search : Client Code"
            .SearchFiledsList = "ClientBOID§tblclientmaster.cclientboid¥ClientName§tblclientmaster.cclientname"
            .SearchSQL = lcQuery
            .ShowDialog(Me)
        End With
        Dim lcArr() As String = Split(frmCommonSearch.pcSearchRetString, "¥")
        If frmCommonSearch.pcSearchRetString <> "" Then
            Me.cTxtClientCode.Text = lcArr(0)
            Me.cTxtClientName.Text = lcArr(1)
        End If
    End Sub
    ''' <summary>
    ''' Clearing DataSource before assigning it makes the lookup rebind to the freshly loaded list;
    ''' code is both display and value, so the grid cell stores the ISIN code.
    ''' </summary>
    Private Sub GetISINCode()
        Dim lcErrString As String = ""
        Dim lcQuery As String = ""
        lcQuery = " select tblisin.cisincode as ""ISINCode"",tblisin.cisinshortname as ""ISINName"" from tblisin@" & GetLink() & ""
        moDtISINCode = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrString)
        With RepositoryItemSearchLookUpEdit1

            .DataSource = Nothing
            .DataSource = moDtISINCode
            .DisplayMember = "ISINCode"
            .ValueMember = "ISINCode"
            .ImmediatePopup = True
            .PopupFilterMode = PopupFilterMode.Default
            .ShowDropDown = ShowDropDown.SingleClick
            .ShowPopupShadow = False
            .PopupSizeable = False

        End With
        Me.GrConISINDetails.RepositoryItems.Add(RepositoryItemSearchLookUpEdit1)
        GrVwISINDetails.Columns("ISINCode").ColumnEdit = RepositoryItemSearchLookUpEdit1
        GrVwISINDetails.OptionsBehavior.Editable = True
    End Sub

    ''' <summary>
    ''' Whenever the client code changes, focus moves straight to the ISIN grid for entry.
    ''' </summary>
    Private Sub cTxtClientCode_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtClientCode.EditValueChanged
        Me.GrConISINDetails.Focus()
    End Sub

    Private Sub lcchkFirmCombo_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCboEditFirmNo.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.chkCboEditFirmNo.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Enter on a row whose code and name are both empty shows a tooltip and adds nothing;
    ''' otherwise a new row is added unless mCucat is "R". Delete removes the selected rows only
    ''' after a Yes answer.
    ''' </summary>
    Private Sub GrVwISINDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles GrVwISINDetails.KeyDown
        If e.KeyCode = Keys.Enter Then
            If GrVwISINDetails.GetFocusedRowCellValue("ISINCode").ToString = "" And GrVwISINDetails.GetFocusedRowCellValue("ISINName").ToString = "" Then
                moCcmTooltip.ShowToolTip("ISIN code cannot be left Blank.", GrVwISINDetails, GrVwISINDetails.FocusedRowHandle.ToString, GrVwISINDetails.Columns("ISINCode"), System.Drawing.SystemIcons.Exclamation.ToBitmap)

                Exit Sub
            ElseIf Not mCucat = "R" Then
                GrVwISINDetails.AddNewRow()
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            If XtraMessageBox.Show("Do You want to Delete this row", "ZENSATRO - Promoters Def Master", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                GrVwISINDetails.DeleteSelectedRows()
            End If
        End If
    End Sub

    Private Sub cTxtClientCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtClientCode.KeyDown
        If e.KeyCode = Keys.F2 Then
            GetClientCode()
        End If
    End Sub

    ''' <summary>
    ''' Keeps focus on the DP ID combo while it is empty, except when mCucat is "R".
    ''' </summary>
    Private Sub lcchkFirmCombo_Validating(sender As Object, e As CancelEventArgs) Handles chkCboEditFirmNo.Validating
        If Me.chkCboEditFirmNo.Text = "" And Not mCucat = "R" Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Dp ID cannot be left Blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomRight, True)
            e.Cancel = True
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' A blank code, or one not found in tblclmast over the current link, cancels validation so
    ''' focus stays; a found code fills the client name from the first match.
    ''' </summary>
    Private Sub cTxtClientCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtClientCode.Validating
        If Me.cTxtClientCode.Text = "" Then
            moCcmTooltip.ShowToolTip(cTxtClientCode, "Client Code cannot be left Blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomRight, True)
            e.Cancel = True
            Exit Sub
        Else
            Dim lcErrString As String = ""
            Dim lcQuery As String = ""
            Dim ldt1 As New DataTable
            lcQuery = ""
            lcQuery = lcQuery & " select tblclmast.cclientboid, tblclmast.cclientname as ""ClientName"" from tblclmast@" & GetLink() & "  where tblclmast.cclientboid='" & Me.cTxtClientCode.Text.Replace("'", "''") & "'"
            ldt1 = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrString)
            If ldt1.Rows.Count = 0 Then
                moCcmTooltip.ShowToolTip(cTxtClientCode, "Enter valid Client Code.", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomRight, True)
                e.Cancel = True
            Else
                Me.cTxtClientName.Text = ldt1.Rows(0)("ClientName").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills ISINName for the focused row from the loaded list when the user moves between columns;
    ''' an unknown code gives Nothing, which clears the name. It does nothing when the list or the
    ''' grid is empty.
    ''' </summary>
    Private Sub GrVwISINDetails_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GrVwISINDetails.FocusedColumnChanged
        If moDtISINCode.Rows.Count > 0 Then
            If Not GrVwISINDetails.RowCount.ToString = "0" Then
                If GrVwISINDetails.GetFocusedRowCellValue("ISINCode").ToString = Nothing Then
                    Exit Sub
                End If
                Dim ISINName As String = ""
                ISINName = (From dr As DataRow In moDtISINCode.Rows Where dr("ISINCode") = GrVwISINDetails.GetFocusedRowCellValue("ISINCode") Select dr("ISINName")).FirstOrDefault()
                GrVwISINDetails.SetFocusedRowCellValue("ISINName", ISINName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Assigns a CDSL detail and then an NSDL detail to DpShown, in that order.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me)
    End Sub
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        Me.OnInitialize()
    End Sub
    ''' <summary>
    ''' Role names for add, edit and delete follow the current depository; a depository other than
    ''' CDSL or NSDL gives Nothing.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        If Me.CurrentDp = CCMDPBase.Depository.CDSL Then
            Return New CCMRole("CDSLPromotersDefMastAdd", "CDSLPromotersDefMastEdit", "CDSLPromotersDefMastDel", Me)
        ElseIf Me.CurrentDp = CCMDPBase.Depository.NSDL Then
            Return New CCMRole("NSDLPromotersDefMastAdd", "NSDLPromotersDefMastEdit", "NSDLPromotersDefMastDel", Me)
        End If
        Return Nothing
    End Function

    Private Sub frmCDSLPromotersDefMasters_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
