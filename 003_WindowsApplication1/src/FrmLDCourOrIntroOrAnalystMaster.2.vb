' Maintains courier, introducer or analyst master records in one form, with the kind fixed by the
' FormPurpose value given to the constructor and kept in _FormName. That constructor runs
' OnInitialise, which creates the helper and location editors, wires shared controls and
' code-existence settings, and fills the navigation list. DisplayRecord reads a row index from
' moDataTable, queries the details for that code and shows the chosen firm's row. Saving and
' deleting both go through CallProcedure: it packs the editor values into a delimited parameter
' list, runs the stored procedure for the current purpose and reads the result string. Option
' Compare Text makes the = comparisons here case-insensitive (mCucat = "I" also matches "i"), but
' it does not change String.Equals, Contains or StartsWith.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports LdSchil
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

''' <summary>
''' Implements the operation and role interfaces so outside code can drive add, edit, save, delete,
''' find and browse, and can ask for permission names.
''' </summary>
Public Class FrmLDCourOrIntroOrAnalystMaster
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Built in OnInitialise from the city, state and country layout items. Its three editors are
    ''' read by DisplayRecord, SetProperParameter and ValidateOnSave, so it stays Nothing and
    ''' unusable if only the parameterless constructor runs.
    ''' </summary>
    Private moLocCombo As LocationTrio = Nothing
    ''' <summary>
    ''' Created first in OnInitialise because nearly every purpose-dependent choice below goes
    ''' through it. CheckFormPurpose always receives the courier, introducer and analyst variants in
    ''' that order.
    ''' </summary>
    Private mofrmhelper As CourierIntroMaster_Helper = Nothing
    Enum FormPurpose
        Courier = 3
        Introducer = 4
        Analyst = 5
    End Enum
    ''' <summary>
    ''' Assigned from an Object in the constructor and converted at run time. A number outside the
    ''' three members still converts but matches no branch, so FormName yields Nothing and
    ''' GetOperationRole returns Nothing.
    ''' </summary>
    Friend _FormName As FormPurpose

    ''' <summary>
    ''' Builds only the designer controls. OnInitialise does not run, so the helper, validator and
    ''' location editors are not created.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Me.New() must come first so the controls exist before OnInitialise wires them. _FormName
    ''' must be set before OnInitialise because AssignControlInfo_Cour selects on it.
    ''' </summary>
    Public Sub New(ByVal poPurpose As Object)
        Me.New()
        _FormName = poPurpose
        OnInitialise()
    End Sub


    ''' <summary>
    ''' Untyped property. Each returned name starts with a space, so callers that add a prefix get
    ''' doubled spacing, e.g. "  " &amp; " Courier" &amp; " Code" gives "   Courier Code". The
    ''' setter stores the raw value without checking it.
    ''' </summary>
    Public Property FormName()
        Get

            If _FormName.Equals(FormPurpose.Courier) Then
                Return " Courier"

            ElseIf _FormName.Equals(FormPurpose.Introducer) Then
                Return " Introducer"

            ElseIf _FormName.Equals(FormPurpose.Analyst) Then
                Return " Analyst"
            End If
        End Get
        Set(ByVal Value)
            _FormName = Value
        End Set
    End Property

#Region "Form Level Events"
    Private Sub FrmLDCourOrIntroOrAnalystMaster_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
    ''' <summary>
    ''' The firm grid starts read-only; only OnEdit makes it editable.
    ''' </summary>
    Private Sub FrmLdCourier_IntroMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
       grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Captions are built from FormName when the form is first shown. For Introducer the form
    ''' caption becomes "Ld  Introducer Master", with two spaces because FormName already starts
    ''' with one.
    ''' </summary>
    Private Sub FrmLdCourier_IntroMaster_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        lblCode.DataBindings.Add("Text", String.Format("{0}{1}{2}", "  ", FormName, " Code"), Nothing)
        lblName.DataBindings.Add("Text", String.Format("{0}{1}{2}", "  ", FormName, " Name"), Nothing)
        laygrpCourIntroAnalyst.DataBindings.Add("Text", (FormName & " Details "), Nothing)
        Me.DataBindings.Add("Text", String.Format("Ld {0} Master", FormName), Nothing)
    End Sub
#End Region

#Region "gridview events"
    ''' <summary>
    ''' Ignores negative handles (header or group rows), rows whose Select cell is "0", and clicks
    ''' while mCucat is "I" or "U". Otherwise it re-locates the current code together with the
    ''' clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then
            Return
        End If
        If Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then
            Return
        End If
        If mCucat = "I" Or mCucat = "U" Then
            Return
        End If
        Dim lcFirmno = Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")

        ' Doubling apostrophes keeps the filter valid, e.g. O'Neil becomes Code='O''Neil'.
        Dim whereCondition = String.Format("Code='{0}'", ctxtCode.Text.Replace("'", "''"))
        FindIndex(whereCondition, lcFirmno, False, True)
    End Sub

#End Region

#Region "Display Record"
    ''' <summary>
    ''' Lnstr indexes moDataTable and must be within its rows. pFirmNo picks which firm's detail row
    ''' to show. The method returns quietly when either table is empty.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)

        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim lcQueryString As String = GetDisplayQuery(1)

        If moDataTable.Rows.Count > 0 Then
            ' Appends a code filter on the table for the current purpose, taking the code from
            ' moDataTable row Lnstr with apostrophes doubled.
            lcQueryString &= mofrmhelper.CheckFormPurpose(" where tblcourier.CCOURIERCODE = '", " where tblintroducer.CINTRODUCERCODE = '", " where tblanalyst.canalystcode = '") & moDataTable.Rows(Lnstr)("Code").ToString().Replace("'", "''") & "' "
        End If

        Dim loDt As DataTable = GetDataTable(lcQueryString)
        If loDt.Rows.Count = 0 Then Exit Sub
        Try
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim lnDtTabBookFromIndex As Integer = 0
            ' Uses the first detail row whose FirmNumber equals pFirmNo. With no match, or with no
            ' pFirmNo, index 0 is kept. Example: rows for firms "01" and "02" with pFirmNo "02"
            ' give index 1.
            If pFirmNo IsNot Nothing Then
                Dim ldDtTableCloneBookingNo As List(Of Object) = (From dtrow In loDt.Rows
                    Where dtrow.item("FirmNumber") = pFirmNo
                    Select dtrow).ToList()
                If ldDtTableCloneBookingNo.Count > 0 Then
                    lnDtTabBookFromIndex = loDt.Rows.IndexOf(ldDtTableCloneBookingNo(0))
                End If
            End If

            ' The code comes from the navigation table; all other fields come from the selected
            ' detail row.
            ctxtCode.Text = CheckForNull(Of String)(moDataTable.Rows(Lnstr)("Code"))
            ctxtName.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("Name"))
            ctxtAdd1.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("Address3"))
            ntxtPincode.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("Pincode"))
            moLocCombo.TxtEditCity.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("City"))
            moLocCombo.TxtEditState.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("State"))
            moLocCombo.TxtEditCountry.Text = CheckForNull(Of String)(loDt.Rows(lnDtTabBookFromIndex)("Country"))
            ' The firm number is trimmed before being passed on. SetSelect then works from the
            ' whole detail table, not only the selected row.
            FillAndSetFirmDetails(loDt.Rows(lnDtTabBookFromIndex)("FirmNumber").ToString.Trim)
            Me.SetSelect(loDt, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                Me.FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Keeps the main data grid focused on the same code and firm that the editors now
            ' show.
            Me.FocusProperRow_GrvAlldata("Code", ctxtCode.Text, pFirmNo, Nothing, Nothing)

            ' Moves the navigator to Lnstr so later navigation continues from the displayed
            ' record.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            loDt.Dispose()
            loDt = Nothing
        End Try

    End Sub
#End Region

#Region "user defined functions"
    ''' <summary>
    ''' Order matters. The helper must exist before CheckFormPurpose is used. The location editors
    ''' must exist before their lengths are set. Child setup must finish before the navigation list
    ''' is filled. Any exception goes to CatchOperations and the rest of the setup is skipped.
    ''' </summary>
    Private Sub OnInitialise()
        Try
            mofrmhelper = New CourierIntroMaster_Helper(Me)
            moCcmValidation = New clsValidate
            moLocCombo = New LocationTrio(LayCtrlCourierIntro, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD)
            SetLocationLength()
            mnuBarAutomate.mnuParentFrm = mofrmhelper.CheckFormPurpose(frmMenu.mnuLDCourier, frmMenu.mnuLDIntroducer, frmMenu.mnuLdAnalystMast)
            OnInitialiseChild()
            FillDNFillDisplay()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' AssignForCodeExists depends on mofrmhelper, so this must run only after OnInitialise has
    ''' created the helper.
    ''' </summary>
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()

        LayCtrlCourierIntro.StyleController = StyleController
        SetGridFeatures(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        AssignControlInfo_Cour()

    End Sub

    ''' <summary>
    ''' Chooses the control-info type by purpose; a purpose outside the three members assigns none.
    ''' </summary>
    Private Sub AssignControlInfo_Cour()
        Select Case _FormName
            Case FormPurpose.Courier
                ControlInfo.AssignControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Courier)(Me)
            Case FormPurpose.Introducer
                ControlInfo.AssignControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Introducer)(Me)
            Case FormPurpose.Analyst
                ControlInfo.AssignControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Analyst)(Me)
        End Select
    End Sub
    ''' <summary>
    ''' Hands the form's own code, name and select-check editors to the shared fields named TxtCode,
    ''' TxtName and RepChkEdit.
    ''' </summary>
    Private Sub AssignForEventHandler()
        TxtCode = ctxtCode
        TxtName = ctxtName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Sets the column, table and display name that CheckCodeExist uses during ValidateOnSave.
    ''' </summary>
    Private Sub AssignForCodeExists()
        moCodeExistStruct.CodeColumnName = mofrmhelper.CheckFormPurpose("ccouriercode", "cintroducercode", "canalystcode")
        moCodeExistStruct.TableName = mofrmhelper.CheckFormPurpose("tblcourier@cmldlink", "tblintroducer@cmldlink", "tblanalyst@cmldlink")
        moCodeExistStruct.NameShown = mofrmhelper.CheckFormPurpose("Courier", "Introducer", "Analyst")
    End Sub

    ''' <summary>
    ''' Caps typed length at 15 for city, 20 for country and 15 for state. ValidateOnSave checks the
    ''' trimmed lengths separately.
    ''' </summary>
    Private Sub SetLocationLength()
        moLocCombo.TxtEditCity.Properties.MaxLength = 15
        moLocCombo.TxtEditCountry.Properties.MaxLength = 20
        moLocCombo.TxtEditState.Properties.MaxLength = 15
    End Sub

    ''' <summary>
    ''' Each entry has the form name¥direction¥type¥value. The first entry is oresult with direction
    ''' O and an empty value; the rest use I. Example: code C01 gives "iccouriercode¥I¥C¥C01". The
    ''' courier branch sends code, name and addresses untrimmed; the other two branches trim them.
    ''' icuact carries the current mCucat.
    ''' </summary>
    Private Sub SetProperParameter(ByRef pOperationList As ArrayList, ByVal lcFirms As String)
        If mofrmhelper.IsCourier Then
            With pOperationList
                .Add("oresult¥O¥C¥")
                .Add(("icfirmnumber¥I¥C¥" + lcFirms))
                .Add(("icfinancialyear¥I¥C¥" + gcFinancialyear))
                .Add(("iccouriercode¥I¥C¥" + ctxtCode.Text))
                .Add(("iccouriername¥I¥C¥" + ctxtName.Text))
                .Add(("iccourieraddress1¥I¥C¥" + ctxtAdd1.Text))
                .Add(("iccourieraddress2¥I¥C¥" + ctxtAdd2.Text))
                .Add(("iccourieraddress3¥I¥C¥" + ctxtAdd3.Text))
                .Add(("iccouriercity¥I¥C¥" + moLocCombo.TxtEditCity.Text.Trim))
                .Add(("incourierpincode¥I¥C¥" + ntxtPincode.Text.Trim))
                .Add(("iccourierstate¥I¥C¥" + moLocCombo.TxtEditState.Text.Trim))
                .Add(("iccouriercountry¥I¥C¥" + moLocCombo.TxtEditCountry.Text.Trim))
                .Add(("icuact¥I¥C¥" + mCucat))
            End With
        ElseIf mofrmhelper.IsAnalyst Then
            With pOperationList
                .Add("oresult¥O¥C¥")
                .Add(("icfirmnumber¥I¥C¥" + lcFirms))
                .Add(("icfinancialyear¥I¥C¥" + gcFinancialyear))
                .Add(("icAnalystcode¥I¥C¥" + ctxtCode.Text.Trim))
                .Add(("icAnalystname¥I¥C¥" + ctxtName.Text.Trim))
                .Add(("icAnalystaddress1¥I¥C¥" + ctxtAdd1.Text.Trim))
                .Add(("icAnalystaddress2¥I¥C¥" + ctxtAdd2.Text.Trim))
                .Add(("icAnalystaddress3¥I¥C¥" + ctxtAdd3.Text.Trim))
                .Add(("icAnalystcity¥I¥C¥" + moLocCombo.TxtEditCity.Text.Trim))
                .Add(("inAnalystpincode¥I¥C¥" + ntxtPincode.Text.Trim))
                .Add(("icAnalyststate¥I¥C¥" + moLocCombo.TxtEditState.Text.Trim))
                .Add(("icAnalystcountry¥I¥C¥" + moLocCombo.TxtEditCountry.Text.Trim))
                .Add(("icuact¥I¥C¥" + mCucat))
            End With
        Else
            With pOperationList
                .Add("oresult¥O¥C¥")
                .Add(("icfirmnumber¥I¥C¥" + lcFirms))
                .Add(("icfinancialyear¥I¥C¥" + gcFinancialyear))
                .Add(("icintroducercode¥I¥C¥" + ctxtCode.Text.Trim))
                .Add(("icintroducername¥I¥C¥" + ctxtName.Text.Trim))
                .Add(("icintroduceraddress1¥I¥C¥" + ctxtAdd1.Text.Trim))
                .Add(("icintroduceraddress2¥I¥C¥" + ctxtAdd2.Text.Trim))
                .Add(("icintroduceraddress3¥I¥C¥" + ctxtAdd3.Text.Trim))
                .Add(("icintroducercity¥I¥C¥" + moLocCombo.TxtEditCity.Text.Trim))
                .Add(("inintroducerpincode¥I¥C¥" + ntxtPincode.Text.Trim))
                .Add(("icintroducerstate¥I¥C¥" + moLocCombo.TxtEditState.Text.Trim))
                .Add(("icintroducercountry¥I¥C¥" + moLocCombo.TxtEditCountry.Text.Trim))
                .Add(("icuact¥I¥C¥" + mCucat))
            End With
        End If
    End Sub

    ''' <summary>
    ''' Chooses the stored procedure for the current purpose; save and delete both use it.
    ''' </summary>
    Private Function GetProcedureName() As String
        Dim lcProcName As String
        lcProcName = mofrmhelper.CheckFormPurpose("Zensatro.sp_Ldcouriermast", "Zensatro.sp_LdIntroducermast", "Zensatro.sp_LdAnalystMast")
        Return lcProcName
    End Function
    ''' <summary>
    ''' A result starting with "99" is success, and the text after the first "~" becomes the
    ''' message, e.g. "99~Saved" gives "Saved" and True. A result containing "20001" keeps the text
    ''' after "20001:" on the first line, e.g. "X-20001: Duplicate code" gives " Duplicate code"
    ''' with its leading space. Any other result is shown as-is. Both failure paths show the message
    ''' here and return False.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean

        Dim ResultList As New ArrayList
        Dim Lcresult As Object
        Dim mStr() As String
        SetProperParameter(ResultList, Firms)
        Lcresult = LD_ExecProcedure(GetProcedureName, ResultList, gcUserId, gcUserPass, gcDataString(0), 1)

        If Lcresult.Substring(0, 2) = "99" Then
            mStr = Split(Lcresult, "~")
            lcReturnMsg = mStr(1).Trim
        ElseIf Lcresult.Contains("20001") Then
            mStr = Lcresult.Split(vbLf)
            lcReturnMsg = mStr(0).Substring(mStr(0).IndexOf("20001:") + 6)
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        Else
            lcReturnMsg = Lcresult
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing a tooltip on the offending
    ''' control: firm, blank code, existing code, blank name, leading spaces, lengths, address,
    ''' pincode. A code of "  A" passes the blank test because it is trimmed, then fails the
    ''' leading-space test.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtCode, FormName & " Code cannot be blank.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf CheckCodeExist(Nothing) = False Then
            Return False
        ElseIf ctxtName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtName, FormName & " Name cannot be blank.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtCode.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtCode, FormName & " code can't start with space.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtName.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtName, FormName & " Name can't start with space.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf moLocCombo.TxtEditCity.Text.Trim.Length > 15 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditCity, "Length of city is greater than 15.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf moLocCombo.TxtEditState.Text.Trim.Length > 20 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditState, "Length of state is greater than 20.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf moLocCombo.TxtEditCountry.Text.Trim.Length > 20 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditCountry, "Length of country is greater than 20.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Return False
        ElseIf PinCodeValidation(ntxtPincode) = False Then
            Return False

        Else
            Return True
        End If

    End Function

#End Region

    ''' <summary>
    ''' Query number 2 is the default; DisplayRecord asks for number 1.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim strDisp As String = mofrmhelper.GetDisplayQuery_Helper(lnQuerySeq)
        Return strDisp
    End Function


    Public Overrides Function GetOrderBy() As String
        Return mofrmhelper.GetOrderBy_Helper
    End Function

    ''' <summary>
    ''' Locates the record for the code and firm of the newly focused main-grid row. Unlike
    ''' RowClick, it passes True as the third argument.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)

        Dim dr As DataRow = grVWAllData.GetFocusedDataRow
        Dim Code As String = dr("Code").ToString()
        Dim Firm As String = dr("FirmNumber").ToString()
        FindIndex(String.Format("Code ='{0}'", Code.Replace("'", "''")), Firm, True, True)

    End Sub

    Public Overrides Sub FillDNFillDisplay()
        mofrmhelper.FillDNFillDisplay_Helper()
    End Sub

