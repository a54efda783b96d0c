' Maintains per-firm bank master rows read from BANK@CMLDLINK and saves them through the
' ZENSATRO.sp_ldbankmast procedure. The constructor sets up the location combo, the code-existence
' settings, the firm grid and the navigation list of distinct bank codes. DisplayRecord then loads
' every firm row for the code at a navigation position and shows one of them. OnSave and OnDelete
' send the control values to CallProcedure, which treats a result starting with "99" as success.
' Browse, Find, grid row clicks and focus changes all end in FindIndex, given a Code filter and a
' firm number. Option Compare Text makes string "=", "<>" and Select Case comparisons here
' case-insensitive.
Option Compare Text

Imports System.Data.Odbc
Imports CCMDPBase.ZensatroOperation
Partial Public Class frmLDBankMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' InitializeComponent must run before OnInitialise, because OnInitialise reads designer
    ''' controls such as LayCtrlSubGroup, layitemCity and grVwFirmDetails.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
        OnInitialise()
    End Sub

#Region "Display Record"

    ''' <summary>
    ''' Lnstr indexes moDataTable, the navigation list with one row per distinct code. pFirmNo picks
    ''' which firm's row to show among the rows that share that code.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' An empty navigation list means there is nothing to show, and this check also stops
        ' moDataTable.Rows(Lnstr) from failing below.
        If moDataTable.Rows.Count = 0 Then
            Return
        End If

        Dim lcQuery As String
        lcQuery = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so a code containing ' stays inside the SQL literal, for
            ' example O'K becomes 'O''K'.
            lcQuery = lcQuery & "  where  OOWNCODE = '" & moDataTable.Rows(Lnstr)("Code").ToString.Replace("'", "''") & "'"
        End If
        Dim MloDataTable As DataTable = generalmodule.GetDataTable(lcQuery)
        ' If no row exists for the code, for example after it was removed elsewhere, the form
        ' keeps its current contents.
        If MloDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lnViewRow As Integer
        Try
            ' Controls are cleared first so that fields missing from the new row do not keep
            ' values from the previous record.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            lnViewRow = 0
            If Not pFirmNo Is Nothing Then
                ' Only the column value is trimmed, and the comparison ignores case because of
                ' Option Compare Text. With rows for firms "01" and "02" and pFirmNo "02",
                ' lnViewRow becomes 1; with no match it stays 0, the first row.
                Dim lstDetails = (From drRow As DataRow In MloDataTable.Rows Where drRow!FirmNumber.ToString.Trim = pFirmNo).Select(Function(x) x).ToList
                If lstDetails.Count > 0 Then
                    lnViewRow = MloDataTable.Rows.IndexOf(lstDetails(0))
                End If
            End If
            ctxtBankCode.Text = generalmodule.CheckForNull(Of String)(MloDataTable.Rows(lnViewRow)("Code"))
            CtxtBankName.Text = generalmodule.CheckForNull(Of String)(MloDataTable.Rows(lnViewRow)("BankName"))
            ctxtRtgsname.Text = generalmodule.CheckForNull(Of String)(MloDataTable.Rows(lnViewRow)("RTGSBankName"))
            spneditAcNoLen.Value = generalmodule.CheckForNull(Of Integer)(MloDataTable.Rows(lnViewRow)("AccountNoLength"))
            ctxtAdd1.Text = generalmodule.CheckForNull(Of String)(MloDataTable.Rows(lnViewRow)("Address1"))
            ctxtAdd2.Text = generalmodule.CheckForNull(Of String)(MloDataTable.Rows(lnViewRow)("Address2"))
            ctxtAdd3.Text = generalmodule.CheckForNull(Of String)(MloDataTable.Rows(lnViewRow)("Address3"))
            moLocCombo.TxtEditCity.Text = generalmodule.CheckForNull(Of String)(MloDataTable.Rows(lnViewRow)("City"))
            ntxtPinCode.Text = generalmodule.CheckForNull(Of Integer)(MloDataTable.Rows(lnViewRow)("Pincode"))
            CmbPaymentMode.Text = generalmodule.CheckForNull(Of Integer)(MloDataTable.Rows(lnViewRow)("PaymentMode"))
            ' Any non-zero AtomBank value checks the box.
            If MloDataTable.Rows(lnViewRow)("AtomBank") = 0 Then
                Me.chkAtomBank.CheckState = CheckState.Unchecked
            Else
                Me.chkAtomBank.CheckState = CheckState.Checked
            End If

            ' The firm selection is filled from the firm number of the row being shown.
            FillAndSetFirmDetails(MloDataTable.Rows(lnViewRow)("FirmNumber").ToString.Trim)

            ' All rows for the code are passed on, so the firm grid reflects every firm that holds
            ' this bank code, not only the one displayed.
            SetSelect(MloDataTable, Me.grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, Me.grVwFirmDetails)
            End If
            ' These keep the all-data grid and the navigator in step with the record now on
            ' screen, so later navigation continues from Lnstr.
            FocusProperRow_GrvAlldata("Code", Me.ctxtBankCode.Text, pFirmNo, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        Finally
            ' The table is released on both success and error. MloDataTable is always set here,
            ' because the early exits happen before the Try block.
            MloDataTable.Dispose()
            MloDataTable = Nothing
        End Try
    End Sub
#End Region
#Region "FormInitialise"
    ''' <summary>
    ''' moLocCombo must exist before SetLocationLength changes its city box. The navigation list is
    ''' filled last, after the child setup has run.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuldbankmaster
        moLocCombo = New LocationTrio(LayCtrlSubGroup, layitemCity, CCMDPBase.Depository.LD)
        SetLocationLength()
        OnInitialiseChild()
        FillDNFillDisplay()
    End Sub

    ''' <summary>
    ''' FillFirmDetails(Nothing, Nothing) loads the firm grid with nothing selected, ready for Add
    ''' or DisplayRecord.
    ''' </summary>
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlSubGroup.StyleController = StyleController
        generalmodule.SetGridFeatures(Me.grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        ControlInfo.AssignControlInfo(Of LDBankMaster)(Me)
    End Sub
#End Region
#Region "Event Assign"

    ''' <summary>
    ''' Passes the bank-code box and the select check-edit to the base-class fields that the shared
    ''' key handling uses.
    ''' </summary>
    Private Sub AssignForEventHandler()
        'assigning for key preview 
        TxtCode = Me.ctxtBankCode
        RepChkEdit = Me.RepChkSelect
    End Sub
#End Region
#Region "CodeExist Assign "
    ''' <summary>
    ''' CheckCodeExist, called during save validation, uses this column, table and label to test
    ''' whether a bank code is a duplicate.
    ''' </summary>
    Private Sub AssignForCodeExists()
        moCodeExistStruct.CodeColumnName = "OOWNCODE "
        moCodeExistStruct.TableName = "BANK@CMLDLINK"
        moCodeExistStruct.NameShown = "Bank"
    End Sub

#End Region
#Region "Form Load"
    ''' <summary>
    ''' Runs on Load. The firm grid stays read-only until OnEdit makes it editable.
    ''' </summary>
    Private Sub OnLoad_Bank()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        Me.grVwFirmDetails.OptionsBehavior.editable = False
    End Sub
#End Region
#Region "Set Length"
    Private Sub SetLocationLength()
        ' The city entry is limited to 15 characters.
        moLocCombo.TxtEditCity.Properties.MaxLength = 15
    End Sub
#End Region
#Region "Execute Procedure"
    ''' <summary>
    ''' Each parameter is a tab-joined string of name, direction (O or I), type (gc_CHAR or gc_NUM)
    ''' and value. mCucat carries the action code. On success the text after "~" is returned through
    ''' lcReturnMsg. On failure the raw result is shown to the user and False is returned, leaving
    ''' lcReturnMsg unchanged.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        ' With no default firm the whole Firms value is sent. Otherwise only pcDefaultfirm is
        ' sent. IIf evaluates both branches either way.
        Dim loFirmNo As Object = IIf(pcDefaultfirm.Equals(String.Empty), Firms, pcDefaultfirm)
        Dim laQcResult As String()
        Dim loResult As Object
        Dim laResult As System.Collections.ArrayList = New System.Collections.ArrayList
        With laResult
            .Add("oresult" & gc_TAB & "O" & gc_TAB & gc_CHAR & gc_TAB)
            .Add("iuact" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & mCucat)
            .Add("icfirmnumber" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & loFirmNo)
            .Add("icbankcode" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & ctxtBankCode.Text)
            .Add("icbankname" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & CtxtBankName.Text)
            .Add("icaddress1" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & ctxtAdd1.Text)
            .Add("icaddress2" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & ctxtAdd2.Text)
            .Add("icaddress3" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & ctxtAdd3.Text)
            .Add("iccity" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & moLocCombo.TxtEditCity.Text.Trim())
            .Add("inpincode" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & ntxtPinCode.Text)
            .Add("inbankaclength" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & spneditAcNoLen.Value)
            .Add("icrtgsbankname" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & ctxtRtgsname.Text.Trim)
            ' Sends only the first four characters of the financial year, so gcFinancialyear must
            ' be at least four characters long after trimming, or Substring throws.
            .Add("infinancialyear" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & gcFinancialyear.Trim.Substring(0, 4))
            .Add("icPaymentmode" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & CmbPaymentMode.Text)
            .Add("icOdinbankcode" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & cTxtODINBankC.Text.ToString())
            ' Check boxes go to the procedure as numeric 1 for checked and 0 for any other state.
            ' The same applies to dual mapping and the atom-bank flag below.
            .Add("inMapping" & gc_TAB & "I" & gc_TAB & gc_NUM & gc_TAB & IIf(ChkMapping.CheckState = CheckState.Checked, 1, 0))
            .Add("icLiencode" & gc_TAB & "I" & gc_TAB & gc_CHAR & gc_TAB & cTxtLienCode.Text.ToString)
            .Add("inDualmapping" & gc_TAB & "I" & gc_TAB & gc_NUM & gc_TAB & IIf(ChkDualMap.CheckState = CheckState.Checked, 1, 0))
            .Add("inatombank" & gc_TAB & "I" & gc_TAB & gc_NUM & gc_TAB & IIf(chkAtomBank.CheckState = CheckState.Checked, 1, 0))
        End With

        loResult = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_ldbankmast", laResult, gcUserId, gcUserPass, gcDataString(0), 1)
        ' The result is expected in the form "99~message". For example, "99~Saved" passes the
        ' check and returns "Saved". Any other two-character prefix counts as failure.
        laQcResult = Split(loResult, "~")
        If loResult.Substring(0, 2) <> "99" Then
            ZensatroShowMessage(CStr(loResult), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        lcReturnMsg = laQcResult(1).Trim
        Return True
    End Function
#End Region
#Region "Validation"
    ''' <summary>
    ''' Each check stops at the first failure, shows a tooltip on the control at fault and returns
    ''' False. The order is: firm, blank code, duplicate code, leading space in code, bank name,
    ''' address, pin code.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save.", Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopRight, True)
            Return False
        End If
        If ctxtBankCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtBankCode, "Bank Code cannot be blank. ", Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopRight, True)
            Return False
        End If
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If
        ' The blank check above uses the trimmed text, so a code such as " B01" passes there and
        ' is caught only by this check.
        If ctxtBankCode.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtBankCode, "Bank Code can't start with space.", Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopRight, True)
            Return False
        End If

        If CtxtBankName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtBankName, "Bank Name cannot be blank. ", Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopRight, True)
            Return False
        End If
        If CtxtBankName.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(CtxtBankName, "Bank Name can't start with space.", Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopRight, True)
            Return False
        End If

        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Return False
        End If


        If Not PinCodeValidation(ntxtPinCode) Then
            Return False
        End If

        Return True

    End Function
#End Region
#Region "DisplayQuery"
    ''' <summary>
    ''' Sequence 3 leaves out the address and AtomBank columns and is used by OnFind. The default,
    ''' 2, is used by DisplayRecord and OnBrowse. Neither query has a where clause, so callers add
    ''' their own filter.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        If lnQuerySeq.Equals(3) Then
            Return " Select FIRMNUMBER as ""FirmNumber"",  OOWNCODE as ""Code"", trim(FIBSACCT) as ""BankName"",   CITY as ""City"",  PINCODE as ""Pincode"",  NACCOUNTNOLENGTH as ""AccountNoLength"", CRTGSBANKNAME as ""RTGSBankName"",  CPAYMENTMODE as ""PaymentMode"" from BANK@CMLDLINK "
        Else
            Return " Select FIRMNUMBER as ""FirmNumber"",  OOWNCODE as ""Code"", trim(FIBSACCT) as ""BankName"",   trim(ADDRESS1) as ""Address1"",  trim(ADDRESS2) as ""Address2"",   trim(ADDRESS3) as ""Address3"",  CITY as ""City"",  PINCODE as ""Pincode"",  NACCOUNTNOLENGTH as ""AccountNoLength"", CRTGSBANKNAME as ""RTGSBankName"", CPAYMENTMODE as ""PaymentMode"", NATOMBANK as ""AtomBank""  from BANK@CMLDLINK "
        End If
    End Function
#End Region
#Region "Get OrderBy"
    Public Overrides Function GetOrderBy() As String
        Return " order by OOWNCODE  "
    End Function
#End Region
#Region "FocusRowChnage_GrvAllData"
    ''' <summary>
    ''' Moving focus in the all-data grid jumps to the record with that row's code and firm. The two
    ''' True flags differ from the row-click call.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dr As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcItemCode As String = dr("Code").ToString
        Dim FirmNo As String = dr("FirmNumber").ToString
        FindIndex(String.Format("Code ='{0}'", lcItemCode), FirmNo, True, True)
    End Sub

#End Region
#Region "FillDNFillDisplay"
    ''' <summary>
    ''' The navigation list groups by OOWNCODE, so a code held by several firms appears once.
    ''' DisplayRecord then picks the firm row.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcBankDnquery As String = " SELECT  OOWNCODE AS ""Code""   FROM BANK@CMLDLINK   group by  OOWNCODE " & GetOrderBy()
        Dim larrayDNMaintable As String() = New String() {"Code"} 'adding columns which we are using in Query
        FillDNFillDisplay(lcBankDnquery, larrayDNMaintable, chkCboEditFirmNo)
    End Sub
#End Region
#Region "KeyPress Event"
    ''' <summary>
    ''' Keys for the listed special characters are rejected in the bank code.
    ''' </summary>
    Private Sub txteditSubGrpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtBankCode.KeyPress
        moCcmValidation.ValidateSpecialChars(e, "!@#$%^*+~`<>?':;{}[],.""", True, False)
    End Sub
    Private Sub frmLDBankMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub frmLdBankmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            OnLoad_Bank()
        Finally
        End Try
    End Sub



    ''' <summary>
    ''' Skips non-data rows (negative handles), firm rows whose Select value equals "0", and insert
    ''' ("I") or update ("U") mode. Otherwise it shows the clicked firm's row for the current bank
    ''' code.
    ''' </summary>
    Private Sub grVwFirmDetailss_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then
            Return
        End If
        If Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then
            Exit Sub
        End If
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim lcFirmno As Object = Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcCode As String = Me.ctxtBankCode.Text
        FindIndex(String.Format("Code ='{0}'", lcCode), CStr(lcFirmno), False, True)
    End Sub
#End Region
#Region "KeyDown Event for Help "
    Private Sub frmLDBankMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 anywhere on the form opens the form-level help topic in ZENSATRO.chm.
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3048")
        End If
    End Sub
    ''' <summary>
    ''' Picks a help topic from the sender's control name, compared without regard to case. The firm
    ''' combo and the second and third address boxes have no case, so F1 on them opens nothing here.
    ''' </summary>
    Private Sub chkCboEditFirmNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkCboEditFirmNo.KeyDown, ctxtBankCode.KeyDown, CtxtBankName.KeyDown, ctxtAdd1.KeyDown, ctxtAdd2.KeyDown, ctxtAdd3.KeyDown, ntxtPinCode.KeyDown, ctxtCity.KeyDown, spneditAcNoLen.KeyDown, ctxtRtgsname.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case sender.name
                Case "ctxtBankCode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2858")
                Case "CtxtBankName"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2859")
                Case "ctxtAdd1"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2860")
                Case "ctxtCity"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2861")
                Case "ntxtPinCode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2862")
                Case "spneditAcNoLen"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2863")
                Case "ctxtRtgsname"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2864")
            End Select
        End If
    End Sub
#End Region
#Region "KeyPress Event"
    ''' <summary>
    ''' Letters and digits pass straight through. Any other key is checked against lcSpecialChars. A
    ''' key that fails gets a tooltip and is swallowed by setting Handled.
    ''' </summary>
    Private Sub CtxtBankName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CtxtBankName.KeyPress
        Const lcSpecialChars As String = "!@#$%^&*()+=,<>/?'"";:[]{}|\`~"
        Dim lnValidCSN As Integer
        If moCcmValidation.ValidateCharacter(e, False, False) = True OrElse moCcmValidation.ValidateNumber(e, False, False) = True Then
            lnValidCSN = 0
        Else
            lnValidCSN = 1
        End If
        ' When lnValidCSN is 0 the If returns True without calling ValidateSpecialChars, so
        ' letters and digits are never tested against the list.
        If (If(CBool(lnValidCSN), moCcmValidation.ValidateSpecialChars(e, lcSpecialChars, False, mbTreatCharAsValid), True)) = False Then
            moCcmTooltip.ShowToolTip(sender, "Not a Valid Character.", Nothing, DevExpress.Utils.ToolTipLocation.TopRight, True)
            e.Handled = True
        End If
    End Sub
#End Region
#Region "OnSave"
    ''' <summary>
    ''' msgBoxResult comes from the menu bar's confirmation. Yes validates and saves, No discards
    ''' the changes through CommonAfterOperation, and Cancel leaves the form in its current mode.
    ''' </summary>
    Private Sub OnSave()
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            ' The menu bar's own check runs before the form-specific ValidateOnSave, and no
            ' procedure call is made unless both pass.
            If Not mnuBarAutomate.ValidForSave Then
                Exit Sub
            End If
            If Not ValidateOnSave() Then
                Exit Sub
            End If
            Dim lcReturnMsg As String = String.Empty
            If Not CallProcedure(lcReturnMsg) Then
                Exit Sub
            End If
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then

            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub
#End Region
#Region "AddRecord"

    ''' <summary>
    ''' Clearing the grid data source and the firm selection makes sure a new record does not
    ''' inherit firms from the record shown before.
    ''' </summary>
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        Me.ctxtBankCode.Enabled = True
        Me.grconFirmDetails.DataSource = Nothing
        Me.chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        Me.chkCboEditFirmNo.Focus()
    End Sub
#End Region
#Region "DeleteRecord"
    ''' <summary>
    ''' Deletion goes through the same procedure call, with mCucat selecting the action. On failure
    ''' CallProcedure has already shown the raw result and lcReturnMsg stays empty, so no second
    ''' message appears.
    ''' </summary>
    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        If CallProcedure(lcReturnMsg) = True Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If lcReturnMsg.Equals(String.Empty) = False Then
            generalmodule.ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub
#End Region
#Region "EditRecord"
    ''' <summary>
    ''' During edit the code and firm selection are locked and only the firm grid and the other
    ''' fields can change.
    ''' </summary>
    Private Sub OnEdit()
        Me.ctxtBankCode.Enabled = False
        Me.grVwFirmDetails.OptionsBehavior.editable = True
        Me.chkCboEditFirmNo.Enabled = False
        Me.CtxtBankName.Focus()
    End Sub
#End Region
#Region "Browse"
    ''' <summary>
    ''' The browse shows firm number, code, bank name and RTGS name, filtered to the default firm
    ''' when one is set. The selection comes back comma-separated, with the firm first and the code
    ''' second.
    ''' </summary>
    Private Sub OnBrowse()
        Dim lcBrowseQuery As String = GetDisplayQuery()

        If Not pcDefaultfirm.Equals(String.Empty) Then
            lcBrowseQuery = lcBrowseQuery & " where FIRMNUMBER='" + pcDefaultfirm.Replace("'", "''") + "' "
        End If
        lcBrowseQuery = lcBrowseQuery & GetOrderBy()
        Dim lofrmComBrow As FrmCommonBrowse = New FrmCommonBrowse
        With lofrmComBrow
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcColWidth = "100,100,200,200"
            .pcBrowQuery = lcBrowseQuery
            .pcBrowseInputString = "firmnumber,Code,BankName,RTGS Bank Name"
            .mbmultivalue = True
            .ShowDialog(Me)
            .Dispose()
            ' Closing the browse without a choice leaves the return string Nothing and ends here.
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        Dim laQcResult As String() = Split(lofrmComBrow.pcBrowRetString, ",")
        If laQcResult.Count > 1 Then
            ' For a return string such as "01,B01,...", this searches Code = 'B01' for firm "01".
            Dim lcFindString As String = " Code = '" & laQcResult(1) & "'"
            FindIndex(lcFindString, laQcResult(0), True, False)
        End If
    End Sub
#End Region
#Region "Find"
    ''' <summary>
    ''' Works like OnBrowse but uses the shorter query (sequence 3) and a search dialog. Each
    ''' searchable field is a label and column joined by gc_FldDelim2, and the fields are joined by
    ''' gc_FldDelim.
    ''' </summary>
    Private Sub OnFind()
        Dim lcBrowseQuery As String = GetDisplayQuery(3)

        If Not pcDefaultfirm.Equals(String.Empty) Then
            lcBrowseQuery = lcBrowseQuery & " where FIRMNUMBER='" + pcDefaultfirm.Replace("'", "''") + "' "
        End If
        Dim lofrmComBrow As New frmCommonSearch
        With lofrmComBrow
            .pcSearchFormCap = "Find : " & Me.Text
            .pcColWidth = "100,100,200,200"
            .Height = 348
            .SearchSQL = lcBrowseQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "LD-FirmNumber" & gc_FldDelim2 & "FIRMNUMBER" & gc_FldDelim & "LD-BankCode" & gc_FldDelim2 & "OOWNCODE" & gc_FldDelim & "LD-BankName" & gc_FldDelim2 & "FIBSACCT" & gc_FldDelim & _
                                 "LD-RTGS BankName" & gc_FldDelim2 & "CRTGSBANKNAME "
            .ShowDialog(Me)
            .Dispose()
        End With

        ' The result is split on gc_FldDelim, with the firm number first and the code second.
        ' Fewer than two parts, as when nothing was chosen, does nothing.
        Dim laQcResult As String() = Split(lofrmComBrow.pcSearchRetString, gc_FldDelim)
        If laQcResult.Count > 1 Then
            Dim lcFindString As String = " Code = '" & laQcResult(1) & "'"
            FindIndex(lcFindString, laQcResult(0), True, False)
        End If
    End Sub
#End Region
End Class
