' Maintains instrument master records: a data navigator steps through INSTRUMENT_MASTER rows, the
' header editors show the current instrument, and a firm grid ticks the firms linked to it.
' Toolbar items switch the screen between browse, new and edit, and saving goes through one stored
' procedure call. DataNavigator_data fills dtMaster, which must hold at least one row before Load
' and CancelClick read row 0. GridInstrumentExpDisplay fills the header editors and InstrumentExp,
' then GetData_Firm_Instrument_Display reads the instrument text back from the header to set the
' Active ticks. Option Compare Text makes every = and <> string test here case-insensitive,
' including toolbar item name matching.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports CommonFunctionCodes
Imports DevExpress.Utils
Imports TORVEDOR

Public Class FrmInstrumentMaster
    Implements IMenuDetails
    ''' <summary>
    ''' Replaced whenever Firmdetailsgrid or GetData_Firm_Instrument_Display runs; the latter
    ''' changes its Active column in place to tick linked firms.
    ''' </summary>
    Dim dtFirmGrid As New DataTable
    Dim MyToolBar As New LDToolBar
    ''' <summary>
    ''' Rows linking the current instrument to firms, joined on Firm ID against dtFirmGrid to decide
    ''' which firms get ticked.
    ''' </summary>
    Dim dtInstrumentTypeGrid As New DataTable
    ''' <summary>
    ''' Navigator source; Load and CancelClick read Rows(0) directly, so an empty table throws
    ''' there.
    ''' </summary>
    Dim dtMaster As DataTable = New DataTable
    ''' <summary>
    ''' FIRM_CODE of the first header row found by GridInstrumentExpDisplay; SaveRecord sends it as
    ''' the template value unless the action is New.
    ''' </summary>
    Dim InstrumentExp As String
    Dim commonFunctionCodes As New LDcommonFunctions
    ''' <summary>
    ''' Position in dtMaster set by the last navigator click; the firm grid focus handler and
    ''' lovFirm read the instrument from this row.
    ''' </summary>
    Dim index As Integer
    Dim MbFlag As Boolean
    ''' <summary>
    ''' Last action set by New_Click, Edit_Click or Save_Click; SaveRecord sends it as the mode and
    ''' uses it to choose the template value.
    ''' </summary>
    Dim MpStrAction As String = ""
    Dim ToolTipController1 As New CCMToolTipCtrl
    Dim clsInstrumnetMaster As clsLdmasterdetails = New clsLdmasterdetails

    ''' <summary>
    ''' Escape only asks for confirmation and, on Yes, reverts to browse mode through CancelClick;
    ''' it does not close the window, and No or Cancel leave everything as is.
    ''' </summary>
    Private Sub FrmInstrumentMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            If XtraMessageBox.Show("Are you sure want to close this window?", CommonConstants.MsgboxCaption, MessageBoxButtons.YesNoCancel) = System.Windows.Forms.DialogResult.Yes Then
                CancelClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Order matters: the navigator table must be loaded before row 0 is read for the header, and
    ''' the firm grid is bound before the first instrument's links are ticked.
    ''' </summary>
    Private Sub FrmInstrumentMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0
        Dim aitem As New ArrayList
        aitem.Add(tl_new)
        aitem.Add(tl_Edit)
        aitem.Add(tl_Save)
        aitem.Add(tl_Cancel)
        aitem.Add(tl_last)
        aitem.Add(tl_Next)
        aitem.Add(tl_Previous)
        MyToolBar.LD_ToolBar(Me, LDBarManger, MainBar, aitem)
        DataNavigator_data()
        GridInstrumentExpDisplay(dtMaster.Rows(0).Item("INSTRUMENT").ToString)
        Instrumentdetailsgrid()
        commonFunctionCodes.LD_EnableChange(Me, False)
        Firmdetailsgrid()
        GetData_Firm_Instrument_Display(dtMaster.Rows(0).Item("INSTRUMENT"))
        MyToolBar.LD_EnableDisableToolBar(Me.LDBarManger, tl_new)
    End Sub
    ''' <summary>
    ''' The target index starts from the navigator's current Position and is moved by the button
    ''' type; for example Position 3 with Next gives 4, and Prev at Position 0 gives -1.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        index = dnFillDisplay.Position
        If e.Button.ButtonType = NavigatorButtonType.First Then
            index = 0
        ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
            index = index + 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
            index = dtMaster.Rows.Count - 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
            index = index - 1
        End If
        ' Out-of-range targets refresh nothing, but index still keeps the out-of-range value.
        If index >= 0 And index <= dtMaster.Rows.Count - 1 Then
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuInstrumentMaster)
            GridInstrumentExpDisplay(dtMaster.Rows(index).Item("INSTRUMENT").ToString)
            ' Reads the instrument from the header editor, which the previous call has just filled
            ' from the selected row.
            GetData_Firm_Instrument_Display(cTxtInstrumentType.Text)
        End If
    End Sub
    ''' <summary>
    ''' Only a ticked firm (Active is 1) refreshes the header. The instrument comes from index, so
    ''' it follows the last navigator move (0 until one is made).
    ''' </summary>
    Private Sub grVwFirm_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        If grVwFirm.RowCount > 0 Then
            ' Active holds 0 or 1 as set by GetData_Firm_Instrument_Display, so unticked firms are
            ' ignored.
            If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Active") = 1 Then
                ' The firm ID goes in as the second argument, which GridInstrumentExpDisplay
                ' matches against INSTRUMENT_SYMBOL.
                GridInstrumentExpDisplay(dtMaster.Rows(index).Item("INSTRUMENT"), grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Firm ID"))
                ChkCmbFirm.Text = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Firm")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the header and then the firm ticks from the focused detail row; the second call
    ''' depends on the first having set cTxtInstrumentType.Text.
    ''' </summary>
    Private Sub grVwInstrumentDetails_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwInstrumentDetails.FocusedRowChanged
        If grVwInstrumentDetails.RowCount > 0 Then
            GridInstrumentExpDisplay(grVwInstrumentDetails.GetRowCellValue(grVwInstrumentDetails.FocusedRowHandle, "Instrument Type"), grVwInstrumentDetails.GetRowCellValue(grVwInstrumentDetails.FocusedRowHandle, "Firm"))
            GetData_Firm_Instrument_Display(cTxtInstrumentType.Text, grVwInstrumentDetails.GetRowCellValue(grVwInstrumentDetails.FocusedRowHandle, "Firm"))
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name; the last, next and previous items open the firm
    ''' lookup, the instrument type lookup and the exit prompt.
    ''' </summary>
    Private Sub LDBarManger_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManger.ItemClick
        If e.Item.Name = tl_new Then
            New_Click()
        ElseIf e.Item.Name = tl_Edit Then
            Edit_Click()
        ElseIf e.Item.Name = tl_Save Then
            Save_Click()
        ElseIf e.Item.Name = tl_Cancel Then
            CancelClick()
        ElseIf e.Item.Name = tl_template Then
            template_Click()
        ElseIf e.Item.Name = tl_last Then
            lovFirm()
        ElseIf e.Item.Name = tl_Next Then
            lovInstrumentType()
        ElseIf e.Item.Name = tl_Previous Then
            ExitClick()
        End If
    End Sub
    ''' <summary>
    ''' Keeps focus in the instrument editor while a row with that instrument already exists; single
    ''' quotes are doubled so the typed text stays inside the SQL literal.
    ''' </summary>
    Private Sub cTxtInstrumentType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtInstrumentType.Validating
        Dim pcUserName As String = ""
        Dim ldtuserName As New DataTable
        pcUserName = "Select Instrument AS ""Instrument"" from INSTRUMENT_MASTER where upper(instrument) = " & "'" & Replace(cTxtInstrumentType.Text, "'", "''") & "'"
        ldtuserName = clsDBO.RunSQL(pcUserName, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), 1)
        If ldtuserName.Rows.Count > 0 Then
            ToolTipController1.ShowToolTip(cTxtInstrumentType, "Instrument Already Exist ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Re-enables the main menu entries before closing, and only on Yes; errors go to ErrorHandler.
    ''' </summary>
    Private Sub ExitClick()
        Try
            If XtraMessageBox.Show("Would you like to Exit This Screen?", CommonConstants.MsgboxCaption, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                MbFlag = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuInstrumentMaster.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a multi-value firm browser; the return string is split on CLIENTDELEMETER, and an
    ''' empty return exits before any element is indexed.
    ''' </summary>
    Private Sub lovFirm()
        Dim pcSql As String = ""
        Using LovFirmCode As New FrmCommonBrowse
        pcSql = "select firmcd as ""Firm_ID"",firm as Firm from FIRM"
        With LovFirmCode
            .pcBrowFormCap = "Firm LOV"
            .pcBrowQuery = pcSql
            .mbmultivalue = True
            .Width = CInt(150)
            .ShowDialog()
        End With
        Dim stringarray() As String
        stringarray = Split(LovFirmCode.pcBrowRetString, CLIENTDELEMETER, , CompareMethod.Text)
        If LovFirmCode.pcBrowRetString = "" Then Exit Sub
        ' Element 0 becomes the INSTRUMENT_SYMBOL filter of the header lookup and element 1 the
        ' firm name filter of the firm grid, both for the instrument at index.
        GridInstrumentExpDisplay(dtMaster.Rows(index).Item("INSTRUMENT").ToString, stringarray(0))
        GetData_Firm_Instrument_Display(cTxtInstrumentType.Text, stringarray(1))
        End Using
    End Sub
    ''' <summary>
    ''' Splits the search result on the two-space pipe separator; element 1 is used as the
    ''' instrument and element 0 as the firm filter for both refreshes.
    ''' </summary>
    Private Sub lovInstrumentType()
        Dim pcSql As String = ""
        Using LovInstrumentType As New frmCommonSearch
        pcSql = "Select Distinct Instrument_Type as ""Instrument_Type"" from INSTRUMENT_MASTER"
        With LovInstrumentType
            .pcSearchFormCap = "Instrument Type LOV"
            .SearchFiledsList = "Instrument Type"
            .SearchSQL = pcSql
            .ShowDialog()
        End With
        Dim stringarray() As String
        stringarray = Split(LovInstrumentType.pcSearchRetString, "  |  ", , CompareMethod.Text)
        If LovInstrumentType.pcSearchRetString = "" Then Exit Sub
        GridInstrumentExpDisplay(stringarray(1), stringarray(0))
        GetData_Firm_Instrument_Display(stringarray(1), stringarray(0))
        End Using
    End Sub
    ''' <summary>
    ''' Clears and unlocks the editors, then reloads firms so the checked list starts empty. The
    ''' Save item is enabled after the toolbar toggle.
    ''' </summary>
    Private Sub New_Click()
        MyToolBar.LD_EnableDisableToolBar(LDBarManger, tl_new)
        For Each item In LDBarManger.Items
            If (item.Tag = tl_Save) Then item.Enabled = True
        Next
        commonFunctionCodes.LD_ClearControls(Me)
        commonFunctionCodes.LD_EnableChange(Me, True)
        Firmdetailsgrid()
        MpStrAction = "New"
    End Sub
    ''' <summary>
    ''' Only the expiry day editor is unlocked, so an edit can change nothing but the expiry day.
    ''' </summary>
    Private Sub Edit_Click()
        MyToolBar.LD_EnableDisableToolBar(LDBarManger, tl_Edit)
        For Each item In LDBarManger.Items
            If (item.Tag = tl_Save) Then item.Enabled = True
        Next
        CmbInstrumentExpDay.Enabled = True
        MpStrAction = "Edit"
    End Sub
    ''' <summary>
    ''' Asks about deleting but calls SaveRecord without touching MpStrAction, so the mode sent is
    ''' whatever New, Edit or Save set last.
    ''' </summary>
    Private Sub template_Click()
        If XtraMessageBox.Show("Would you like to Delete?", CommonConstants.MsgboxCaption, MessageBoxButtons.YesNoCancel) = System.Windows.Forms.DialogResult.Yes Then
            SaveRecord()
        End If
    End Sub
#Region "Save"
    ''' <summary>
    ''' The mode becomes Save before SaveRecord runs, replacing the New or Edit value.
    ''' </summary>
    Private Sub Save_Click()
        If XtraMessageBox.Show("Would you like to Save?", CommonConstants.MsgboxCaption, MessageBoxButtons.YesNoCancel) = System.Windows.Forms.DialogResult.Yes Then
            MpStrAction = "Save"
            SaveRecord()
        End If
    End Sub
    ''' <summary>
    ''' Builds the parameter list for SP_GBL_BIZ_INSTRUMENT_MASTER: the operation entry first, then
    ''' each value prefixed by its parameter constant, with the template value ending in
    ''' CLIENTDELEMETER.
    ''' </summary>
    Private Sub SaveRecord()
        Dim ArraySaveRecord As New ArrayList
        Dim str As String
        ArraySaveRecord.Add(sp_syn_OPERATION_instrument_master)
        If MpStrAction = "New" Then
            ' For New, the template value is the checked firm combo's EditValue, which holds firm
            ' IDs because its ValueMember is Firm ID.
            ArraySaveRecord.Add(sp_symboltemplatenam_instrumentmaster & ChkCmbFirm.EditValue & CLIENTDELEMETER)
        Else
            ArraySaveRecord.Add(sp_symboltemplatenam_instrumentmaster & InstrumentExp & CLIENTDELEMETER)
        End If

        ArraySaveRecord.Add(sp_InstrumentName_instrumentmaster & cTxtInstrumentType.Text)
        ArraySaveRecord.Add(sp_ExpiryDay_instrumentmaster & CmbInstrumentExpDay.Text)
        ArraySaveRecord.Add(sp_mode_instrumentmaster & MpStrAction)
        str = clsDBO.ExecuteNonQuerySQL(SP_GBL_BIZ_INSTRUMENT_MASTER, ArraySaveRecord, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), 1L)
        ' Success is judged by the reply's first two characters matching Successful; the reply
        ' must be at least two characters long for this check.
        If str.Substring(0, 2) <> Successful Then
            ' On failure the message is shown and the screen stays in its current mode so the user
            ' can correct and retry.
            Dim DialogResult = XtraMessageBox.Show(str, CommonConstants.MsgboxCaption)
        Else
            XtraMessageBox.Show(str, CommonConstants.MsgboxCaption)
            CancelClick()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Locks the editors, resets the toolbar, reloads the navigator and details grid, and shows row
    ''' 0; index is not reset, so it still points at the last navigator position in the reloaded
    ''' table.
    ''' </summary>
    Private Sub CancelClick()
        dnFillDisplay.Enabled = True
        commonFunctionCodes.LD_EnableChange(Me, False)
        MyToolBar.LD_EnableDisableToolBar(LDBarManger, tl_Cancel)
        DataNavigator_data()
        Instrumentdetailsgrid()
        GridInstrumentExpDisplay(dtMaster.Rows(0).Item("INSTRUMENT"))
        GetData_Firm_Instrument_Display(dtMaster.Rows(0).Item("INSTRUMENT"))
    End Sub
    ''' <summary>
    ''' Distinct symbol name, contract code and expiry day per instrument, ordered by contract code.
    ''' </summary>
    Private Sub Instrumentdetailsgrid()
        Dim Strsql As String = ""
        Dim Strerror As String = ""
        Strsql = "select Distinct INSTRUMENT_NAME as ""Symbol Name"",CONTRACT_CODE as ""Instrument"",EXP_DAY as ""Expiry Day"" FROM INSTRUMENT_MASTER ORDER BY CONTRACT_CODE ASC"
        grConInstrumentDetails.DataSource = clsDBO.RunSQL(Strsql, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), Strerror)
    End Sub
    ''' <summary>
    ''' Runs the same query twice, so the grid table and the combo's data source are separate tables
    ''' and ticking rows in dtFirmGrid does not touch the combo.
    ''' </summary>
    Private Sub Firmdetailsgrid()
        Dim Strsql As String = ""
        Dim Strerror As String = ""
        Strsql = "Select FIRMCD as ""Firm ID"", FIRM as ""Firm"" from FIRM ORDER BY FIRM"
        dtFirmGrid = clsDBO.RunSQL(Strsql, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), Strerror)
        grConFirm.DataSource = dtFirmGrid
        With ChkCmbFirm
            .Properties.DataSource = clsDBO.RunSQL(Strsql, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), Strerror)
            .Properties.DisplayMember = "Firm"
            .Properties.ValueMember = "Firm ID"
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the firm grid with every firm at Active 0, then ticks the firms linked to
    ''' InstrumentType; for firms F01, F02 and F03 with only F02 linked, only F02 ends at 1.
    ''' </summary>
    Private Sub GetData_Firm_Instrument_Display(ByVal InstrumentType As String, Optional ByVal firm As String = Nothing)
        Try
            Dim Sql As String = ""
            Dim strerror As String = ""
            ' DISTINCT collapses the outer join so each firm appears once however many instruments
            ' it has.
            Sql = "Select Distinct F.FIRMCD as ""Firm ID"",F.Firm as ""Firm"",0 as ""Active"" from FIRM F LEFT OUTER JOIN INSTRUMENT_MASTER I ON F.FIRMCD = I.FIRM_CODE"
            dtFirmGrid = clsDBO.RunSQL(Sql, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), strerror)
            grConFirm.DataSource = dtFirmGrid
            ' An empty instrument leaves every firm unticked.
            If InstrumentType <> String.Empty Then
                Dim strsql As String = ""
                Dim strerr As String = ""
                strsql = "Select T.FIRM_CODE as ""Firm"", T.EXP_DAY as ""ExpiryDayFirmWise"", F.FirmCd as ""Firm ID"" from INSTRUMENT_MASTER T, FIRM F where Instrument = '" & Replace(InstrumentType, "'", "''") & "' and T.Firm_Code = F.FirmCd"
                ' An omitted firm is Nothing, which VB treats as equal to "", so the filter is
                ' skipped.
                If firm <> "" Then
                    strsql = strsql & " and F.Firm ='" & Replace(firm, "'", "''") & "'"
                End If
                dtInstrumentTypeGrid = clsDBO.RunSQL(strsql, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), strerr)
                If dtInstrumentTypeGrid IsNot Nothing Then
                    If (dtInstrumentTypeGrid.Rows.Count > 0) Then
                        Dim intnorows = dtInstrumentTypeGrid.Rows.Count
                        For inti As Integer = 0 To intnorows
                            ' Maps decimal 1 to checked and 0 to unchecked, and shows null cells
                            ' as grayed.
                            With Me.RepositoryItemCheckEdit1
                                .ValueChecked = CDec(1)
                                .ValueUnchecked = CDec(0)
                                .ValueGrayed = CDec(0)
                                .NullStyle = StyleIndeterminate.Grayed
                                .NullText = CDec(0)
                            End With

                            ' Inner join on Firm ID selects the dtFirmGrid rows whose firm appears
                            ' in the link rows; setting Active on them changes the bound table
                            ' directly.
                            Dim Resultname = From p As DataRow In dtFirmGrid.Rows
                                             Join rv In dtInstrumentTypeGrid On p("Firm ID") Equals rv("Firm ID")
                                             Select p

                            For Each row As DataRow In Resultname.ToList()
                                row("Active") = 1
                            Next

                            grConFirm.DataSource = dtFirmGrid
                            Me.grVwFirm.Columns("Active").ColumnEdit = Me.RepositoryItemCheckEdit1

                        Next
                        ' Shows the first link row's FIRM_CODE, trimmed, in the firm combo text.
                        Me.ChkCmbFirm.Text = dtInstrumentTypeGrid.Rows(0).Item("Firm").ToString().Trim()
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces dtMaster with a new table, so earlier positions refer to the reloaded rows.
    ''' </summary>
    Private Sub DataNavigator_data()
        Dim PcSql As String = ""
        Dim strerror As String = ""
        PcSql = "select DISTINCT iM.INSTRUMENT,iM.INSTRUMENT_SYMBOL,iM.CONTRACT_CODE," & "iM.INSTRUMENT_NAME,iM.EXP_DAY,iM.FIRM_CODE  from INSTRUMENT_MASTER iM"
        dtMaster = clsDBO.RunSQL(PcSql, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), strerror)
        dnFillDisplay.DataSource = dtMaster
    End Sub
    ''' <summary>
    ''' Only the first matching row is used; when rows tie on INSTRUMENT the ORDER BY does not fix
    ''' which comes first, and no match leaves the editors and InstrumentExp unchanged.
    ''' </summary>
    Private Sub GridInstrumentExpDisplay(ByVal InstrumentTypeVal As String, Optional ByVal firm As String = Nothing)
        Dim PcSql As String = ""
        Dim strerror As String = ""
        PcSql = "Select distinct INSTRUMENT,INSTRUMENT_NAME as ""Symbol"", CONTRACT_CODE as ""Instrument Type"", EXP_DAY, FIRM_CODE as ""Firm"" " &
                "from INSTRUMENT_MASTER where INSTRUMENT = '" & Replace(InstrumentTypeVal, "'", "''") & "'"
        If firm <> "" Then
            PcSql = PcSql & " and INSTRUMENT_SYMBOL ='" & Replace(firm, "'", "''") & "'"
        End If
        PcSql &= " ORDER BY INSTRUMENT"
        Dim DtDisplay As New DataTable
        DtDisplay = clsDBO.RunSQL(PcSql, CmpCCMClient, CCMClientConnStr, CCMClient_ConnStr(0), strerror)
        If DtDisplay.Rows.Count > 0 Then
            InstrumentExp = DtDisplay.Rows(0).Item("Firm").ToString
            cTxtInstrumentType.Text = DtDisplay.Rows(0).Item("INSTRUMENT").ToString
            CmbInstrumentExpDay.Text = DtDisplay.Rows(0).Item("EXP_DAY").ToString
        End If
    End Sub

    ''' <summary>
    ''' Selects the first detail row and focuses the grid when it loads; the Focus result is not
    ''' used.
    ''' </summary>
    Private Sub grConInstrumentDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConInstrumentDetails.Load
        Me.grVwInstrumentDetails.SelectRow(0)
        Dim focus = Me.grConInstrumentDetails.Focus()
    End Sub
    ''' <summary>
    ''' The menu item this form reports through IMenuDetails; navigation audits register the same
    ''' item.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuInstrumentMaster
        End Get
    End Property
End Class
