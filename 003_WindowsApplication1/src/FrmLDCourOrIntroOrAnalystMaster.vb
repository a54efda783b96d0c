' One form class serves as the master screen for three kinds of record, picked by FormPurpose, and
' that purpose sets the form's captions, its control info, its operation role and which mobile and
' email fields it uses. Construction runs in a set order: the purpose is stored first, then
' FormInitialize builds LocalLDHelper and LocationTrio, wires the parent menu, applies settings
' and fills the navigation list. DisplayRecord loads one row of moDataTable into the text boxes
' through a display query that may be encrypted. Save and delete both run ValidateDetailsForGovt,
' which packs the fields into a list for ServiceCaller. Option Compare Text makes every string "="
' and Split in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports DevExpress.Utils

Public Class FrmLDCourOrIntroOrAnalystMaster

    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Values start at 3, so a form built with the parameterless constructor keeps mnForm at 0,
    ''' which matches no member; FormName and GetOperationRole then return Nothing and
    ''' CommonDependentControlSetting applies no control info.
    ''' </summary>
    Enum FormPurpose
        Courier = 3
        Introducer = 4
        Analyst = 5
    End Enum
    Dim moLDMasterDetails As clsLdmasterdetails = New clsLdmasterdetails
    ''' <summary>
    ''' Stays Nothing until FormInitialize runs, so DisplayRecord, the validation checks and
    ''' FillCourierDetails depend on the purpose-taking constructor.
    ''' </summary>
    Dim moLocationTrio As LocationTrio = Nothing
    ''' <summary>
    ''' Created in FormInitialize with this form; each Token call hands it three alternatives in the
    ''' same order and LocalLDHelper decides which one applies.
    ''' </summary>
    Dim moLocalLDHelper As LocalLDHelper = Nothing
    ''' <summary>
    ''' Set by the constructor or the FormName setter; nearly every purpose-dependent branch in the
    ''' class reads it.
    ''' </summary>
    Friend mnForm As FormPurpose

    ''' <summary>
    ''' Builds only the designer controls and leaves mnForm at 0 with both helpers unset.
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' poPurpose is an Object converted implicitly to the enum. It has to be stored before
    ''' FormInitialize, because CommonDependentControlSetting selects on mnForm.
    ''' </summary>
    Sub New(ByVal poPurpose As Object)
        Me.New()
        mnForm = poPurpose
        FormInitialize()
    End Sub

    Private Sub FrmLDCourOrIntroOrAnalystMaster_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Finalize()
    End Sub

    ''' <summary>
    ''' The firm grid starts read-only and only OnEdit makes it editable. layoutControlitem6 stays
    ''' hidden unless FormName equals the text the FormName getter returns for Introducer; in that
    ''' case it is shown but disabled.
    ''' </summary>
    Private Sub FrmLDCourOrIntroOrAnalystMaster_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        grVwFirmDetails.OptionsBehavior.Editable = False
        layoutControlitem6.ContentVisible = False
        If FormName = StringTable.Lookup(5230119) Then
            layoutControlitem6.Enabled = False
            layoutControlitem6.ContentVisible = True
        End If
    End Sub

    ''' <summary>
    ''' Binds the captions of the code label, name label, layout group and form to strings built
    ''' from FormName, so one layout reads correctly for each purpose.
    ''' </summary>
    Private Sub FrmLDCourOrIntroOrAnalystMaster_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        lblCode.DataBindings.Add(StringTable.Lookup(67422), String.Format(StringTable.Lookup(5230142), StringTable.Lookup(1596445), FormName, StringTable.Lookup(4611898)), Nothing)
        lblName.DataBindings.Add(StringTable.Lookup(67422), String.Format(StringTable.Lookup(5230142), StringTable.Lookup(1596445), FormName, StringTable.Lookup(4689054)), Nothing)
        laygrpCourIntroAnalyst.DataBindings.Add(StringTable.Lookup(67422), FormName & StringTable.Lookup(5230161), Nothing)
        Me.DataBindings.Add(StringTable.Lookup(67422), String.Format(StringTable.Lookup(5230180), FormName), Nothing)
    End Sub

    ''' <summary>
    ''' A negative row handle is not a data row in the DevExpress grid, so it is ignored. Clicks are
    ''' also ignored for rows whose checked column holds the excluded value, and for the two mCucat
    ''' categories tested next.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, StringTable.Lookup(1213572)).Equals(StringTable.Lookup(38878)) Then
            Exit Sub
        End If
        If mCucat = StringTable.Lookup(135876) Or mCucat = StringTable.Lookup(149407) Then
            Exit Sub
        End If
        Dim lcFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, StringTable.Lookup(140202))
        ' Single quotes in the code are doubled so the filter expression stays valid; for example
        ' O'Neil becomes O''Neil.
        Dim lcFilter As String = String.Format(StringTable.Lookup(37150), ctxtCode.Text.Replace("'", "''"))
        FindIndex(lcFilter, lcFirmNo, False, True)
    End Sub

    ''' <summary>
    ''' Each keystroke in the mobile box is checked by the custom rule against a property read
    ''' late-bound off the sender. An invalid key is replaced with the null character instead of
    ''' being typed, and any error is shown on the form rather than thrown.
    ''' </summary>
    Private Sub ctxtmobile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtmobile.KeyPress
        Try
            Dim loValidationRule As New clsValidate.CustomValidationRule()
            Dim lbIsValid As Boolean = loValidationRule.Validate(sender, e.KeyChar, CStr(CallByName(CallByName(sender, StringTable.Lookup(67182), CallType.Get), StringTable.Lookup(1309660), CallType.Get)), StringTable.Lookup(1367066), False)
            If Not lbIsValid Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            GlobalModule.ShowException(ex, Me)
        End Try
    End Sub

#Region "Form Overrides"

    ''' <summary>
    ''' Lnstr is a row index into moDataTable and must be below its row count, since only an empty
    ''' table is guarded. pFirmNo chooses which firm row of the query result is shown; when it is
    ''' Nothing or matches no row, the first row is used.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)

        Dim lcFirmNo As String = pFirmNo

        ' With no rows there is nothing to look up, so the controls keep their current contents.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcQuery As String
        lcQuery = GetDisplayQuery(1)
        ' In encrypted mode the stored query is decrypted and cut at the separator, keeping only
        ' the first part. This drops any random key added earlier so that the code filter can be
        ' appended to plain SQL.
        If GlobalModule.gcEncryptSql = StringTable.Lookup(38015) Then
            lcQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQuery, StringTable.Lookup(69177))

            Dim ldcQuerySplit() As String = Split(lcQuery, StringTable.Lookup(38018), , CompareMethod.Text)
            lcQuery = String.Concat(New String() {ldcQuerySplit(0)})
        End If
        ' Appends a filter, chosen through Token, on the code of row Lnstr.
        If moDataTable.Rows.Count > 0 Then lcQuery &= moLocalLDHelper.Token(StringTable.Lookup(5227210), StringTable.Lookup(5230207), StringTable.Lookup(5230260)) & moDataTable.Rows(Lnstr).Item(StringTable.Lookup(34742)) & StringTable.Lookup(14452)
        If GlobalModule.gcEncryptSql = StringTable.Lookup(38015) Then
            ' A fresh Rnd value (0 to under 1) is added after the separator before re-encrypting,
            ' and it is also kept in the global gcRandomKey. The query is logged both before and
            ' after encryption.
            GlobalModule.gcRandomKey = CStr(Rnd())
            lcQuery = lcQuery + StringTable.Lookup(38018) + GlobalModule.gcRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, StringTable.Lookup(38023) + lcQuery)
            lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, StringTable.Lookup(38056))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, StringTable.Lookup(38089) + lcQuery)
        End If
        Dim moDTCourierIntro As DataTable = GlobalModule.GetDataTable(lcQuery, GlobalModule.gcEncryptSql)
        ' The return comes before the controls are cleared, so an empty result leaves the previous
        ' record on screen.
        If moDTCourierIntro.Rows.Count = 0 Then Exit Sub
        Try
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim IndexFirmLoc As Integer = 0
            If Not lcFirmNo Is Nothing Then
                ' The comparison is late-bound over the untyped Rows collection. For example, with
                ' firm numbers "A","B" and pFirmNo "B", IndexFirmLoc becomes 1; with "C" it stays
                ' 0.
                Dim filteredList = (From row In moDTCourierIntro.Rows _
 Where row.Item(StringTable.Lookup(140202)) = lcFirmNo _
 Select row).ToList()
                If filteredList.Count > 0 Then
                    IndexFirmLoc = moDTCourierIntro.Rows.IndexOf(filteredList(0))
                End If
            End If
            ' The code comes from the navigation table row, while every other field comes from the
            ' matched query row.
            ctxtCode.Text = GlobalModule.NullToValue(Of String)(moDataTable.Rows(Lnstr).Item(StringTable.Lookup(34742)))
            ctxtName.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(130960)))
            ctxtAdd1.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1444841)))
            ctxtAdd2.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1444904)))
            ctxtAdd3.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1444967)))
            ntxtPincode.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1445068)))
            moLocationTrio.TxtEditCity.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1376237)))
            moLocationTrio.TxtEditState.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1241822)))
            moLocationTrio.TxtEditCountry.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1365405)))
            ' Only the Introducer purpose loads the mobile and email fields.
            If mnForm.Equals(FormPurpose.Introducer) Then
                ctxtmobile.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1882438)))
                ctxtemail.Text = GlobalModule.NullToValue(Of String)(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(1508631)))
            End If
            ' The matched row's firm number is trimmed before the firm-detail grid is filled. The
            ' grid is then marked from the query result and focused on the requested firm.
            FillAndSetFirmDetails(moDTCourierIntro.Rows(IndexFirmLoc).Item(StringTable.Lookup(140202)).ToString().Trim())
            SetSelect(moDTCourierIntro, grVwFirmDetails)
            If Not lcFirmNo Is Nothing Then FocusProperRow(lcFirmNo, grVwFirmDetails)
            FocusProperRow_GrvAlldata(StringTable.Lookup(34742), ctxtCode.Text, lcFirmNo, Nothing, Nothing)
            ' Moves the navigator to Lnstr so that later next/previous steps start from the record
            ' now shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            GlobalModule.ShowException(ex, Me)
        Finally
            ' The temporary result table is released whether the fill succeeded or not.
            moDTCourierIntro.Dispose()
            moDTCourierIntro = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The order matters. The helper must exist before any Token call, and LocationTrio must exist
    ''' before its editors are capped. An exception is only shown, so the form can open partly
    ''' initialized.
    ''' </summary>
    Private Sub FormInitialize()
        Try
            moLocalLDHelper = New LocalLDHelper(Me)
            moCcmValidation = New clsValidate
            moLocationTrio = New LocationTrio(LayCtrlCourierIntro, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD, Nothing)
            InitializeLocationText()
            mnuBarAutomate.mnuParentFrm = moLocalLDHelper.Token(My.Forms.FrmMain.mnuLDCourier, My.Forms.FrmMain.mnuLDIntroducer, My.Forms.FrmMain.mnuLdAnalystMast)
            CommonPropertiesInitialize()
            FillDNFillDisplay()
        Catch ex As Exception
            GlobalModule.ShowException(ex, Me)
        End Try
    End Sub

    Private Sub CommonPropertiesInitialize()
        ' Hands the base form the code and name editors before any setting that relies on them.
        AdjustedChildFormControlProperties()
        TextControlMaxLengthSetting()
        LayCtrlCourierIntro.StyleController = StyleController
        GlobalModule.ApplyGridSettings(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        CommonDependentControlSetting()
    End Sub

    ''' <summary>
    ''' A purpose outside the three members matches no case and applies no control info.
    ''' </summary>
    Private Sub CommonDependentControlSetting()
        Select Case mnForm
            Case FormPurpose.Courier
                ControlInfoHelper.ApplyControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Courier)(Me)
            Case FormPurpose.Introducer
                ControlInfoHelper.ApplyControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Introducer)(Me)
            Case FormPurpose.Analyst
                ControlInfoHelper.ApplyControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Analyst)(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Points the base form's generic code, name and check-edit references at this form's own
    ''' controls.
    ''' </summary>
    Private Sub AdjustedChildFormControlProperties()
        TxtCode = ctxtCode
        TxtName = ctxtName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Fills the column, table and display name that the code-existence check reads, each one
    ''' chosen through Token.
    ''' </summary>
    Private Sub TextControlMaxLengthSetting()
        moCodeExistStruct.CodeColumnName = moLocalLDHelper.Token(StringTable.Lookup(4689254), StringTable.Lookup(5230329), StringTable.Lookup(5230360))
        moCodeExistStruct.TableName = moLocalLDHelper.Token(StringTable.Lookup(5227279), StringTable.Lookup(5230385), StringTable.Lookup(5230430))
        moCodeExistStruct.NameShown = moLocalLDHelper.Token(StringTable.Lookup(2236144), StringTable.Lookup(5230469), StringTable.Lookup(5218344))
    End Sub

    ''' <summary>
    ''' The editors cap city and state at 15 characters and country at 20.
    ''' </summary>
    Private Sub InitializeLocationText()
        moLocationTrio.TxtEditCity.Properties.MaxLength = 15
        moLocationTrio.TxtEditCountry.Properties.MaxLength = 20
        moLocationTrio.TxtEditState.Properties.MaxLength = 15
    End Sub

    ''' <summary>
    ''' Appends entries to Firms, each a prefix from the string table joined to a field value. The
    ''' first three entries have the same prefixes in every branch, while the field prefixes differ
    ''' per branch. The courier branch keeps code, name and address text untrimmed. Only the last
    ''' branch adds mobile and email.
    ''' </summary>
    Private Sub FillCourierDetails(ByRef Firms As ArrayList, ByVal Formtype As String)
        If moLocalLDHelper.IsCourier() Then
            With Firms
                .Add(StringTable.Lookup(68702))
                Dim cm As Integer = .Add(StringTable.Lookup(752147) + Formtype)
                Dim d1 As Integer = .Add(StringTable.Lookup(762920) + GlobalModule.gcUserId)
                Dim ln As Integer = .Add(StringTable.Lookup(747474) & ctxtCode.Text)
                Dim lndesc As Integer = .Add(StringTable.Lookup(747511) & ctxtName.Text)
                Dim add1 As Integer = .Add(StringTable.Lookup(747548) & ctxtAdd1.Text)
                .Add(StringTable.Lookup(747593) & ctxtAdd2.Text)
                Dim add3 As Integer = .Add(StringTable.Lookup(747638) & ctxtAdd3.Text)
                Dim city As Integer = .Add(StringTable.Lookup(747683) & moLocationTrio.TxtEditCity.Text.Trim())
                Dim pin As Integer = .Add(StringTable.Lookup(5227318) & ntxtPincode.Text.Trim())
                Dim State As Integer = .Add(StringTable.Lookup(747720) & moLocationTrio.TxtEditState.Text.Trim())
                Dim Country As Integer = .Add(StringTable.Lookup(747759) & moLocationTrio.TxtEditCountry.Text.Trim())
                Dim cucat As Integer = .Add(StringTable.Lookup(748119) & mCucat)
            End With
        ElseIf moLocalLDHelper.IsAnalyst() Then
            With Firms
                .Add(StringTable.Lookup(68702))
                Dim cm As Integer = .Add(StringTable.Lookup(752147) + Formtype)
                Dim d1 As Integer = .Add(StringTable.Lookup(762920) + GlobalModule.gcUserId)
                .Add(StringTable.Lookup(5230490) & ctxtCode.Text.Trim())
                Dim lndesc As Integer = .Add(StringTable.Lookup(5230527) & ctxtName.Text.Trim())
                .Add(StringTable.Lookup(5230564) & ctxtAdd1.Text.Trim())
                Dim add2 As Integer = .Add(StringTable.Lookup(5230609) & ctxtAdd2.Text.Trim())
                Dim add3 As Integer = .Add(StringTable.Lookup(5230654) & ctxtAdd3.Text.Trim())
                Dim city As Integer = .Add(StringTable.Lookup(5230699) & moLocationTrio.TxtEditCity.Text.Trim())
                Dim pin As Integer = .Add(StringTable.Lookup(5230736) & ntxtPincode.Text.Trim())
                Dim State As Integer = .Add(StringTable.Lookup(5230779) & moLocationTrio.TxtEditState.Text.Trim())
                Dim Country As Integer = .Add(StringTable.Lookup(5230818) & moLocationTrio.TxtEditCountry.Text.Trim())
                Dim cucat As Integer = .Add(StringTable.Lookup(748119) & mCucat)
            End With
        Else
            With Firms
                .Add(StringTable.Lookup(68702))
                Dim cm As Integer = .Add(StringTable.Lookup(752147) + Formtype)
                .Add(StringTable.Lookup(762920) + GlobalModule.gcUserId)
                .Add(StringTable.Lookup(5123711) & ctxtCode.Text.Trim())
                Dim lndesc As Integer = .Add(StringTable.Lookup(5123754) & ctxtName.Text.Trim())
                Dim add1 As Integer = .Add(StringTable.Lookup(5230861) & ctxtAdd1.Text.Trim())
                .Add(StringTable.Lookup(5230912) & ctxtAdd2.Text.Trim())
                Dim add3 As Integer = .Add(StringTable.Lookup(5230963) & ctxtAdd3.Text.Trim())
                Dim city As Integer = .Add(StringTable.Lookup(5231014) & moLocationTrio.TxtEditCity.Text.Trim())
                Dim pin As Integer = .Add(StringTable.Lookup(5231057) & ntxtPincode.Text.Trim())
                Dim State As Integer = .Add(StringTable.Lookup(5231106) & moLocationTrio.TxtEditState.Text.Trim())
                .Add(StringTable.Lookup(5231151) & moLocationTrio.TxtEditCountry.Text.Trim())
                .Add(StringTable.Lookup(748119) & mCucat)
                .Add(StringTable.Lookup(5231200) & ctxtmobile.Text.Trim())
                Dim email As Integer = .Add(StringTable.Lookup(5231247) & ctxtemail.Text.Trim())
            End With
        End If
    End Sub

    ''' <summary>
    ''' Picks the service operation name through Token.
    ''' </summary>
    Private Function GetCodeExist() As String
        Return moLocalLDHelper.Token(StringTable.Lookup(5227361), StringTable.Lookup(5231292), StringTable.Lookup(5231343))
    End Function

    ''' <summary>
    ''' Sends the field list, tagged with Firms, to the service using the first configured
    ''' connection. On the first branch the result is treated as a status string: its second split
    ''' part, trimmed, goes back to the caller as a message and True is returned. Every other
    ''' outcome shows a message and returns False.
    ''' </summary>
    Private Function ValidateDetailsForGovt(ByRef ErrorProvider As String) As Boolean
        Dim FirmList As New ArrayList()
        FillCourierDetails(FirmList, Firms)
        Dim retValue As Object = ServiceCaller.Execute(GetCodeExist(), FirmList, GlobalModule.gcServiceUrl, GlobalModule.gcDatabase, GlobalModule.gcConnections(0), 1L)
        Dim v As String()
        If CallByName(retValue, StringTable.Lookup(742805), CallType.Get, 0, 2) = StringTable.Lookup(2104) Then
            ' That branch needs at least two parts after the split; otherwise indexing v(1)
            ' throws.
            v = Split(CStr(retValue), StringTable.Lookup(742841), , CompareMethod.Text)
            ErrorProvider = v(1).Trim()
        ElseIf CBool(CallByName(retValue, StringTable.Lookup(742824), CallType.Get, StringTable.Lookup(764288))) Then
            v = CType(CallByName(retValue, StringTable.Lookup(764299), CallType.Get, StringTable.Lookup(764310)), String())
            ' Keeps the text from six characters past where the marker starts. If the marker is
            ' missing, IndexOf gives -1 and the text is kept from index 5.
            ErrorProvider = v(0).Substring(v(0).IndexOf(StringTable.Lookup(764313)) + 6)
            GlobalModule.ShowMessage(ErrorProvider, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            ErrorProvider = CStr(retValue)
            GlobalModule.ShowMessage(ErrorProvider, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, showing one tooltip on the
    ''' offending control. The code-existence check comes before the name check, so a duplicate code
    ''' is reported even when the name is blank.
    ''' </summary>
    Private Function CheckValidationBeforeFinalSave() As Boolean

        If chkCboEditFirmNo.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, StringTable.Lookup(4920942), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtCode.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtCode, CStr(FormName & StringTable.Lookup(5231388)), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If Not CheckCodeExist(Nothing) Then Return False

        If ctxtName.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtName, CStr(FormName & StringTable.Lookup(5231433)), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If ctxtCode.Text.StartsWith(StringTable.Lookup(5403)) Then
            moCcmTooltip.ShowToolTip(ctxtCode, CStr(FormName & StringTable.Lookup(5231478)), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtName.Text.StartsWith(StringTable.Lookup(5403)) Then
            moCcmTooltip.ShowToolTip(ctxtName, CStr(FormName & StringTable.Lookup(5231537)), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' The limits apply to trimmed text: 15 for city and 20 for state and country. The pincode
        ' and address-index helpers run last.
        If moLocationTrio.TxtEditCity.Text.Trim().Length > 15 Then
            moCcmTooltip.ShowToolTip(moLocationTrio.TxtEditCity, StringTable.Lookup(5227406), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If (moLocationTrio.TxtEditState.Text.Trim().Length > 20) Then
            moCcmTooltip.ShowToolTip(moLocationTrio.TxtEditState, StringTable.Lookup(5227475), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If (moLocationTrio.TxtEditCountry.Text.Trim().Length > 20) Then
            moCcmTooltip.ShowToolTip(moLocationTrio.TxtEditCountry, StringTable.Lookup(5227546), SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False

        If Not PinCodeValidation(ntxtPincode) Then Return False

        Return True
    End Function

#End Region

#Region "Methods presently overrided from base form"

    ''' <summary>
    ''' When no argument is given, 2 is passed to the helper; DisplayRecord asks for sequence 1.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moLocalLDHelper.GetDisplayQuery(lnQuerySeq)
    End Function

    Public Overrides Function GetOrderBy() As String
        Return moLocalLDHelper.GetOrderBy()
    End Function

    ''' <summary>
    ''' After the base class loads the list grid, the columns are sized to their contents.
    ''' </summary>
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        grVWAllData.BestFitColumns()
    End Sub

    ''' <summary>
    ''' GetFocusedDataRow is assumed to return a row here. The code and firm number are read from
    ''' it, the code is quote-escaped as in the row-click handler, and the record is found with True
    ''' as FindIndex's first flag, where the row-click handler passes False.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dataRow As DataRow = grVWAllData.GetFocusedDataRow
        Dim lcCode As String = dataRow.Item(StringTable.Lookup(34742)).ToString()
        Dim lcFirmNo As String = dataRow.Item(StringTable.Lookup(140202)).ToString()
        FindIndex(String.Format(StringTable.Lookup(2812402), lcCode.Replace("'", "''")), lcFirmNo, True, True)
    End Sub

#End Region

    Public Overrides Sub FillDNFillDisplay()
        moLocalLDHelper.FillDNFillDisplay()
    End Sub

#Region "IZensatroOperation Implementation"

    ''' <summary>
    ''' Opens every control for a new entry, unlocks the code and firm selector, and empties the
    ''' firm grid and its checked list before focusing the selector.
    ''' </summary>
    Public Sub OnAdd() Implements IZensatroOperation.OnAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        Dim dummy As Boolean = chkCboEditFirmNo.Focus()
    End Sub

    Public Sub OnBrowse() Implements IZensatroOperation.OnBrowse
        moLocalLDHelper.OnBrowse()
    End Sub

    Public Sub OnFind() Implements IZensatroOperation.OnFind
        moLocalLDHelper.OnFind()
    End Sub

    ''' <summary>
    ''' Delete runs the same service call as save with the current fields. The form is reset only
    ''' when that call succeeds, and a non-empty status message is then shown with the form's title.
    ''' </summary>
    Public Sub OnDelete() Implements IZensatroOperation.OnDelete
        Dim lcMessage As String = String.Empty

        If Not ValidateDetailsForGovt(lcMessage) Then Exit Sub
        CommonAfterOperation(grVwFirmDetails)
        If Not lcMessage.Equals(String.Empty) Then
            Dim dialogResult As DialogResult = GlobalModule.ShowMessage(lcMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    ''' <summary>
    ''' mnuBarAutomate.msgBoxResult holds the user's answer to the save prompt. Yes validates, calls
    ''' the service and shows either its message or the default one before resetting. No resets
    ''' without saving. Any other answer leaves the form in edit mode.
    ''' </summary>
    Public Sub OnSave() Implements IZensatroOperation.OnSave
        Dim lcMessage As String
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not CheckValidationBeforeFinalSave() Then Exit Sub
            lcMessage = String.Empty
            If Not ValidateDetailsForGovt(lcMessage) Then Exit Sub
            Dim dialogResult As DialogResult = GlobalModule.ShowMessage(IIf(lcMessage.Equals(String.Empty), StringTable.Lookup(4613692), lcMessage), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        End If

    End Sub

    ''' <summary>
    ''' Code and firm selector are locked during edit, while the firm grid becomes editable and
    ''' focus moves to the name.
    ''' </summary>
    Public Sub OnEdit() Implements IZensatroOperation.OnEdit
        ctxtCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtName.Focus()
    End Sub

    Public Sub OnExcel() Implements IZensatroOperation.OnExcel
    End Sub

    Public Sub OnRefresh() Implements IZensatroOperation.OnRefresh
    End Sub

#End Region

#Region "IOperationRole Implementation"

    ''' <summary>
    ''' Each role method below forwards to the matching IZensatroOperation method; exit and refresh
    ''' do nothing.
    ''' </summary>
    Public Sub frmAdd() Implements IOperationRole.frmAdd
        OnAdd()
    End Sub

    Public Sub frmBrowse() Implements IOperationRole.frmBrowse
        OnBrowse()
    End Sub

    Public Sub frmDelete() Implements IOperationRole.frmDelete
        OnDelete()
    End Sub

    Public Sub frmEdit() Implements IOperationRole.frmEdit
        OnEdit()
    End Sub

    Public Sub frmExcel() Implements IOperationRole.frmExcel
        OnExcel()
    End Sub

    Public Sub frmExit() Implements IOperationRole.frmExit
    End Sub

    Public Sub frmFind() Implements IOperationRole.frmFind
        OnFind()
    End Sub

    Public Sub frmRefresh() Implements IOperationRole.frmRefresh
    End Sub

    Public Sub frmSave() Implements IOperationRole.frmSave
        OnSave()
    End Sub

    ''' <summary>
    ''' Builds a role from three strings per purpose. When mnForm is none of the three, no branch
    ''' runs and Nothing is returned.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole
        If mnForm.Equals(FormPurpose.Courier) Then
            Return New CCMRole(StringTable.Lookup(5229567), StringTable.Lookup(5229592), StringTable.Lookup(5229619), Me)
        ElseIf mnForm.Equals(FormPurpose.Introducer) Then
            Return New CCMRole(StringTable.Lookup(5231596), StringTable.Lookup(5231627), StringTable.Lookup(5231660), Me)
        ElseIf mnForm.Equals(FormPurpose.Analyst) Then
            Return New CCMRole(StringTable.Lookup(5231691), StringTable.Lookup(5231716), StringTable.Lookup(5231743), Me)
        End If
    End Function

#End Region

    ''' <summary>
    ''' The getter returns the display name for the current purpose, or Nothing for any other value.
    ''' The setter only changes mnForm. Control info is applied in FormInitialize and captions are
    ''' bound on Shown, so a later change does not update either one.
    ''' </summary>
    Public Property FormName As Object
        Get
            If mnForm.Equals(FormPurpose.Courier) Then
                Return StringTable.Lookup(5230102)
            ElseIf mnForm.Equals(FormPurpose.Introducer) Then
                Return StringTable.Lookup(5230119)
            ElseIf mnForm.Equals(FormPurpose.Analyst) Then
                Return StringTable.Lookup(5220540)
            End If
        End Get
        Set(ByVal value As Object)
            mnForm = value
        End Set
    End Property

End Class