#Region "Operation Routines"

    ''' <summary>
    ''' Clears the firm grid and the firm list and focuses the list, since firm selection is the
    ''' first thing ValidateOnSave checks.
    ''' </summary>
    Public Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()

    End Sub

    Public Sub OnBrowse()
        mofrmhelper.OnBrowse_helper()

    End Sub

    Public Sub OnFind()
        mofrmhelper.OnFind_helper()
    End Sub

    ''' <summary>
    ''' Runs the same procedure as save with the current mCucat and no validation. A message from
    ''' the procedure is shown only when non-empty, with the form caption as title.
    ''' </summary>
    Public Sub OnDelete()

        Dim lcErrorMsg As String = String.Empty
        If CallProcedure(lcErrorMsg) = True Then
            CommonAfterOperation(grVwFirmDetails)
            If Not (lcErrorMsg.Equals(String.Empty)) Then
                ZensatroShowMessage(lcErrorMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts on the earlier prompt's answer. Yes validates, saves, shows the returned message or
    ''' "Saved Successfully." and resets. No only resets. Any other answer does nothing.
    ''' </summary>
    Public Sub OnSave()

        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If ValidateOnSave() = False Then Return

            Dim lcErrorMsg As String = String.Empty
            If Not CallProcedure(lcErrorMsg) Then Exit Sub
            ZensatroShowMessage(CType(IIf(lcErrorMsg.Equals(String.Empty), "Saved Successfully.", lcErrorMsg), String), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        End If
    End Sub

    ''' <summary>
    ''' Locks the code and firm list, since together they identify the record, and lets the firm
    ''' grid be edited.
    ''' </summary>
    Public Sub OnEdit()
        ctxtCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtName.Focus()


    End Sub

    Public Sub OnExcel()

    End Sub

    Public Sub OnRefresh()

    End Sub


#End Region

#Region "Interface Routines"

    ''' <summary>
    ''' Each interface member forwards to the matching On routine.
    ''' </summary>
    Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Sub frmExcel() Implements IZensatroOperation.frmExcel
        OnExcel()
    End Sub

    Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

#End Region

#Region "IOperationRole Implementations"

    ''' <summary>
    ''' Returns the add, edit and delete permission names for the current purpose, or Nothing for
    ''' any other purpose value.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        If _FormName.Equals(FormPurpose.Courier) Then
            Return New CCMRole("LdCourierAdd", "LdCourierEdit", "LdCourierDel", Me)
        ElseIf _FormName.Equals(FormPurpose.Introducer) Then
            Return New CCMRole("LdIntroducerAdd", "LdIntroducerEdit", "LdIntroducerDel", Me)
        ElseIf _FormName.Equals(FormPurpose.Analyst) Then
            Return New CCMRole("LdAnalystAdd", "LdAnalystEdit", "LdAnalystDel", Me)
        End If

    End Function


#End Region


End Class
